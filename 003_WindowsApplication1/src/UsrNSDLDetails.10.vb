' Event handlers that keep this control's address, category, fee and e-mail fields consistent as
' the user edits. Most handlers exit at once when GetInstance.strEditMode is empty, so they act
' only in edit mode. The address-copy and category handlers read or change controls on
' GetInstance.loUsrGenInfo, so they depend on that control's current state. Option Compare Text
' makes every = and <> string comparison below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub chknsdlforcorrsameasperm_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlforcorrsameasperm.CheckedChanged
        Try
            ' Checking this box unchecks the "same as correspondence" box, so only one copy source
            ' is active at a time. It then copies the general-info address lines, city and PIN
            ' into the foreign-address fields.
            If chknsdlforcorrsameasperm.CheckState = CheckState.Checked Then
                chknsdlforcorrsameascorre.CheckState = CheckState.Unchecked
                ctxtnsdlforeignaddress1.Text = GetInstance.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtnsdlforeignaddress2.Text = GetInstance.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtnsdlforeignaddress3.Text = GetInstance.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtnsdlforeigncity.Text = GetInstance.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtnsdlforeignpin.Text = GetInstance.loUsrGenInfo.ctxtGenpermpin.Text
                lensdlforeignstate.EditValue = GetInstance.loUsrGenInfo.leGencorrestate.EditValue
                lensdlforeignstate.Text = GetInstance.loUsrGenInfo.leGencorrestate.Text
                lensdlforeigncountry.Text = GetInstance.loUsrGenInfo.ctxtGenpermcountry.Text
            Else
                ' When the box is unchecked, every field the checked branch fills is blanked. For
                ' the state and country lookups, both EditValue and Text are cleared.
                ctxtnsdlforeignaddress1.Text = ""
                ctxtnsdlforeignaddress2.Text = ""
                ctxtnsdlforeignaddress3.Text = ""
                ctxtnsdlforeigncity.Text = ""
                ctxtnsdlforeignpin.Text = ""
                lensdlforeignstate.EditValue = ""
                lensdlforeignstate.Text = ""
                lensdlforeigncountry.EditValue = ""
                lensdlforeigncountry.Text = ""
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub imgnsdlbosign_DoubleClick(sender As Object, e As EventArgs) Handles imgnsdlbosign.DoubleClick
        ' With no signature image there is nothing to show, so the viewer is never opened.
        If imgnsdlbosign.Image Is Nothing Then Exit Sub
        ' The viewer receives the image and is flagged as showing a signature before ShowDialog.
        ' It opens modally, owned by this control.
        UsrImgNSDL.PictureEdit1.Image = imgnsdlbosign.Image
        UsrImgNSDL.boolsignature = True
        UsrImgNSDL.ShowDialog(Me)
    End Sub

    Private Sub ctxtnsdlbankaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlbankaddress3.Validated
        Try
            If GetInstance.strEditMode = "" Then Exit Sub
            If sender.Tag.ToString <> "" Then
                If ctxtnsdlbankaddress2.Text.Trim = "" Then
                    Dim r1 As DialogResult = XtraMessageBox.Show(State.msgOops, msgInsReqData)
                    ctxtnsdlbankaddress2.Text = sender.Tag
                    sender.Tag = ""
                    ctxtnsdlbankaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlshaddr3_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlshaddr3.Validated
        Try
            If GetInstance.strEditMode = "" Then Exit Sub
            ' This uses the same Tag-to-line-2 rule as the bank address, applied to the second
            ' holder's address.
            If sender.Tag.ToString <> "" Then
                If ctxtnsdlshaddr2.Text.Trim = "" Then
                    Dim r1 As DialogResult = XtraMessageBox.Show(State.msgOops, msgInsReqData)
                    ctxtnsdlshaddr2.Text = sender.Tag
                    sender.Tag = ""
                    ctxtnsdlshaddr2.Focus()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlthaddr3_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlthaddr3.Validated
        Try
            If GetInstance.strEditMode = "" Then Exit Sub
            ' The same Tag-to-line-2 rule, applied to the third holder's address.
            If sender.Tag.ToString <> "" Then
                If ctxtnsdlthaddr2.Text.Trim = "" Then
                    XtraMessageBox.Show(State.msgOops, msgInsReqData)
                    ctxtnsdlthaddr2.Text = sender.Tag
                    sender.Tag = ""
                    ctxtnsdlthaddr2.Focus()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlforeignaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlforeignaddress3.Validated
        Try
            If GetInstance.strEditMode = "" Then Exit Sub
            ' The same Tag-to-line-2 rule, applied to the foreign address.
            If sender.Tag.ToString <> "" Then
                If ctxtnsdlforeignaddress2.Text.Trim = "" Then
                    Dim r1 As DialogResult = XtraMessageBox.Show(State.msgOops, msgInsReqData)
                    ctxtnsdlforeignaddress2.Text = sender.Tag
                    sender.Tag = ""
                    ctxtnsdlforeignaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlnmguardianaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlnmguardianaddress3.Validated
        Try
            If GetInstance.strEditMode = "" Then Exit Sub
            ' The same Tag-to-line-2 rule, applied to the nominee guardian's address.
            If sender.Tag.ToString <> "" Then
                If ctxtnsdlnmguardianaddress2.Text.Trim = "" Then
                    XtraMessageBox.Show(State.msgOops, msgInsReqData)
                    ctxtnsdlnmguardianaddress2.Text = sender.Tag
                    sender.Tag = ""
                    ctxtnsdlnmguardianaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorysubtype_Validated(sender As Object, e As EventArgs) Handles lensdlcategorysubtype.Validated
        If GetInstance.strEditMode = "" Then Exit Sub
        ' Because comparisons ignore case, "philantrophist" also matches here. These two subtypes
        ' clear the minor flag on the general-info control and disable the Saral checkbox. Only
        ' "Social Infrastructure Bonds", after trimming, enables it.
        If lensdlcategorysubtype.Text = "WELVAVEX Non-Managed" Or lensdlcategorysubtype.Text = "Philantrophist" Then
            If GetInstance.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                GetInstance.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
            End If
            chknsdlsaral.Enabled = False
        ElseIf lensdlcategorysubtype.Text.Trim = "Social Infrastructure Bonds" Then
            chknsdlsaral.Enabled = True
        Else
            chknsdlsaral.Enabled = False
        End If
    End Sub

    Private Sub repochknsdlfeedel_EditValueChanged(sender As Object, e As EventArgs) Handles repochknsdlfeedel.EditValueChanged
        Try
            Dim view = grvwnsdlfeesdetails
            ' The row with handle 0 is skipped, so this handler never deletes the first fee row.
            If view.FocusedRowHandle = 0 Then
                Exit Sub
            End If
            If view.FocusedColumn.FieldName = "dpfees_deleteflag" Then
                ' Only a tick in the delete-flag column leads to a prompt. Yes deletes the focused
                ' row, refreshes the view and sets the last remaining row's amount to "0.00". No
                ' resets the flag to 0, then closes and validates the editor so the grid shows the
                ' reverted value.
                If repochknsdlfeedel.ValueChecked = True Then
                    If XtraMessageBox.Show("Do you really want to delete the Fees Component?", doYouWant,
                                        MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        view.DeleteRow(view.FocusedRowHandle)
                        view.RefreshData()
                        view.SetRowCellValue((view.RowCount - 1), "dpfees_feesamount", "0.00")
                    Else
                        view.SetRowCellValue(view.FocusedRowHandle, "dpfees_deleteflag", 0)
                        view.CloseEditor()
                        view.ValidateEditor()
                    End If
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ntxtnsdladvanceamt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtnsdladvanceamt.Validating
        If GetInstance.strEditMode = "" Then Exit Sub
        ' In edit mode, a blank advance amount becomes "0.00" instead of being left empty.
        If ntxtnsdladvanceamt.Text.ToString.Trim = "" Then
            ntxtnsdladvanceamt.Text = "0.00"
        End If
    End Sub

    Private Sub ctxtnsdlaltemailid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlaltemailid.Validating
        Try
            ' Text that already contains an asterisk is skipped, so a value that was already
            ' formatted is not processed twice.
            If sender.Text.IndexOf("*") < 0 Then
                ' The address is checked only when the Tag is non-empty. If LD_EmailCheck fails,
                ' focus stays on the box and the text is left unformatted.
                If sender.Tag <> "" Then
                    Dim lo As New LDcommonFunctions
                    If lo.LD_EmailCheck(sender.Text, True) = False Then
                        sender.Focus()
                        lo = Nothing
                        Exit Sub
                    End If
                End If
                ' The entered address is kept in NullValuePrompt. The Text is then replaced by the
                ' result of FormatValue on that prompt.
                sender.Properties.NullValuePrompt = sender.Text
                sender.Text = FormatValue("", sender.Properties.NullValuePrompt)
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
End Class
