' Records at application startup whether a debugger is attached, storing the result in the shared
' CSTGlobal.InDebugMode flag.
Namespace My
Partial Friend Class MyApplication

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Checked only once at startup, so a debugger attached later leaves the flag false.
        CSTGlobal.InDebugMode = System.Diagnostics.Debugger.IsAttached
    End Sub

    Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

    End Sub
End Class
End Namespace
