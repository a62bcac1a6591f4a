Namespace My

    ''' <summary>
    ''' My.Settings, which AutoSaveSettings in MySettings.Designer.vb saves on shutdown.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.vb_wh32.My.MySettings
            Get
                Return Global.vb_wh32.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
