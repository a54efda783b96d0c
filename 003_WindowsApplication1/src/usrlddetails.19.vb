' Keeps the family-code box and the fields that depend on it in step when the user leaves or
' validates it. Both handlers stop at once while gClient.gsAddKey is blank, reload details through
' getlddetailnew in save mode, and reset the family label when the code is empty. In save mode, a
' non-blank code calls getldfirmname and then getldfirmdetails with the firm, branch and family
' code. When gsTransactionID1 and gsrightone both equal gsmst_003, the code is copied into the
' multi-firm grid. Option Compare Text makes every string equality here case-insensitive.
Option Compare Text

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldfamilycode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldfamilycode.LostFocus
        Try
            If gClient.gsAddKey = "" Then Exit Sub

            If gsrightone = gssave Then
                ' This runs before the empty check, so details reload even when the code has been
                ' cleared.
                Call getlddetailnew()
            End If
            ' sender is typed Object, so EditValue is looked up at run time on whichever control
            ' raised the event.
            If sender.EditValue.ToString = "" Then

                lblldfamilyname.Text = "Family Name"
                Exit Sub
            ElseIf gsrightone = gssave Then
                If ctxtldfamilycode.Text.Trim() <> "" Then
                    ' The branch and family codes are trimmed, so stray spaces do not change the
                    ' lookup.
                    Call getldfirmname(leldfirmname.EditValue, ctxtldbranchcode.Text.Trim(), ctxtldfamilycode.Text.Trim())
                    Call getldfirmdetails(leldfirmname.EditValue, ctxtldbranchcode.Text.Trim(), ctxtldfamilycode.Text.Trim())
                Else
                    lblldfamilyname.Text = "Family Name"
                End If

            End If
            ' And evaluates both sides, and the copy runs only when the transaction and the right
            ' both equal gsmst_003.
            If gsTransactionID1 = gsmst_003 And gsrightone = gsmst_003 Then
                If Not gClient.loUsrMultiFirm.grconmfotherdet.DataSource Is Nothing Then

                    If gClient.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                        For LoopiControlIndex = 0 To gClient.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                            ' Only rows with a non-blank sub-dealer code get the family code, and
                            ' other rows keep theirs.
                            If (gClient.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(LoopiControlIndex, "slrmobsubdealercode").ToString().Trim() <> "") Then
                                gClient.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(LoopiControlIndex, "mfofamilycode", ctxtldfamilycode.Text.ToString().Trim())
                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors go to HandleErr and are not rethrown from this handler.
            HandleErr(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldfamilycode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldfamilycode.Validating
        Try
            ' This follows the same steps as the LostFocus handler, with the entry check placed
            ' before the lookups.
            If gClient.gsAddKey = "" Then Exit Sub
            If gsrightone = gssave Then
                Call getlddetailnew()
            End If

            If sender.EditValue.ToString = "" Then
                lblldfamilyname.Text = "Family Name"
                Exit Sub
            End If

            ' Setting e.Cancel keeps focus on the field, and the handler then exits, so the
            ' lookups and the copy below do not run for an entry that failed validation.
            If Not gClient.ValidateEntry(gsemptycheckdataentry, "", "", "", "") Then
                e.Cancel = True
                Exit Sub
            End If

            If gsrightone = gssave Then
                If ctxtldfamilycode.Text.Trim() <> "" Then
                    Call getldfirmname(leldfirmname.EditValue, ctxtldbranchcode.Text.Trim(), ctxtldfamilycode.Text.Trim())
                    Call getldfirmdetails(leldfirmname.EditValue, ctxtldbranchcode.Text.Trim(), ctxtldfamilycode.Text.Trim())
                Else
                    lblldfamilyname.Text = "Family Name"
                End If

            End If
            If gsTransactionID1 = gsmst_003 And gsrightone = gsmst_003 Then
                If Not gClient.loUsrMultiFirm.grconmfotherdet.DataSource Is Nothing Then

                    If gClient.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                        ' With three rows where only row 1 has a sub-dealer code, only row 1's
                        ' mfofamilycode is set.
                        For LoopiControlIndex = 0 To gClient.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                            If (gClient.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(LoopiControlIndex, "slrmobsubdealercode").ToString().Trim() <> "") Then
                                gClient.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(LoopiControlIndex, "mfofamilycode", ctxtldfamilycode.Text.ToString().Trim())
                            End If
                        Next
                    End If
                End If
            End If


        Catch ex As Exception
            ' e.Cancel is not set on this path, so an exception does not keep focus in the box.
            HandleErr(ex, Nothing)
        End Try
    End Sub
End Class
