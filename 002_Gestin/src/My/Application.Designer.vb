Namespace My

    ' MyType WindowsForms: the application starts with the main window Principal, which shows the
    ' company chooser and login (Introducción) when it is first shown.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Gestión.Principal
            ' An exception left in an event: .NET shows its dialog (Ignore goes on, Abort ends the program); Mono's shows it
            ' only to an interactive Windows session, and otherwise ends the program.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.ThreadException, Sub(s, e) If New System.Windows.Forms.ThreadExceptionDialog(e.Exception).ShowDialog() = System.Windows.Forms.DialogResult.Abort Then Environment.Exit(0)
        End Sub
    End Class
End Namespace
