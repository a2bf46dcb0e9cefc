Option Strict On
Option Explicit On

Namespace My

    'The application framework: frmKinGUIIResultViewer is the main form; the program ends with its last window.
    'Settings are saved where Preferences changes them; Mono's save on exit would write the unchanged defaults as empty.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.KinGUIIResultViewer.frmKinGUIIResultViewer
        End Sub
    End Class
End Namespace
