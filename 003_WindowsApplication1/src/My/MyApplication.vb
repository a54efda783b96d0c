' Handles application lifecycle events: with command-line arguments, startup opens frmMainMenu
' after fEntry reads them; shutdown audits a logout; unhandled exceptions are passed to
' fEntry.logError.
Namespace My
    Partial Friend Class MyApplication
        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            ' A logout is recorded only when both UserAccount and UserName are non-empty; if
            ' either is empty, nothing is audited.
            If Not (String.IsNullOrEmpty(fEntry.UserAccount) Or
                String.IsNullOrEmpty(fEntry.UserName)) Then
                ActionAudit.Instance.RegisterAction(
                    ActionAudit.UserAction.Logout,
                    "",
                    "")
            End If
        End Sub
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then
                fEntry.IsMainMenu = False
                fEntry.InitFromParam(e.CommandLine)
                ' Setting MainForm during Startup makes frmMainMenu the first form shown, but only
                ' when arguments were passed.
                ApplicationContext.MainForm = My.Forms.frmMainMenu
            End If
        End Sub
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim ex As Object = e.Exception
            fEntry.logError(ex, Nothing)
        End Sub
    End Class
End Namespace
