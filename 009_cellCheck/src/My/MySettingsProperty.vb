Namespace My

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As MySettings
            Get
                ' Settings reached as My.Settings go straight to MySettings.Default; the module
                ' adds nothing in between.
                Return MySettings.Default
            End Get
        End Property

    End Module

End Namespace
