' Hooks application startup, shutdown and unhandled-exception events to route command-line
' relogins, audit logouts and pass crashes to central error handling.
Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown

            ' A logout is audited only when both the stored user id and password are non-empty.
            If Not (String.IsNullOrEmpty(gcUserId) Or String.IsNullOrEmpty(gcUserPass)) Then
                ActionAudit.Instance.RegisterAction(WindowsApplication1.ActionAudit.UserAction.Logout, "Login", " CCM Login Details")
            End If

        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Any argument means a relogin: MainRelogin receives the arguments and the menu form
            ' replaces the default main form.
            If e.CommandLine.Count > 0 Then
                IsNormalLogin = False
                MainRelogin(e.CommandLine)
                ApplicationContext.MainForm = My.Forms.frmMenu
            End If
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            CatchOperations(e.Exception, Nothing)
        End Sub

    End Class
End Namespace
