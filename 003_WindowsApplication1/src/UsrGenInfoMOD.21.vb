' Handles the PAN verify button and filters keystrokes for this customer details control. Option
' Compare Text makes the string comparisons here ignore case. The button handler turns the button
' caption into a customer type code. For individual customers under SERVICE_BDZ with a
' 10-character PAN, it calls CLEAN_PAN. It then reads strResponseStatus, strResponseMessage and
' KYC_NUMBER to decide whether to stop with a CKYC message or set ntxtcdsluserdifineddata5 to 1.
' Every other case goes to frmcdsl.VerifyPAN. One keypress handler serves many fields and checks
' each key against that field's AccessibleDescription.
Option Compare Text
Imports CCMS.CardFileType
Imports TORVEDOR.CLCL
Imports TORVEDOR.clsFunction
Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub Btngenepanverify_Click(sender As Object, e As EventArgs) Handles Btngenepanverify.Click
        Dim strcusttype As String = ""
        Try
            ' With no segment set, nothing runs, not even VerifyPAN.
            If clsGlobal.strsegment = "" Then
                Exit Sub
            End If
            ' sender.Text is late-bound. A caption other than these three leaves strcusttype
            ' empty.
            If sender.Text = "INDIVIDUAL" Then
                strcusttype = "IDV"
                frmcdsl.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
            ElseIf sender.Text = "HUF" Then
                strcusttype = "HUF"

            ElseIf sender.Text = "NRI" Then
                strcusttype = "NRI"
            End If
            If sender.Text = "INDIVIDUAL" Then
                ' The PAN value is read from AccessibleDescription, not from Text. Either of these
                ' two descriptions sends the flow to VerifyPAN.
                If ctxtGenpan.Properties.AccessibleDescription.Trim() <> "PAN Card copy submitted" And ctxtGenpan.Properties.AccessibleDescription.Trim <> "PAN Exempted (Sikkim Residents only)" Then
                    If clsGlobal.strOrg = ProjectConfiguration.SERVICE_BDZ And ctxtGenpan.Properties.AccessibleDescription.Trim.Length = 10 Then
                        ' The name parts are joined with a double-quote character between them.
                        ' For example, A, B and C give A"B"C.
                        Dim NAME = ctxtGenfirstname.Text.Trim + """" + ctxtGenmiddlename.Text.Trim + """" + ctxtGenlastname.Text.Trim
                        Dim PAN As String = CLEAN_PAN(ctxtGenpan.Properties.AccessibleDescription.Trim, NAME, ctxtGenfathername.Text.Trim, ddpgendob.Text.Trim.ToString, intCDSLAuthCode, False, strcusttype)
                        If strResponseStatus = RC_SUCCESS And strResponseMessage = "VALIDATION_SUCCESS" Then
                            ' A blank KYC_NUMBER falls to the Else branch, which flags the record
                            ' as having no CKYC entry.
                            If KYC_NUMBER.Trim <> "" Then
                                Dim parts() As String
                                ' Quotes are removed and the list is split on commas. For example,
                                ' "X","Y" gives X and Y. The cleaned PAN must equal one entry
                                ' exactly.
                                parts = KYC_NUMBER.Replace("""", "").Split(",")
                                Dim isPanAvailable As Boolean = parts.Contains(PAN)
                                If isPanAvailable Then
                                    Dim other As DialogResult
                                    ' The flag is not set on this path. Focus returns to the PAN
                                    ' field.
                                    other = DevExpress.XtraEditors.XtraMessageBox.Show("CKYC Exist for this PAN, You can Download CKYC ", MsgBoxTitle)
                                    ctxtGenpan.Focus()
                                    Exit Sub
                                Else
                                    frmcdsl.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1

                                End If

                            Else

                                frmcdsl.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1

                            End If

                        Else
                            ' A response other than success or VALIDATION_SUCCESS still sets the
                            ' flag to 1.
                            frmcdsl.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                        End If

                    Else
                        frmcdsl.VerifyPAN(strcusttype)
                    End If
                Else
                    frmcdsl.VerifyPAN(strcusttype)
                End If
            Else
                frmcdsl.VerifyPAN(strcusttype)
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so the click ends silently.
            LogException(ex, Nothing)


        End Try

    End Sub
    Private Sub ctxtGenfirstname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtGenfirstname.KeyPress, ctxtGenfathername.KeyPress, ctxtGenmiddlename.KeyPress, ctxtGenlastname.KeyPress, ctxtGenpan.KeyPress, ntxtgenisdno.KeyPress, ctxtGenmobileno.KeyPress, ctxtGenofficeno.KeyPress, ctxtGenresidence.KeyPress, ctxtGenfax.KeyPress, ctxtGencorreline1.KeyPress, ctxtGencorreline2.KeyPress, ctxtGencorreline3.KeyPress, ctxtGencorrecountry.KeyPress, ctxtGencorrepin.KeyPress, ctxtGenmothermaidenname.KeyPress, ctxtcdslfirmnameforld.KeyPress, ctxtcdslldcode.KeyPress, ctxtGenisdstdno.KeyPress, ctxtGenpermline1.KeyPress, ctxtGenpermline2.KeyPress, ctxtGencorrecity.KeyPress, ctxtGenpermline3.KeyPress, ctxtGenpermcity.KeyPress, ctxtGenpermcountry.KeyPress, ctxtGenpermpin.KeyPress
        Try
            Dim rule As New clsValidate.CustomValidationRule
            ' The field's AccessibleDescription is passed as the validation rule text. The & ""
            ' concatenation still passes a string when the description is Nothing.
            Dim Desired As Boolean = rule.Validate(sender, e.KeyChar, sender.accessibledescription.ToString & "", "", False)
            If (Not Desired) Then
                ' A rejected key has its character replaced.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
End Class
