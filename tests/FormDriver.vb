''' <summary>
''' Drives the program as a user would: a WinForms Timer acts from inside the message loop that
''' a menu click starts (a modal dialog's, or the application's own).
''' </summary>
Friend Module FormDriver

    Friend Function Later(ByVal Act As Action, Optional ByVal Milliseconds As Integer = 200) As Timer
        Dim Tick As New Timer With {.Interval = Milliseconds}
        AddHandler Tick.Tick, Sub()
                                  Tick.Stop()
                                  Act()
                              End Sub
        Tick.Start()
        Return Tick
    End Function

    Friend Function Find(Of T As Control)(ByVal Root As Control, ByVal Test As Func(Of T, Boolean)) As T
        For Each Child As Control In Root.Controls
            Dim Found As T = If(TypeOf Child Is T AndAlso Test(DirectCast(Child, T)), DirectCast(Child, T), Find(Child, Test))
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Friend Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>
    ''' Clicks Item and answers the file dialog it opens: types Path and presses Save or Open (and
    ''' OK to replace an existing file), or presses Cancel when Path is Nothing.
    ''' </summary>
    Friend Sub ChooseFile(ByVal Item As ToolStripMenuItem, ByVal Path As String)
        Later(Sub()
                  Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Text = "Choose a file to save to.")
                  If Path IsNot Nothing Then Find(Of ComboBox)(Dialog, Function(c) c.Text = "*.html").Text = Path
                  Dim Press As Button = Find(Of Button)(Dialog, Function(b) If(Path Is Nothing, b.Text = "Cancel", b.Text = "Save" OrElse b.Text = "Open"))
                  ' Saving over a file first asks whether to replace it.
                  If Press.Text = "Save" AndAlso IO.File.Exists(Path) Then Later(Sub() Find(Of Button)(Application.OpenForms.Cast(Of Form)().Last(), Function(b) b.Text = "OK").PerformClick())
                  Press.PerformClick()
              End Sub)
        Item.PerformClick()
    End Sub
End Module

''' <summary>
''' Gives each test a new empty folder, and closes every window it left open, so that the next
''' test starts with none.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Open.Close()
        Next
    End Sub
End Class
