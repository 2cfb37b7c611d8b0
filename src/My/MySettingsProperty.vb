Namespace My

    ''' <summary>
    ''' Hands out My.Settings, the one MySettings instance.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.HTMLLiveView.My.MySettings
            Get
                Return Global.HTMLLiveView.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
