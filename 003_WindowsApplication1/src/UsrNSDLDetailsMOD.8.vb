' Event handlers for a user control that validate NSDL mobile numbers and a guardian date of
' birth, and copy address text from the general-info control held by gfrmcdslholdermove. The
' validation handlers do nothing while gfrmcdslholdermove.txtapplication is empty. Otherwise, when
' input fails, they set e.Cancel, which keeps the user in the field. A mobile number that passes
' is stored raw in Properties.Tag and shown masked, so later readers must use the tag rather than
' the text. Each paired checkbox unchecks its partner, and unchecking a box clears its target
' fields. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Nine mobile editors share this handler. Because sender is typed Object, EditValue, Text and
    ''' Properties are resolved at run time on whichever editor raised the event.
    ''' </summary>
    Private Sub ctxtnsdlmobile_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlmobile.Validating, ctxtnsdlshmobile.Validating, ctxtnsdlthmobile.Validating, ctxtnsdl1stnomnmobileno.Validating, ctxtnsdl2ndnomnmobileno.Validating, ctxtnsdl3rdnomnmobileno.Validating, ctxtnsdl1stguarmobileno.Validating, ctxtnsdl2ndguarmobileno.Validating, ctxtnsdl3rdguarmobileno.Validating

        If gfrmcdslholdermove.txtapplication = "" Then
            Exit Sub
        End If

        ' Clearing the field also clears the stored raw number, so an old value is not read back
        ' from the tag.
        If sender.EditValue = "" Then
            sender.Properties.Tag = ""
            Exit Sub
        End If

        ' The first of the three ISD lookups that reads 91, checked in this order, sets the rule:
        ' at least 10 characters with no upper limit, so 9 digits fails. Only when none reads 91
        ' does the 10 to 13 range apply, so 14 digits fails. The same order is used for all nine
        ' fields, whoever the field belongs to.
        If (lefhnsdlisdcode.Text.Trim = "91") Then
            If sender.Text.Trim.Length < 10 Then
                XtraMessageBox.Show("Enter Valid Mobile No", "No", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
        ElseIf (leshnsdlisdcode.Text.Trim = "91") Then
            If sender.Text.Trim.Length < 10 Then
                Dim lidlgres As DialogResult = XtraMessageBox.Show("Enter Valid Mobile No", "No", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
        ElseIf (lethnsdlisdcode.Text.Trim = "91") Then
            If sender.Text.Trim.Length < 10 Then
                Dim lidlgres As DialogResult = XtraMessageBox.Show("Enter Valid Mobile No", "No", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
        ElseIf sender.Text.Trim.Length < 10 Or sender.Text.Trim.Length > 13 Then
            Dim lidlgres As DialogResult = XtraMessageBox.Show("Enter Valid Mobile No", "No", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            sender.Focus()
            Exit Sub
        End If

        ' Text that already contains * skips both the check and the masking, so Tag keeps whatever
        ' raw value it held before.
        If sender.Text.IndexOf("*") < 0 Then
            Dim lobjMobilechk As New LDcommonFunctions
            If sender.EditValue <> "" Then
                ' LD_MobileCheck runs only when txtcdshbbocde is not CDIL. If the check fails,
                ' focus returns to the field and the tag and text stay unchanged, without setting
                ' e.Cancel.
                If gfrmcdslholdermove.txtcdshbbocde <> "CDIL" Then
                    If Not lobjMobilechk.LD_MobileCheck(sender.Text) Then
                        sender.Focus()
                        lobjMobilechk = Nothing
                        Exit Sub
                    End If
                End If
            End If
            ' Tag must take the raw text before Text is replaced by the MaskText result; in the
            ' reverse order the tag would hold the masked form.
            sender.Properties.Tag = sender.Text
            sender.Text = MaskText("MOBILE", sender.Properties.Tag)
        End If
    End Sub

    Private Sub ddpnsdlnmguardianDOB_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlnmguardianDOB.Validating
        If gfrmcdslholdermove.txtapplication = "" Then
            Exit Sub
        End If

        ' An empty date is accepted. Otherwise ValidDOB on the parent form decides, and a False
        ' result cancels leaving the editor.
        If sender.EditValue Is Nothing OrElse sender.EditValue.ToString = "" Then
            Exit Sub
        End If

        Dim bln As Boolean
        bln = gfrmcdslholdermove.ValidDOB(sender.Text, sender.Name)
        If bln = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub chknsdlnmguardaddrascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlnmguardaddrascorre.CheckedChanged
        ' Without a guardian name the handler returns after the message. The checkbox keeps its
        ' new state and the address fields are left untouched.
        If ctxtnsdlnmguardianname.Text.Trim() = "" Then
            Dim result = XtraMessageBox.Show("Please enter the Guardian Name to enter the Guardian Address Details", "Info")
            Exit Sub
        End If

        Try
            ' Checking copies the correspondence lines, city and pin from the general-info control
            ' and unchecks the permanent-address box. Unchecking clears these five fields.
            If chknsdlnmguardaddrascorre.CheckState = CheckState.Checked Then
                chknsdlnmguardaddraspermnt.CheckState = CheckState.Unchecked
                ctxtnsdlnmguardianaddress1.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdlnmguardianaddress2.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdlnmguardianaddress3.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlnmguardiancity.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlnmguardianpin.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorrepin.Text
            Else
                ctxtnsdlnmguardianaddress1.Text = ""
                ctxtnsdlnmguardianaddress2.Text = ""
                ctxtnsdlnmguardianaddress3.Text = ""
                ctxtnsdlnmguardiancity.Text = ""
                ctxtnsdlnmguardianpin.Text = ""
            End If
        Catch ex As Exception
            ' Errors from reading the general-info control are reported through ShowError instead
            ' of leaving the event handler.
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdlforcorrsameascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlforcorrsameascorre.CheckedChanged
        Try
            If chknsdlforcorrsameascorre.CheckState = CheckState.Checked Then
                ' The partner box is unchecked first. If it was checked, its own handler runs now
                ' and clears the foreign fields, and the copy below then fills them. Copying first
                ' would let that handler wipe the new values.
                chknsdlforcorrsameasperm.CheckState = CheckState.Unchecked
                ctxtnsdlforeignaddress1.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdlforeignaddress2.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdlforeignaddress3.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlforeigncity.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlforeignpin.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorrepin.Text
                ' State is set through both EditValue and Text, while country is set only through
                ' Text; the else branch clears both properties of each.
                lensdlforeignstate.EditValue = gfrmcdslholdermove.loUsrGenInfo.leGencorrestate.EditValue
                lensdlforeignstate.Text = gfrmcdslholdermove.loUsrGenInfo.leGencorrestate.Text
                lensdlforeigncountry.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGencorrecountry.Text
            Else
                ' Unchecking blanks every foreign field, including values the user may have typed
                ' after the copy.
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
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub chknsdlforcorrsameasperm_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlforcorrsameasperm.CheckedChanged
        Try
            If chknsdlforcorrsameasperm.CheckState = CheckState.Checked Then
                ' The partner box is unchecked before copying, for the same reason as in the
                ' correspondence handler.
                chknsdlforcorrsameascorre.CheckState = CheckState.Unchecked
                ctxtnsdlforeignaddress1.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtnsdlforeignaddress2.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtnsdlforeignaddress3.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtnsdlforeigncity.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtnsdlforeignpin.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGenpermpin.Text
                ' In this branch the state still comes from the correspondence state lookup, while
                ' the lines, city, pin and country come from the permanent address.
                lensdlforeignstate.EditValue = gfrmcdslholdermove.loUsrGenInfo.leGencorrestate.EditValue
                lensdlforeignstate.Text = gfrmcdslholdermove.loUsrGenInfo.leGencorrestate.Text
                lensdlforeigncountry.Text = gfrmcdslholdermove.loUsrGenInfo.ctxtGenpermcountry.Text
            Else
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
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub imgnsdlbosign_DoubleClick(sender As Object, e As EventArgs) Handles imgnsdlbosign.DoubleClick
        ' With no image loaded, a double-click does nothing.
        If imgnsdlbosign.Image Is Nothing Then
            Exit Sub
        End If
        ' The image is handed to the SignatureForm default instance with boolsignature set, and
        ' the form is shown modally over this control. The dialog result is stored but not used
        ' afterwards.
        SignatureForm.PictureEdit1.Image = imgnsdlbosign.Image
        SignatureForm.boolsignature = True
        Dim ldlgres As DialogResult
        ldlgres = SignatureForm.ShowDialog(Me)
    End Sub

End Class
