' Checks keystrokes on the general-info text boxes and handles the PAN verification button for the
' CDSL entry form. Every key press runs through a validation rule, and rejected characters are
' dropped. The button maps its caption to a status id. For the "Others" investor category with a
' 10-character PAN, it checks the PAN details locally before setting user-defined field 5 on the
' CDSL details control. Every other case goes to CdslEntryForm.VerifyPAN. Option Compare Text
' makes all the string comparisons below case-insensitive.
Option Compare Text

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all the listed text boxes. It builds a rule object per keystroke and
    ''' passes the control's Tag as the start of the required-field message, so a control without a
    ''' Tag throws and ends up in ProcessError.
    ''' </summary>
    Private Sub ctxtGenpan_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtGencorreline2.KeyPress, ctxtGencorreline1.KeyPress, ctxtGencorrecountry.KeyPress, ctxtGenpermline1.KeyPress, ctxtGenmiddlename.KeyPress, ctxtGenisdstdno.KeyPress, ctxtGenlastname.KeyPress, ctxtGenpan.KeyPress, ctxtGenmothermaidenname.KeyPress, ctxtGenfathername.KeyPress, _
ctxtGenpermline2.KeyPress, ctxtGenpermcity.KeyPress, ctxtGenpermline3.KeyPress, ctxtGenpermcountry.KeyPress, ctxtGenmobileno.KeyPress, ctxtGenresidence.KeyPress, ctxtGencorrecity.KeyPress, ctxtGencorreline3.KeyPress, ctxtGenpermpin.KeyPress, ctxtGencorrepin.KeyPress, _
ctxtGenofficeno.KeyPress, ctxtGenfax.KeyPress, ctxtcdslfirmnameforld.KeyPress, ntxtgenisdno.KeyPress, ctxtcdslldcode.KeyPress, ctxtGenfirstname.KeyPress
        Try
            Dim obj As New clsValidate.CustomValidationRule
            Dim IsValid As Boolean = obj.Validate(CType(sender, Control), CType(e.KeyChar, Object), sender.Tag.ToString & "is required.", "KeyPress", False)
            ' Setting KeyChar to Nothing turns it into character 0, which cancels the typed key.
            If Not IsValid Then e.KeyChar = Nothing
        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub

    Private Sub Btngenepanverify_Click(sender As Object, e As EventArgs) Handles Btngenepanverify.Click

        Dim Stid As String = String.Empty
        Try
            ' With no client type chosen, the click does nothing.
            If CdslEntryForm.ClientType = "" Then
                Exit Sub
            End If
            If sender.Text = "Verified" Then
                Stid = "VS902"
                ' The "Others" case with a 10-character PAN is skipped here, because below it sets
                ' field 5 only after its checks pass.
                If Not (InvestorCategory = "Others" And ctxtGenpan.Properties.AccessibleDescription.Trim().Length = 10) Then
                    CdslEntryForm.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                End If
            ElseIf sender.Text = "Not Verified" Then
                Stid = "VS002"
            ElseIf sender.Text = "Not Available" Then
                Stid = "VS902_1"
            End If

            If sender.Text = "Verified" Then
                If ctxtGenpan.Properties.AccessibleDescription.Trim() <> "INVALID" And ctxtGenpan.Properties.AccessibleDescription.Trim() <> "NOPAN" Then
                    If InvestorCategory = "Others" And ctxtGenpan.Properties.AccessibleDescription.Trim().Length = 10 Then
                        ' The PAN is read from AccessibleDescription rather than Text, and the
                        ' name parts are joined with single spaces.
                        Dim PType As String = VerifyPANDet(ctxtGenpan.Properties.AccessibleDescription.Trim(), ctxtGenfirstname.Text.Trim() & " " & ctxtGenmiddlename.Text.Trim() & " " & ctxtGenlastname.Text.Trim(), ctxtGenfathername.Text.Trim(), ddpgendob.Text.Trim().ToString(), CdslEntryForm, False, Stid)
                        ' Only these service credentials enforce the PType check; any others set
                        ' field 5 straight away.
                        If ServiceUsername = "DEMOGWUSER" And ServicePwd = System.Configuration.ConfigurationManager.AppSettings("PanServicePassword") Then
                            If monthlyincome.Trim() <> "" Then
                                ' The text is stripped of spaces and split on commas, so "A, B"
                                ' becomes {"A","B"}. A PType of "A" is rejected, while "C" sets
                                ' field 5 to 1.
                                Dim data As String() = monthlyincome.Replace(" ", "").Split(","c)
                                Dim isAvailable As Boolean = data.Contains(PType)
                                If PType = "" Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("PAN Details is wrong, Please validate the PAN..", "INFO")
                                    Dim rval As Boolean = ctxtGenpan.Focus()
                                    Exit Sub
                                ElseIf isAvailable Or PType = "" Then
                                    Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("PAN Details is wrong, Please validate the PAN..", "INFO")
                                    Dim rval As Boolean = ctxtGenpan.Focus()
                                    Exit Sub
                                Else
                                    CdslEntryForm.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                                End If
                            Else
                                ' An empty monthlyincome rejects the PAN.
                                Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("PAN Details is wrong, Please validate the PAN..", "INFO")
                                Dim rval As Boolean = ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        Else
                            CdslEntryForm.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                        End If

                    Else
                        ' Not Verified, Not Available, INVALID and NOPAN all go to the form's own
                        ' verification with the status id chosen above.
                        CdslEntryForm.VerifyPAN(Stid)
                    End If
                Else
                    CdslEntryForm.VerifyPAN(Stid)
                End If
            Else
                CdslEntryForm.VerifyPAN(Stid)
            End If
        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub

End Class
