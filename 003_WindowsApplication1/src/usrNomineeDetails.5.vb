' Checks the nominee email and the nominee and guardian mobile numbers when focus leaves each box,
' using LDcommonFunctions checks. A non-empty value that fails its check cancels the move and
' keeps focus in the box, while an empty box always passes.
Option Compare Text

Imports DevExpress.Charts.Model
Imports DevExpress.DocumentServices.ServiceModel.DataContracts
Imports DevExpress.XtraRichEdit.DocumentFormats

Partial Public Class usrNomineeDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtNomEmail_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtNomEmail.Validating
        If ctxtNomEmail.Text <> "" Then
            Dim CV As New LDcommonFunctions
            ' Setting e.Cancel holds focus here until the text passes or is cleared.
            If CV.LD_EmailCheck(sender.Text.ToString, True) = False Then
                Dim dialogResult1 As DialogResult
                dialogResult1 = DevExpress.XtraEditors.XtraMessageBox.Show("Email ID does Not look OK, Please reenter", "Input Error", MessageBoxButtons.OK)
                e.Cancel = True
                ctxtNomEmail.Focus()
                CV = Nothing
                Exit Sub
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both mobile boxes, so it reads the text from sender. Unlike the email
    ''' check, a failure shows no message.
    ''' </summary>
    Private Sub ntxtNomMobNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtNomMobNo.Validating, ntxtGuarMobNo.Validating
        Try
            Dim CV As New LDcommonFunctions
            If sender.Text <> "" Then

                If CV.LD_MobileCheck(sender.Text.ToString) = False Then
                    e.Cancel = True
                    Dim dt = sender.Focus
                    CV = Nothing
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so validation then passes.
            CCMServiceManager.InsertErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtNomAdd1_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtNomAdd1.EditValueChanged

    End Sub

    Private Sub ctxtNomName_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtNomName.EditValueChanged

    End Sub
End Class
