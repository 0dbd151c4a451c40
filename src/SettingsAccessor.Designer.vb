Option Strict On
Option Explicit On


<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module SettingsAccessor
    
    Friend Function GetSettings() As Global.My.MySettings
        Return Global.My.MySettings.Default
    End Function
End Module
