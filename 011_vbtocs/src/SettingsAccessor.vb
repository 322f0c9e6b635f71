' Returns the project's shared default Settings instance, and HideModuleName lets callers use
' GetSettings without the module prefix.
Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Module SettingsAccessor

    Friend Function GetSettings() As Global.vbtocs.Settings
        Return Global.vbtocs.Settings.Default
    End Function
End Module
