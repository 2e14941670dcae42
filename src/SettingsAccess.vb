''' <summary>
''' Returns the shared default settings instance, and HideModuleName lets callers omit the module
''' name.
''' </summary>
<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Module SettingsAccess
    Friend Function GetSettings() As My.MySettings
        Return My.MySettings.Default
    End Function
End Module
