' Controls how the verification form closes and maps keyboard shortcuts onto its buttons. Closing
' is refused while IsIsparcReviewer is False. Otherwise the four cached DataTables are cleared and
' disposed. Shortcuts fire the buttons' own Click handlers.
Imports CCMService.Common
Imports CCMService.Entity
Imports System.Web
Imports DevExpress.Utils
Imports System.Resources
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmClientVerify_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here also skips the cleanup below, so the tables stay loaded.
        If IsIsparcReviewer = False Then
            e.Cancel = True
            Exit Sub
        End If
        ' Each table is checked separately, so a table that is Nothing does not stop the others
        ' being released.
        If Not IsNothing(dtMaker) Then
            dtMaker.Clear()
            dtMaker.Dispose()
        End If
        If Not IsNothing(dtbeneficiary) Then
            dtbeneficiary.Clear()
            dtbeneficiary.Dispose()
        End If
        If Not IsNothing(Dtclientphone) Then
            Dtclientphone.Clear()
            Dtclientphone.Dispose()
        End If
        If Not IsNothing(Dtclientmaster) Then
            Dtclientmaster.Clear()
            Dtclientmaster.Dispose()
        End If
    End Sub
    Private Sub frmClientVerify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then

                CloseVerifyForm()

            Else
                If e.Control = True Then

                    ' 82, 83, 69 and 88 are the key codes for R, S, E and X, so Ctrl+R refreshes,
                    ' Ctrl+S saves, Ctrl+E exports and Ctrl+X exits.
                    If e.KeyValue = 82 Then
                        cmdRefresh.PerformClick()

                    ElseIf e.KeyValue = 83 Then
                        cmdSave.PerformClick()

                    ElseIf e.KeyValue = 69 Then
                        cmdExcel.PerformClick()

                    ElseIf e.KeyValue = 88 Then
                        cmdExit.PerformClick()
                    End If
                Else
                    If e.KeyCode = Keys.F1 Then

                        ' F1 opens the help file at StartupPath plus csDefCat9, on topic csDef58.
                        Help.ShowHelp(Me, Application.StartupPath & csDefCat9, HelpNavigator.TopicId, csDef58)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions from any shortcut go to ApplicationException with the form and do not
            ' propagate.
            ApplicationException(ex, Me)
        End Try
    End Sub

End Class
