''' <summary>
''' Names the program and its version, the same version the main window's title shows.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "HTML Live View" & vbNewLine & New ProgramSettingsClass().Version
    End Sub
End Class
