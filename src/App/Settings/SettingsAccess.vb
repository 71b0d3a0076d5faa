' Exposes the application's default settings instance as a module property, reachable without
' qualifying the module name.
Namespace App.Settings
    <HideModuleName(), DebuggerNonUserCode()> _
    Friend Module SettingsAccess

        <System.ComponentModel.Design.HelpKeyword("My.Settings")> _
        Friend ReadOnly Property MySettings() As My.MySettings
            Get
                Return My.MySettings.Default
            End Get
        End Property

    End Module
End Namespace
