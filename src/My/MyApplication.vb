Namespace My

    ''' <summary>
    ''' The project's half of My.Application: the compiler's half holds Sub Main and runs this.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            Me.SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.HTMLLiveView.TabControlForm
        End Sub
    End Class
End Namespace
