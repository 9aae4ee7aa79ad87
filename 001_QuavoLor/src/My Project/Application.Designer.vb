Namespace My

    ' The application framework starts the program: the default instance of Form1 is the main
    ' form, because the modules reach the window through Form1.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            ' Numbers in the INI are written with a period.
            GCI = Global.System.Globalization.CultureInfo.InvariantCulture
            Me.MainForm = Global.QuavoLor.Form1
        End Sub

    End Class

End Namespace
