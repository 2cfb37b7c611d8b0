' Provides a tabbed editor where each open file gets a tab holding a text box and a web browser.
' HTML files show the text on the left and a live rendering on the right, while other files fill
' the tab with text and keep a hidden browser. Files, RichTextBoxes and WebBrowsers are parallel
' lists whose entries share the tab's index, and CurrentIndex picks the entry that every save acts
' on. New and Open append the path first and then build the page, which reads that last path; a
' new HTML file also gets a style sheet tab placed right after it. Every text change rewrites the
' file on disk and reloads the matching browser.
Option Explicit On

Public Class TabControlForm

    Private Files As New List(Of String) 'Full file name and path.
    ''' <summary>
    ''' Kept in the same order as Files and the tab pages, so the box at index i belongs to the file
    ''' at index i; every add, remove and clear below keeps the three lists aligned.
    ''' </summary>
    Private RichTextBoxes As New List(Of RichTextBox)
    ''' <summary>
    ''' Holds one browser per tab, even for non-HTML files where the browser is created hidden, so
    ''' that indexes stay aligned with Files.
    ''' </summary>
    Private WebBrowsers As New List(Of WebBrowser)

    ''' <summary>
    ''' Set by tab selection and by the New and Open loops; SaveText writes the box and file at this
    ''' index rather than the box that raised the event.
    ''' </summary>
    Private CurrentIndex As Integer 'Current selected tab
    ''' <summary>
    ''' Stays True until the first New or Open finishes, so no save runs before then; nothing shown
    ''' sets it back to True.
    ''' </summary>
    Private IsLoading As Boolean = True
    ''' <summary>
    ''' SetupTextBox reads this for each new box, so boxes already open change only when
    ''' SettingsChanged reapplies it.
    ''' </summary>
    Private Settings As New ProgramSettingsClass

    Private Sub LoadSettings()
        'Loads all program settings.
        If IO.File.Exists("ProgramSettings.txt") = True Then
            ' The name is relative, so the file is looked up in the current working directory.
            Dim sr As New IO.StreamReader("ProgramSettings.txt")
            Dim SettingsLines As New List(Of String)

            While Not sr.EndOfStream
                SettingsLines.Add(sr.ReadLine())
            End While

            sr.Close()
            ' The file must hold at least three lines; with fewer, the indexing here throws during
            ' form load.
            Settings.BackColor = Color.FromName(SettingsLines(0))
            Settings.ForeColor = Color.FromName(SettingsLines(1))
            ' The text is converted implicitly to Boolean, so a line such as True or False parses
            ' and other text throws.
            Settings.WordWrap = SettingsLines(2)
        End If

        ' The title is set whether or not the settings file exists.
        Me.Text = "HTML Live View - " & Settings.Version
    End Sub

    Private Sub SettingsChanged()
        'Changes the settings of all current open files.
        For Each Box In RichTextBoxes
            Box.BackColor = Settings.BackColor
            Box.ForeColor = Settings.ForeColor
            Box.WordWrap = Settings.WordWrap
        Next
    End Sub

