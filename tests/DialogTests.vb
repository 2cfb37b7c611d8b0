''' <summary>
''' The dialogs and the window that the Tools and Help menus open.
''' </summary>
Public Class DialogTests
    Inherits FormTest

    ''' <summary>
    ''' Clicks Item of a new main window and returns the modal dialog it opened, closed again.
    ''' </summary>
    Private Function DialogOpenedBy(ByVal Item As Func(Of TabControlForm, ToolStripMenuItem)) As Form
        Dim Main As New TabControlForm
        Main.Show()
        Dim Shown As Form = Nothing, Modal As Boolean
        ' The timer must be armed before the click, because clicking an item that opens a modal
        ' dialog does not return until that dialog closes. The timer ticks inside the dialog's own
        ' loop, takes the newest open form, records whether it is modal and closes it, so that the
        ' click can return.
        Later(Sub()
                  Shown = Application.OpenForms.Cast(Of Form)().Last()
                  Modal = Shown.Modal
                  Shown.Close()
              End Sub)
        Item(Main).PerformClick()
        ' If the item opened a non-modal form, the click returns before the timer ticks, so Modal
        ' is still False and this fails.
        Assert.True(Modal)
        Return Shown
    End Function

    <Fact>
    Public Sub HelpOpensItsDialog()
        Assert.IsType(Of HelpForm)(DialogOpenedBy(Function(Main) Main.HelpToolStripMenuItem1))
    End Sub

    <Fact>
    Public Sub OptionsOpensItsDialog()
        Assert.IsType(Of OptionsForm)(DialogOpenedBy(Function(Main) Main.OptionsToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgramAndVersion()
        Dim Shown As Form = DialogOpenedBy(Function(Main) Main.AboutToolStripMenuItem)
        ' The version part comes from ProgramSettingsClass().Version, the same text the main
        ' window's title ends with.
        Assert.Equal("HTML Live View" & vbNewLine & "V.3A", DirectCast(Shown, AboutForm).Label1.Text)
    End Sub

    <Fact>
    Public Sub TagListShowsTheTagsBesideTheEditor()
        Dim Main As New TabControlForm
        Main.Show()
        Main.TagListToolStripMenuItem.PerformClick()
        ' The tag list is not modal, so the click returns at once and the window can be looked up
        ' among the open forms without a timer.
        Dim Tags As TagListForm = OpenForm(Of TagListForm)()
        Assert.True(Tags.Visible)
        Assert.False(Tags.Modal)
        ' Except keeps each listed tag that the box lacks, so an empty result means all six are
        ' present; the box may hold more.
        Assert.Empty({"<html>", "<head>", "<title>", "<link>", "<body>", "<p>"}.Except(Tags.TagsListBox.Items.Cast(Of String)()))
    End Sub
End Class
