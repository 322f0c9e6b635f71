' Sets up the Windows Forms application model. The constructor uses Windows authentication, allows
' multiple instances, turns on visual styles and saves settings at exit. OnCreateMainForm then
' supplies frmMain when the framework starts.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

Partial Friend Class MyApplication
    Inherits WindowsFormsApplicationBase

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Sub New()
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        ' False lets each launch run as its own process instead of handing off to a running
        ' instance.
        Me.IsSingleInstance = false
        Me.EnableVisualStyles = true
        Me.SaveMySettingsOnExit = true
        ' Closing frmMain ends the application even while other forms remain open.
        Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Protected Overrides Sub OnCreateMainForm()
        ' My.Forms returns frmMain's default instance, creating it on first access.
        Me.MainForm = My.Forms.frmMain
    End Sub
End Class

End Namespace
