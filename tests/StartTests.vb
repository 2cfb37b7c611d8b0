<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start, its settings file and its exit.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartShowsTheMainWindowWithTheVersion()
        Dim Title As String = Nothing
        Later(Sub()
                  Title = OpenForm(Of TabControlForm)().Text
                  OpenForm(Of TabControlForm)().Close()
              End Sub)
        ' Run starts the program through MyApplication, whose main form is a new TabControlForm,
        ' and blocks in the message loop until that form closes. The timer fires inside that loop,
        ' reads the title and closes the window so that Run returns.
        Call New HTMLLiveView.My.MyApplication().Run(New String() {})
        ' The title is "HTML Live View - " followed by the version.
        Assert.Equal("HTML Live View - V.3A", Title)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Dim Watchdog As Timer = Nothing
        Later(Sub()
                  ' The watchdog is armed before Exit is clicked. If Exit ends the program, Run
                  ' returns while the watchdog is still Enabled. If not, the watchdog fires after
                  ' 5 s, stops itself in Later's handler and closes the window, leaving Enabled
                  ' False.
                  Watchdog = Later(AddressOf OpenForm(Of TabControlForm)().Close, 5000)
                  OpenForm(Of TabControlForm)().ExitToolStripMenuItem.PerformClick()
              End Sub)
        Call New HTMLLiveView.My.MyApplication().Run(New String() {})
        Assert.True(Watchdog.Enabled, "the program was still running 5 s after Exit")
        Watchdog.Stop()
    End Sub

    ''' <summary>
    ''' Opens a style sheet in a new main window started in Folder and returns its editor box.
    ''' </summary>
    Private Function BoxOpenedInFolder() As RichTextBox
        Dim Sheet As String = IO.Path.Combine(Folder, "a.css")
        IO.File.WriteAllText(Sheet, "p { }")
        ' The settings file is looked up in the current directory, so Folder is made current while
        ' the window is created and the sheet opened. Finally restores the previous directory even
        ' if a step throws.
        Dim Previous As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Folder
        Try
            Dim Main As New TabControlForm
            Main.Show()
            ChooseFile(Main.OpenToolStripMenuItem, Sheet)
            Return DirectCast(Main.FilesTabControl.TabPages(0).Controls(0), RichTextBox)
        Finally
            Environment.CurrentDirectory = Previous
        End Try
    End Function

    <Fact>
    Public Sub SettingsFileGivesTheColoursAndWordWrapOfNewBoxes()
        ' With no settings file in Folder, new boxes are white on black with word wrap on.
        Dim Box As RichTextBox = BoxOpenedInFolder()
        Assert.Equal({Color.White.ToArgb(), Color.Black.ToArgb()}, {Box.BackColor.ToArgb(), Box.ForeColor.ToArgb()})
        Assert.True(Box.WordWrap)

        ' The lines are taken in order as back colour, fore colour and word wrap. An unknown
        ' colour name is not rejected; it yields a colour whose ARGB value is 0.
        IO.File.WriteAllLines(IO.Path.Combine(Folder, "ProgramSettings.txt"), {"Yellow", "NoSuchColour", "False"})
        Box = BoxOpenedInFolder()
        Assert.Equal({Color.Yellow.ToArgb(), 0}, {Box.BackColor.ToArgb(), Box.ForeColor.ToArgb()})
        Assert.False(Box.WordWrap)
    End Sub
End Class
