' Event handlers for the NSDL details panel that copy, validate and mask values. They read from
' other panels reached through frmclientmaster: bank fields from loUsrLDDetails, addresses from
' loUsrGenInfo. Checkboxes either copy those values into the NSDL fields or clear them. Validating
' handlers cancel focus changes on bad input. Valid mobile numbers are stored raw in
' Properties.Tag while the editor shows a masked form. Under Option Compare Text, the =
' comparisons with "SAVINGS", "CURRENT", "91" and "VIEW" ignore case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub chknsdlsameasldbankflag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlsameasldbankflag.CheckedChanged
        'to fill details of LD Bank in NSDL bank details
        If frmclientmaster.AcCode = "" Then
            Exit Sub
        End If

        ' The copy and clear logic applies only when the account type's EditValue is 5 or 7; for
        ' other types, ticking the box has no effect here.
        If (frmclientmaster.leAcType.EditValue = 5 Or frmclientmaster.leAcType.EditValue = 7) Then
            If (chknsdlsameasldbankflag.CheckState = CheckState.Checked) Then
                ctxtnsdlbankacnumber.Text = frmclientmaster.loUsrLDDetails.ctxtldbankacno.Text
                ctxtnsdlbankmicr.Text = frmclientmaster.loUsrLDDetails.ctxtldbankmicrcode.Text
                ctxtnsdlbankname.Text = frmclientmaster.loUsrLDDetails.leldbankname.Text

                ' The IFSC code is read from row 0 of the LD bank grid and cut to its first 12
                ' characters. For example, a 15-character value keeps only characters 1 to 12.
                ' Convert.ToString turns a missing cell into an empty string, so the .ToString
                ' call below runs only when a value of length over 12 exists.
                If Convert.ToString(frmclientmaster.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, "ldbankifsccode")).Length > 12 Then
                    ctxtnsdlifsccode.Text = frmclientmaster.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, "ldbankifsccode").ToString.Substring(0, 12)
                Else
                    ctxtnsdlifsccode.Text = Convert.ToString(frmclientmaster.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, "ldbankifsccode"))
                End If

                ' Any other LD account type text leaves lensdlbankactype as it was.
                If frmclientmaster.loUsrLDDetails.leldbankactype.Text = "SAVINGS" Then
                    lensdlbankactype.EditValue = 10
                    lensdlbankactype.Text = "S"
                ElseIf frmclientmaster.loUsrLDDetails.leldbankactype.Text = "CURRENT" Then
                    lensdlbankactype.EditValue = 11
                    lensdlbankactype.Text = "C"
                End If
            Else
                ' Unticking clears the copied fields, resets the account type to 10/"S", and
                ' enables every NSDL bank field.
                ctxtnsdlbankacnumber.Text = ""
                ctxtnsdlbankmicr.Text = ""
                ctxtnsdlbankname.Text = ""
                ctxtnsdlifsccode.Text = ""
                lensdlbankactype.EditValue = 10
                lensdlbankactype.Text = "S"
                ctxtnsdlbankacnumber.Enabled = True
                ctxtnsdlbankmicr.Enabled = True
                ctxtnsdlbankname.Enabled = True
                ctxtnsdlifsccode.Enabled = True
                lensdlbankactype.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all nine NSDL mobile editors, so every access goes through the late-bound
    ''' sender.
    ''' </summary>
    Private Sub ctxtnsdlmobile_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlmobile.Validating, ctxtnsdl1stnomnmobileno.Validating, ctxtnsdl2ndnomnmobileno.Validating, ctxtnsdl3rdnomnmobileno.Validating, ctxtnsdl1stguarmobileno.Validating, ctxtnsdl2ndguarmobileno.Validating, ctxtnsdl3rdguarmobileno.Validating, ctxtnsdlshmobile.Validating, ctxtnsdlthmobile.Validating
        If frmclientmaster.AcCode = "" Then
            Exit Sub
        End If

        ' Clearing the text also clears the raw number kept in Properties.Tag.
        If sender.Text = "" Then
            sender.Properties.Tag = ""
        Else
            ' The ISD boxes are checked in order and the first "91" wins. All three "91" branches
            ' require at least 10 characters. Otherwise the length must be 10 to 13, so "98765"
            ' (5) or a 14-digit entry cancels.
            If lefhnsdlisdcode.Text.Trim = "91" Then
                If sender.EditValue.ToString.Length < 10 Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter a valid mobile number", "Mobile Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            ElseIf leshnsdlisdcode.Text.Trim = "91" Then
                If sender.EditValue.ToString.Length < 10 Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter a valid mobile number", "Mobile Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            ElseIf lethnsdlisdcode.Text.Trim = "91" Then
                If sender.EditValue.ToString.Length < 10 Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter a valid mobile number", "Mobile Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            Else
                If sender.EditValue.ToString.Length < 10 Or sender.EditValue.ToString.Length > 13 Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter a valid mobile number", "Mobile Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

            ' A value that already contains "X" is taken as masked and is neither rechecked nor
            ' re-masked. IndexOf is a String method, so Option Compare Text does not apply and the
            ' match is case-sensitive.
            If sender.EditValue.IndexOf("X") < 0 Then
                Dim ch As New LDcommonFunctions
                If sender.Text <> "" Then
                    ' LD_MobileCheck is skipped in VIEW mode, so a stored number is masked without
                    ' being checked again.
                    If frmclientmaster.FormMode <> "VIEW" Then
                        If Not ch.LD_MobileCheck(sender.EditValue) Then
                            e.Cancel = True
                            sender.Focus()
                            ch = Nothing
                            Exit Sub
                        End If
                    End If
                End If
                ' The unmasked number goes into Properties.Tag before EditValue is replaced by the
                ' MaskData result, so code that needs the real number must read Tag.
                sender.Properties.Tag = sender.EditValue
                sender.EditValue = MaskData("MOBILE", sender.Properties.Tag)
            End If
        End If
    End Sub

    Private Sub ddpnsdlnmguardianDOB_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpnsdlnmguardianDOB.Validating
        If frmclientmaster.AcCode = "" Then
            Exit Sub
        End If

        ' A blank guardian date of birth is allowed; only a filled date goes to ValidDOB, and a
        ' False result keeps focus in the editor.
        If sender.Text.Trim = "" Then
            Exit Sub
        End If

        If Not frmclientmaster.ValidDOB(sender.EditValue, sender.Text) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub chknsdlnmguardaddrascorre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlnmguardaddrascorre.CheckedChanged
        ' Without a guardian name, the handler shows a message and returns, but the checkbox keeps
        ' the state the user just gave it.
        If ctxtnsdlnmguardianname.Text.Trim = "" Then
            Dim dr As DialogResult = XtraMessageBox.Show("Please first fill the NSDL Nominee Guardian Name", "LD System")
            Exit Sub
        End If

        Try

            If chknsdlnmguardaddrascorre.CheckState = CheckState.Checked Then
                ' Ticking "same as correspondence" unticks the permanent-address option, so only
                ' one source is selected at a time.
                chknsdlnmguardaddraspermnt.CheckState = CheckState.Unchecked
                ctxtnsdlnmguardianaddress1.Text = frmclientmaster.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdlnmguardianaddress2.Text = frmclientmaster.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdlnmguardianaddress3.Text = frmclientmaster.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlnmguardiancity.Text = frmclientmaster.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlnmguardianpin.Text = frmclientmaster.loUsrGenInfo.ctxtGencorrepin.Text
            Else
                ' Unticking clears the guardian address fields rather than restoring earlier
                ' values.
                ctxtnsdlnmguardianaddress1.Text = ""
                ctxtnsdlnmguardianaddress2.Text = ""
                ctxtnsdlnmguardianaddress3.Text = ""
                ctxtnsdlnmguardiancity.Text = ""
                ctxtnsdlnmguardianpin.Text = ""
            End If

        Catch ex As Exception
            ' Errors raised while copying go to ShowError instead of escaping the event.
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdlforcorrsameascorre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknsdlforcorrsameascorre.CheckedChanged
        Try

            If chknsdlforcorrsameascorre.CheckState = CheckState.Checked Then
                ' Unlike the guardian handler, this copy has no precondition and runs on every
                ' change of the box.
                chknsdlforcorrsameasperm.CheckState = CheckState.Unchecked
                ctxtnsdlforeignaddress1.Text = frmclientmaster.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdlforeignaddress2.Text = frmclientmaster.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdlforeignaddress3.Text = frmclientmaster.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlforeigncity.Text = frmclientmaster.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlforeignpin.Text = frmclientmaster.loUsrGenInfo.ctxtGencorrepin.Text
                ' State is copied as both EditValue and Text. Country is copied only as Text from
                ' a plain text box, so its EditValue is not set here.
                lensdlforeignstate.EditValue = frmclientmaster.loUsrGenInfo.leGencorrestate.EditValue
                lensdlforeignstate.Text = frmclientmaster.loUsrGenInfo.leGencorrestate.Text
                lensdlforeigncountry.Text = frmclientmaster.loUsrGenInfo.ctxtGencorrecountry.Text
            Else
                ctxtnsdlforeignaddress1.Text = ""
                ctxtnsdlforeignaddress2.Text = ""
                ctxtnsdlforeignaddress3.Text = ""
                ctxtnsdlforeigncity.Text = ""
                ctxtnsdlforeignpin.Text = ""
                ' Clearing empties both EditValue and Text of the state and country lookups.
                lensdlforeignstate.EditValue = ""
                lensdlforeignstate.Text = ""
                lensdlforeigncountry.EditValue = ""
                lensdlforeigncountry.Text = ""
            End If

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub
End Class
