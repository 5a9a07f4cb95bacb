Namespace My

    ' My.Settings: the property that the settings designer puts beside MySettings.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.wcfRemoteControl.My.MySettings
            Get
                Return Global.wcfRemoteControl.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
