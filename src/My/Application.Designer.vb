Option Strict On
Option Explicit On


Namespace My

    ' The start: the compiler's Sub Main for MyType WindowsForms runs this application, whose
    ' main form is frmDemoVfd2002; My.Settings are saved when it shuts down.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DemoVfd2002E.frmDemoVfd2002
        End Sub
    End Class
End Namespace
