' When the branch code is validated, this copies it into the first row of the bank details grid
' and, depending on form option 16 and the multi-firm pattern, mirrors it into the multi-firm
' control. Option Compare Text makes these string tests case-insensitive.
Option Compare Text
Imports System.ComponentModel

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub txtldbankbranchcode_Validated(sender As Object, e As CancelEventArgs) Handles ctxtldbankbranchcode.Validating

        Try
            ' With no module set, nothing is copied.
            If PblCustomerMaster.PblModule = "" Then Exit Sub
            If leldbankname.Text <> "" Then
                If ctxtldbankbranchcode.Text <> "" Then
                    grVwldbankdetails.SetRowCellValue(0, "NC_BRANCH_CODE", ctxtldbankbranchcode.Text)
                    If PblFormOptions(16) <> "UNREADABLE_MODE_VALUE" Or (PblFormOptions(16) = "UNREADABLE_MODE_VALUE" And clientNameSubstituteCharForMulFirm <> "UNREADABLE_SUBSTITUTE_VALUE") Then
                        If PblMultiFirmPattern = "UNREADABLE_PATTERN_VALUE" Then
                            ' Sender is the branch code control, so this copies the same text.
                            PblCustomerMaster.loUsrMultiFirm.ctxtMFbankbrcode.Text = sender.Text
                            PblCustomerMaster.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(0, "NC_BRANCH_CODE", PblCustomerMaster.loUsrMultiFirm.ctxtMFbankbrcode.Text)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are reported, not rethrown, so validation still continues.
            CatchException(ex, Nothing)
        End Try
    End Sub

End Class