#Region "File Control"

    ''' <summary>
    ''' The File argument only sets the tab caption and picks the layout, because the text box
    ''' builders read the path from the end of Files; the caller must append File to Files before
    ''' calling.
    ''' </summary>
    Private Sub NewPage(ByVal File As String, ByVal IsNew As Boolean)
        'Assembles a new TabPage and it's contents.
        Dim NextTabPage As New TabPage
        NextTabPage.Text = IO.Path.GetFileName(File)
        NextTabPage.BackColor = Color.FromKnownColor(KnownColor.Control)

        Dim Extension As String = IO.Path.GetExtension(File).ToLower()

        ' The extension is lower-cased before the comparison, so INDEX.HTML also gets the split
        ' view, while .htm does not.
        If Extension = ".html" Then
            If IsNew Then
                NextTabPage.Controls.Add(NewTextBox(False))
            Else
                NextTabPage.Controls.Add(OpenTextBox(False))
            End If
            NextTabPage.Controls.Add(CreateNewWebBrowser(True))
            FilesTabControl.TabPages.Add(NextTabPage)
        Else
            If IsNew Then
                NextTabPage.Controls.Add(NewTextBox(True))
            Else
                NextTabPage.Controls.Add(OpenTextBox(True))
            End If
            ' A hidden browser keeps WebBrowsers the same length as Files for non-HTML tabs.
            NextTabPage.Controls.Add(CreateNewWebBrowser(False))
            FilesTabControl.TabPages.Add(NextTabPage)
        End If
    End Sub

    ''' <summary>
    ''' Shared setup for new and opened boxes; the colours and wrap setting come from the settings
    ''' current at creation time.
    ''' </summary>
    Private Function SetupTextBox() As RichTextBox
        Dim TextBox As New RichTextBox
        TextBox.AcceptsTab = True
        TextBox.AutoWordSelection = True
        TextBox.BorderStyle = BorderStyle.Fixed3D
        TextBox.BackColor = Settings.BackColor
        TextBox.ForeColor = Settings.ForeColor
        TextBox.WordWrap = Settings.WordWrap

        Return TextBox
    End Function

    Private Function NewTextBox(ByVal Dock As Boolean) As RichTextBox
        Dim TextBox As RichTextBox = SetupTextBox()

        If Dock = True Then
            TextBox.Dock = DockStyle.Fill
        Else
            ' An 800 by 600 tab control gives a 395 by 565 box, leaving the right half for the
            ' browser.
            TextBox.Size = New Size(FilesTabControl.Size.Width / 2 - 5, FilesTabControl.Size.Height - 35)
            TextBox.Text &= "<html>" & vbNewLine
            TextBox.Text &= "<head>" & vbNewLine
            TextBox.Text &= vbTab & "<title> </title>" & vbNewLine
            ' The linked name matches what SetupHTMLProject creates, so index.html links to
            ' indexstyle.css in the same folder.
            TextBox.Text &= "<link rel=""stylesheet"" type=""text/css"" href=""" & IO.Path.GetFileNameWithoutExtension(Files(Files.Count - 1)) & "style.css"" />" & vbNewLine
            TextBox.Text &= "</head>" & vbNewLine
            TextBox.Text &= "<body>" & vbNewLine
            TextBox.Text &= vbTab & vbNewLine
            TextBox.Text &= "</body>" & vbNewLine
            TextBox.Text &= "</html>" & vbNewLine
        End If

        RichTextBoxes.Add(TextBox)
        ' The handler is attached after the template text is set, so filling the template does not
        ' trigger a save.
        AddHandler TextBox.TextChanged, AddressOf TextBox_TextChanged

        Return TextBox
    End Function

    Private Function OpenTextBox(ByVal Dock As Boolean) As RichTextBox
        Dim TextBox As RichTextBox = SetupTextBox()

        If Dock = True Then
            TextBox.Dock = DockStyle.Fill
        Else
            TextBox.Size = New Size(FilesTabControl.Size.Width / 2 - 5, FilesTabControl.Size.Height - 35)
        End If

        ' Reads the last path in Files, which the caller has just appended; a file that can't be
        ' read throws here.
        Dim sr As New IO.StreamReader(Files(Files.Count - 1))

        While Not sr.EndOfStream
            ' A line break is appended after each line, so the box text ends with a newline even
            ' if the file did not.
            TextBox.Text &= sr.ReadLine() & vbNewLine
        End While

        sr.Close()

        RichTextBoxes.Add(TextBox)
        AddHandler TextBox.TextChanged, AddressOf TextBox_TextChanged

        Return TextBox
    End Function

    Private Function CreateNewWebBrowser(ByVal WillBeUsed As Boolean) As WebBrowser
        Dim TemporaryWebBrowser As New WebBrowser
        TemporaryWebBrowser.IsWebBrowserContextMenuEnabled = False
        If WillBeUsed = True Then
            ' For an 800-wide control, the browser is 390 wide and placed at x = 400, just past
            ' the 395-wide text box.
            TemporaryWebBrowser.Size = New Size(FilesTabControl.Size.Width / 2 - 10, FilesTabControl.Size.Height - 35)
            TemporaryWebBrowser.Location = New Point(TemporaryWebBrowser.Size.Width + 10, 0)
        Else
            TemporaryWebBrowser.Visible = False
        End If

        WebBrowsers.Add(TemporaryWebBrowser)
        Return TemporaryWebBrowser
    End Function

    Private Sub SetupHTMLProject()
        'Adds a matching CSS style sheet to a new HTML file.
        If IO.Path.GetExtension(Files(CurrentIndex)).ToLower() = ".html" Then
            Dim FileName As String = IO.Path.GetFileNameWithoutExtension(Files(CurrentIndex))
            ' Keeps everything before the last directory separator, so "C:\site\index.html" gives
            ' "C:\site\indexstyle.css", and "/site/index.html" gives "/site/indexstyle.css".
            Dim PathName As String = Files(CurrentIndex).Substring(0, Files(CurrentIndex).LastIndexOf(IO.Path.DirectorySeparatorChar))
            Dim CSSFile As String = PathName & IO.Path.DirectorySeparatorChar & FileName & "style.css"
            ' The path is appended before NewPage because NewTextBox reads the last path in Files.
            Files.Add(CSSFile)
            NewPage(Files(Files.Count - 1), True)
            CurrentIndex = FilesTabControl.TabPages.Count - 1
        End If
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        'Starts a new HTML project with a single file ending in .html
        Dim SaveWindow As New SaveFileDialog
        SaveWindow.Filter = "HTMLS Files (*.html;*.css)|*.html;*.css"
        SaveWindow.FileName = "*.html"
        SaveWindow.Title = "Choose a file to save to."
        Dim Result As DialogResult = SaveWindow.ShowDialog()

        If Result <> Windows.Forms.DialogResult.Cancel And SaveWindow.FileName <> "*.html" Then
            FilesTabControl.Visible = True
            Files.Add(SaveWindow.FileName)
            ' Any existing file at that path is deleted so the page starts from the template; the
            ' first save then writes the template to disk.
            If IO.File.Exists(Files(Files.Count - 1)) Then
                IO.File.Delete(Files(Files.Count - 1))
            End If
            NewPage(Files(Files.Count - 1), True)
            CurrentIndex = FilesTabControl.TabPages.Count - 1
            SetupHTMLProject()

            ' Saving is enabled only now, after every page of this project exists.
            IsLoading = False
            For i As Integer = 0 To RichTextBoxes.Count - 1
                'Force full refresh of control to allow initial intellisense to resolve properly.
                CurrentIndex = i
                ' Each call saves box i to file i and reloads a browser, which writes the new HTML
                ' and CSS files to disk for the first time.
                TextBox_TextChanged(RichTextBoxes(i), EventArgs.Empty)
            Next
            ' Selecting the last tab raises SelectedIndexChanged when the selection moves, which
            ' keeps CurrentIndex in step.
            CurrentIndex = FilesTabControl.TabPages.Count - 1
            FilesTabControl.SelectedIndex = CurrentIndex
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        'Displays a window to add a new file and appends it to the current open files.
        Dim OpenWindow As New OpenFileDialog
        OpenWindow.Filter = "HTMLS Files (*.html;*.css)|*.html;*.css"
        OpenWindow.FileName = "*.html"
        OpenWindow.Title = "Choose a file to save to."
        Dim Result As DialogResult = OpenWindow.ShowDialog()

        ' As with New, the default name means no file was picked, so nothing is added.
        If Result <> Windows.Forms.DialogResult.Cancel And OpenWindow.FileName <> "*.html" Then
            FilesTabControl.Visible = True
            Files.Add(OpenWindow.FileName)
            NewPage(Files(Files.Count - 1), False)
            CurrentIndex = FilesTabControl.TabPages.Count - 1
            IsLoading = False
            ' Every open box is saved again, not only the new one, so all open files are rewritten
            ' from their boxes.
            For i As Integer = 0 To RichTextBoxes.Count - 1
                'Force full refresh of control to allow initial intellisense to resolve properly.
                CurrentIndex = i
                TextBox_TextChanged(RichTextBoxes(i), EventArgs.Empty)
            Next
            CurrentIndex = FilesTabControl.TabPages.Count - 1
            FilesTabControl.SelectedIndex = CurrentIndex
        End If
    End Sub

    Private Sub TabControlForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'Automatically adjusts the RichTextBoxes to always be the correct size.
        For Each Box In RichTextBoxes
            ' Every box is resized; for docked boxes, the Fill docking governs their size instead.
            Box.Size = New Size(FilesTabControl.Size.Width / 2 - 5, FilesTabControl.Size.Height - 35)
        Next

        For Each Browser In WebBrowsers
            ' Hidden browsers are resized too, with no visible effect.
            Browser.Size = New Size(FilesTabControl.Size.Width / 2 - 10, FilesTabControl.Size.Height - 35)
            Browser.Location = New Point(Browser.Size.Width + 10, 0)
        Next
    End Sub

    Private Sub SaveText()
        'Writes the current text in the RichTextBox to the text file.
        If IsLoading = False Then
            ' A StreamWriter opened on a path overwrites the file, so the file matches the box
            ' line by line.
            Dim sw As New IO.StreamWriter(Files(CurrentIndex))

            For Each Line In RichTextBoxes(CurrentIndex).Lines
                sw.WriteLine(Line)
            Next

            sw.Close()

            'If the current extention is for a CSS file go to the previous file and refresh it.
            If IO.Path.GetExtension(Files(CurrentIndex)).ToLower() = ".css" Then
                Try
                    ' Assumes the tab before a CSS tab is its HTML page, as SetupHTMLProject
                    ' arranges; a CSS file at index 0 gives index -1, and the empty Catch ignores
                    ' the exception that follows.
                    WebBrowsers(CurrentIndex - 1).Navigate(Files(CurrentIndex - 1))
                Catch ex As Exception

                End Try
            Else
                ' Any non-CSS file is reloaded in its own browser, which is hidden for a non-HTML
                ' file.
                WebBrowsers(CurrentIndex).Navigate(Files(CurrentIndex))
            End If

            'Needed to prevent automatic reselecting of text when WebBrowser refreshes.
            RichTextBoxes(CurrentIndex).Focus()
        End If
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Updates the current file upon every change of text.
        'This will attempt to try again one more time if the file can't be written to due to another resource using it.
        Try
            ' The box saved is the one at CurrentIndex, whichever box raised the event.
            SaveText()
        Catch ex As Exception
            Try
                ' Retries once at once; a second failure is shown in a message box, and the edit
                ' stays only in the box until the next change saves it.
                SaveText()
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message, "File not saved")
            End Try
        End Try
    End Sub

    Private Sub FilesTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesTabControl.SelectedIndexChanged
        ' Keeps the save target in step with the visible tab.
        CurrentIndex = FilesTabControl.SelectedIndex
    End Sub

#End Region

    Private Sub TabControlForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Settings must be loaded before any box is built, since SetupTextBox copies them.
        LoadSettings()
    End Sub

    Private Sub CloseCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCurrentToolStripMenuItem.Click
        'Closes the current file.
        Try
            ' With no files open, this first RemoveAt throws and the empty Catch leaves everything
            ' as it was.
            Files.RemoveAt(CurrentIndex)
            RichTextBoxes.RemoveAt(CurrentIndex)
            WebBrowsers.RemoveAt(CurrentIndex)
            ' Focus leaves the page first: under Mono, removing the page that holds the focused
            ' box throws before the selection, and with it CurrentIndex, moves on.
            FilesTabControl.Focus()
            Dim Page As TabPage = FilesTabControl.TabPages(CurrentIndex)
            FilesTabControl.TabPages.RemoveAt(CurrentIndex)
            ' Disposing the page also disposes the text box and browser it holds.
            Page.Dispose()
            If FilesTabControl.TabPages.Count = 0 Then
                ' The control is hidden once it is empty, and New and Open make it visible again.
                FilesTabControl.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        'Closes all open files.
        Try
            FilesTabControl.TabPages.Clear()
            ' Each box's parent is its tab page; disposing it frees the box and browser too.
            For Each Box In RichTextBoxes
                Box.Parent.Dispose()
            Next
            Files.Clear()
            RichTextBoxes.Clear()
            WebBrowsers.Clear()
            ' The next New or Open starts from index 0, and saving stays enabled because IsLoading
            ' is left False.
            CurrentIndex = 0
            FilesTabControl.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Closes the program.
        Application.Exit()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        ' Shown modally from the default form instance, so the editor waits until it closes.
        HelpForm.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub TagListToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TagListToolStripMenuItem.Click
        ' Shown non-modally, so the tag list can stay open while editing.
        TagListForm.Show()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Shown modally, so editing pauses while the options are open.
        OptionsForm.ShowDialog()
    End Sub
End Class
