''' <summary>
''' File > New, Open, Close Current and Close All, editing, and resizing, through the menus and
''' the file dialogs.
''' </summary>
Public Class FileTests
    Inherits FormTest

    ''' <summary>
    ''' Each test gets a new instance of this class, so each test has its own main window and its
    ''' own empty Folder, and FormTest.Dispose closes the window.
    ''' </summary>
    Private ReadOnly Main As New TabControlForm

    Public Sub New()
        Main.Show()
    End Sub

    Private Function PathOf(ByVal Name As String) As String
        Return IO.Path.Combine(Folder, Name)
    End Function

    ''' <summary>
    ''' On every tab the editor box is the first control, and on a page tab the preview is the
    ''' second.
    ''' </summary>
    Private Function Box(ByVal Tab As Integer) As RichTextBox
        Return DirectCast(Main.FilesTabControl.TabPages(Tab).Controls(0), RichTextBox)
    End Function

    Private Function TabNames() As String()
        Return Main.FilesTabControl.TabPages.Cast(Of TabPage)().Select(Function(Page) Page.Text).ToArray()
    End Function

    <Fact>
    Public Sub NewWritesThePageAndItsSheetAtOnce()
        ' The existing file makes the save dialog ask about replacing it, which ChooseFile answers
        ' with OK. The reads below then show that New overwrote "old" with its template.
        IO.File.WriteAllText(PathOf("index.html"), "old")
        ChooseFile(Main.NewToolStripMenuItem, PathOf("index.html"))
        ' New opens two tabs: the page, and a sheet named after it by adding "style.css" to its
        ' base name ("index" gives "indexstyle.css"). The sheet is the one selected, at index 1.
        Assert.Equal({"index.html", "indexstyle.css"}, TabNames())
        Assert.Equal(1, Main.FilesTabControl.SelectedIndex)
        Dim Page As String = IO.File.ReadAllText(PathOf("index.html"))
        Assert.StartsWith("<html>", Page)
        Assert.Contains("href=""indexstyle.css""", Page)
        Assert.Equal("", IO.File.ReadAllText(PathOf("indexstyle.css")))
    End Sub

    <Fact>
    Public Sub CancelledNewChangesNothing()
        ' Passing Nothing makes ChooseFile press Cancel: no tab opens, the tab control stays
        ' hidden and nothing is written to the folder.
        ChooseFile(Main.NewToolStripMenuItem, Nothing)
        Assert.Empty(TabNames())
        Assert.False(Main.FilesTabControl.Visible)
        Assert.Empty(IO.Directory.GetFiles(Folder))
    End Sub

    <Fact>
    Public Sub SecondNewLinksItsOwnSheet()
        ChooseFile(Main.NewToolStripMenuItem, PathOf("index.html"))
        Main.FilesTabControl.SelectedIndex = 0
        ChooseFile(Main.NewToolStripMenuItem, PathOf("b.html"))
        ' The second pair goes after the first, and the second page links its own sheet, not the
        ' first page's.
        Assert.Equal({"index.html", "indexstyle.css", "b.html", "bstyle.css"}, TabNames())
        Assert.Contains("href=""bstyle.css""", IO.File.ReadAllText(PathOf("b.html")))
        Assert.True(IO.File.Exists(PathOf("bstyle.css")))
    End Sub

    <Fact>
    Public Sub EditsSaveToTheSelectedTabsFile()
        ChooseFile(Main.NewToolStripMenuItem, PathOf("index.html"))
        ' No save command is used: the file is read straight after the edit, so each change in a
        ' box is written at once to its tab's file.
        Box(1).AppendText("p { color: red; }")
        Assert.Equal("p { color: red; }", IO.File.ReadAllText(PathOf("indexstyle.css")).Trim())
        Main.FilesTabControl.SelectedIndex = 0
        Box(0).AppendText("<p>typed</p>")
        Assert.Contains("<p>typed</p>", IO.File.ReadAllText(PathOf("index.html")))
        ' The sheet keeps its text after the page is edited, so an edit reaches only the selected
        ' tab's file.
        Assert.Equal("p { color: red; }", IO.File.ReadAllText(PathOf("indexstyle.css")).Trim())
    End Sub

    <Fact>
    Public Sub OpenShowsAPageBesideItsPreviewAndASheetFullWidth()
        IO.File.WriteAllText(PathOf("a.html"), "<p>a</p>")
        IO.File.WriteAllText(PathOf("s.css"), "p { }")
        ChooseFile(Main.OpenToolStripMenuItem, PathOf("a.html"))
        ChooseFile(Main.OpenToolStripMenuItem, PathOf("s.css"))
        Assert.Equal({"a.html", "s.css"}, TabNames())
        ' A sheet's box fills its whole tab, while a page's box shares its tab with a preview to
        ' its right, as checked further down.
        Assert.Equal(DockStyle.Fill, Box(1).Dock)
        Box(1).AppendText("h1 { }")
        ' The file now holds exactly two lines, so the opened text and the appended rule sit on
        ' separate lines.
        Assert.Equal({"p { }", "h1 { }"}, IO.File.ReadAllLines(PathOf("s.css")))
        Main.FilesTabControl.SelectedIndex = 0
        Assert.Equal("<p>a</p>", Box(0).Text.Trim())
        Dim Preview As Control = Main.FilesTabControl.TabPages(0).Controls(1)
        Assert.True(Box(0).Right <= Preview.Left AndAlso Preview.Visible)
    End Sub

    <Fact>
    Public Sub CloseCurrentRemovesOnlyTheSelectedTab()
        ' Close Current with no tabs open does nothing and raises no error.
        Main.CloseCurrentToolStripMenuItem.PerformClick()
        ChooseFile(Main.NewToolStripMenuItem, PathOf("index.html"))
        ChooseFile(Main.NewToolStripMenuItem, PathOf("b.html"))
        Main.FilesTabControl.SelectedIndex = 1
        ' Closing the selected sheet, indexstyle.css at index 1, leaves the other tabs in their
        ' order.
        Main.CloseCurrentToolStripMenuItem.PerformClick()
        Assert.Equal({"index.html", "b.html", "bstyle.css"}, TabNames())
        Main.FilesTabControl.SelectedIndex = 2
        Box(2).AppendText("b { }")
        Main.CloseCurrentToolStripMenuItem.PerformClick()
        Assert.Equal({"index.html", "b.html"}, TabNames())
        ' After the last tab (index 2) is closed, the selection moves to b.html, which is now at
        ' index 1. Its box still saves to b.html, and bstyle.css keeps the edit made before its
        ' tab closed.
        Assert.Equal(1, Main.FilesTabControl.SelectedIndex)
        Box(1).AppendText("<p>b</p>")
        Assert.Contains("<p>b</p>", IO.File.ReadAllText(PathOf("b.html")))
        Assert.Equal("b { }", IO.File.ReadAllText(PathOf("bstyle.css")).Trim())
        Main.CloseCurrentToolStripMenuItem.PerformClick()
        Main.CloseCurrentToolStripMenuItem.PerformClick()
        Assert.Empty(TabNames())
        ' With every tab closed, the tab control is hidden again.
        Assert.False(Main.FilesTabControl.Visible)
    End Sub

    <Fact>
    Public Sub CloseAllRemovesEveryTabAndNewStartsClean()
        ChooseFile(Main.NewToolStripMenuItem, PathOf("index.html"))
        Main.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(TabNames())
        Assert.False(Main.FilesTabControl.Visible)
        ' After Close All, a new pair saves to the new sheet, so no tab state is left over from
        ' the closed tabs.
        ChooseFile(Main.NewToolStripMenuItem, PathOf("b.html"))
        Assert.Equal({"b.html", "bstyle.css"}, TabNames())
        Box(1).AppendText("b { }")
        Assert.Equal("b { }", IO.File.ReadAllText(PathOf("bstyle.css")).Trim())
    End Sub

    <Fact>
    Public Sub ResizingKeepsEachPageBoxAndPreviewAtHalfTheWidth()
        ChooseFile(Main.NewToolStripMenuItem, PathOf("index.html"))
        ' The window is put in the Normal state so that the new Size actually changes its width.
        Main.WindowState = FormWindowState.Normal
        Main.Size = New Size(900, 600)
        Dim Half As Integer = Main.FilesTabControl.Width \ 2
        Dim Preview As Control = Main.FilesTabControl.TabPages(0).Controls(1)
        ' Worked example: a tab control 880 wide (or 881, since \ drops the remainder) gives Half
        ' 440. The box must then be 435 wide and the preview 430 wide, with the preview's left
        ' edge at x 440.
        Assert.Equal({Half - 5, Half - 10, Half}, {Box(0).Width, Preview.Width, Preview.Left})
    End Sub
End Class
