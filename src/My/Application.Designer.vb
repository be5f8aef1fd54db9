Option Strict On
Option Explicit On


Namespace My

    ' The start of the program: fm_Menu is the main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.poscad.fm_Menu
            ' Under Mono, Application.Exit from a dialog's loop (a payment screen's exit timer) closes
            ' every form but ends only that loop, and the main loop waits for the menu that is gone.
            AddHandler Global.System.Windows.Forms.Application.Idle, Sub() If Me.MainForm.IsDisposed Then End
        End Sub
    End Class
End Namespace
