' Validates the PAN typed into the NSDL holder, nominee, guardian and karta PAN editors of this
' user control as focus leaves each one. One handler serves all nine editors and branches on
' sender.Name. It first checks that the trimmed value is ten characters long and passes
' LD_PANCheck, then keeps the unmasked PAN in Properties.AccessibleDescription while Text shows
' the masked form from MaskString. Later steps read the PAN back from AccessibleDescription:
' segment checks against the ALPHA_VALIDATION and ALPHANUMERIC_VALIDATION app settings, a guard
' against reusing the general-info PAN held on frmCDSLMOD.loUsrGenInfo, and a copy into the FATCA
' tax fields on frmCDSLMOD.loUsrFATCADet when g_strverify is "Success". It ends by running the
' FATCA ID-proof validation for twelve lookups with the same CancelEventArgs, and Option Compare
' Text makes every string = and <> in this file ignore case.
Option Compare Text
Imports CCMService.Entity
Imports System.Configuration
Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Members of sender are late-bound, so Name, EditValue, Text, Properties and Focus are
    ''' resolved at run time on whichever editor raised the event. Setting e.Cancel keeps focus in
    ''' that editor. Paths that only call sender.Focus and exit leave e.Cancel at whatever value it
    ''' already had.
    ''' </summary>
    Friend Sub ctxtnsdlpan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlshpan.Validating, ctxtnsdlthpan.Validating, ctxtnsdl1stnompan.Validating, ctxtnsdl2ndnompan.Validating, ctxtnsdl3rdnompan.Validating, ctxtnsdl1stguarPAN.Validating, ctxtnsdl3rdguarPan.Validating, ctxtnsdl2ndguarPan.Validating, ctxtnsdlkartapan.Validating
        ' The validator and both app-setting patterns are built again on every Validating call. If
        ' a key is missing from the config file, AppSettings returns Nothing, and that Nothing is
        ' what later reaches Validate.
        Dim objvalidation As New clsValidate.CustomValidationRule()
        Dim blnValidated As Boolean = False
        Dim sAlphaNumericValidation As String = ConfigurationManager.AppSettings("ALPHANUMERIC_VALIDATION")
        Dim sAlphaValidation As String = ConfigurationManager.AppSettings("ALPHA_VALIDATION")
        Try
            ' An empty lsMode on frmCDSLMOD skips every check, so nothing is validated or masked
            ' until the form has set a mode.
            If frmCDSLMOD.lsMode = "" Then Exit Sub
            ' The name list matches every editor in the Handles clause. An emptied field therefore
            ' always takes this exit without a message.
            If sender.Name = "ctxtnsdlshpan" Or sender.Name = "ctxtnsdlthpan" Or sender.Name = "ctxtnsdlkartapan" Or sender.Name = "ctxtnsdl1stguarPAN" _
            Or sender.Name = "ctxtnsdl3rdguarPan" Or sender.Name = "ctxtnsdl2ndguarPan" Or sender.Name = "ctxtnsdl1stnompan" Or sender.Name = "ctxtnsdl2ndnompan" Or sender.Name = "ctxtnsdl3rdnompan" Then
                ' Clearing AccessibleDescription matters because later reads of that property
                ' would otherwise return the PAN the user has just erased.
                If sender.EditValue = "" Then
                    sender.Properties.AccessibleDescription = ""
                    Exit Sub
                End If
            End If
            ' Length is taken on the trimmed EditValue, so "ABCDE1234F " with a trailing space
            ' passes, while nine or eleven characters show the message and return. This path does
            ' not set e.Cancel.
            If sender.EditValue.Trim.ToString.Length <> 10 Then
                Dim a As DialogResult = XtraMessageBox.Show("Incorrect PAN format", Me.Text)
                sender.Focus()
                Exit Sub
            End If
            Dim ld As New LDcommonFunctions
            ' Text that contains "*" is taken to be already masked. In that case LD_PANCheck and
            ' the store into AccessibleDescription are skipped, and the unmasked value saved on
            ' the earlier pass is the one the steps below check.
            If sender.Text.IndexOf("*") < 0 Then
                ' LD_PANCheck receives the upper-cased text, so "abcde1234f" is checked as
                ' "ABCDE1234F". The value stored next keeps the case the user typed.
                If LDcommonFunctions.LD_PANCheck(sender.Text.ToUpper) = False Then
                    Dim a As DialogResult = XtraMessageBox.Show("Incorrect PAN format", "Warning")
                    sender.Focus()
                    Exit Sub
                End If
                sender.Properties.AccessibleDescription = sender.Text
                ' Order matters: the raw PAN must be saved to AccessibleDescription before Text is
                ' overwritten with the MaskString result. Every later step, including the segment
                ' checks, the primary-PAN comparison and the FATCA copy, reads the PAN from
                ' AccessibleDescription.
                sender.Text = MaskString("0", sender.Properties.AccessibleDescription)
            End If
            If sender.Name = "ctxtcdslshfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        e.Cancel = True
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdslshfirstname.Focus()
                    End If
                End If
            ElseIf sender.Name = "ctxtcdslthfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        e.Cancel = True
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdslthfirstname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtnsdlshpan" Then
                ' A first-holder PAN typed while the first-holder name is empty shows a prompt and
                ' moves focus to the name editor. Validation is not cancelled, and the Exit Sub
                ' skips every remaining check for this pass.
                If ctxtnsdlshname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        ctxtnsdlshname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtnsdlthpan" Then
                ' The second-holder PAN follows the same rule, keyed to ctxtnsdlthname.
                If ctxtnsdlthname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        ctxtnsdlthname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtcdslnmguardianfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtcdsl2ndnmguarfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtcdsl3rdnmguarfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Focus()
                        Exit Sub
                    End If
                End If

            ElseIf sender.Name = "ctxtcdslnomineefirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdslnomineefirstname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtcdsl2ndnomfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "ctxtcdsl3rdnomfirstname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    Else
                        XtraMessageBox.Show("Please enter something to continue ", "Warning")
                        frmCDSLMOD.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Focus()
                        Exit Sub
                    End If
                End If

            ElseIf sender.Name = "ctxtcdslguardianname" Then
                If frmCDSLMOD.loUsrCDSLDetails.ctxtcdslguardianname.Text.ToString.Trim = "" Then
                    Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                    frmCDSLMOD.loUsrCDSLDetails.ctxtcdslguardianname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl1stnompan" Then
                ' Each nominee PAN needs its matching name: the first nominee uses
                ' ctxtnsdlnomineename, and the second and third use ctxtnsdl2ndnomname and
                ' ctxtnsdl3rdnomname. Guardian and karta PANs have no branch in this chain and go
                ' straight on to the segment checks.
                If ctxtnsdlnomineename.Text.ToString.Trim = "" Then
                    Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                    ctxtnsdlnomineename.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl2ndnompan" Then
                If ctxtnsdl2ndnomname.Text.ToString.Trim = "" Then
                    Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                    ctxtnsdl2ndnomname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl3rdnompan" Then
                If ctxtnsdl3rdnomname.Text.ToString.Trim = "" Then
                    Dim a As DialogResult = XtraMessageBox.Show("Please enter something to continue ", "Warning")
                    ctxtnsdl3rdnomname.Focus()
                    Exit Sub
                End If

            End If
            If Convert.ToString(sender.Name) = "ctxtcdslnmguardianfirstname" And garrUserInfo(16) <> "ZZ0001" AndAlso Not (Len(sender.Text.ToUpper) = 10) Then
                Dim a As DialogResult = XtraMessageBox.Show("For Modifiy the PAN, you have to add the account from Margin Funding - Private Ltd Master - Add Account ", "Warning")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            Dim pan1 As String
            ' The segment checks run whenever the editor shows any text. They test the stored
            ' unmasked value rather than the masked Text on screen.
            If sender.Text.ToString <> "" Then
                ' The positions follow the PAN layout. For "ABCDE1234F", "ABCDE" is checked
                ' against ALPHA_VALIDATION, "1234" against ALPHANUMERIC_VALIDATION, and "F"
                ' against ALPHA_VALIDATION. An unmasked value shorter than ten characters makes
                ' Substring throw into the Catch below.
                blnValidated = objvalidation.Validate(sender, Convert.ToString(sender.Properties.AccessibleDescription).Substring(0, 5), sAlphaValidation, "Invalid PAN", False)
                ' The three checks run in order and stop at the first failure, each one cancelling
                ' validation and keeping focus in the editor. A value whose first five characters
                ' fail is never tested on its digits or its last character.
                If Not (blnValidated) Then
                    XtraMessageBox.Show("4th Letter PAN Should Be Capital Alphabet", "Alpha Numeric Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                Else
                    blnValidated = objvalidation.Validate(sender, Convert.ToString(sender.Properties.AccessibleDescription).Substring(5, 4), sAlphaNumericValidation, "Invalid PAN", False)
                    If Not (blnValidated) Then
                        XtraMessageBox.Show("The formate should be like this,5 Alphabets followed by 4 Numeric followed by 1 Alphabet", "Alpha Numeric Error")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    Else
                        blnValidated = objvalidation.Validate(sender, Convert.ToString(sender.Properties.AccessibleDescription).Substring(9, 1), sAlphaValidation, "Invalid PAN", False)
                        If Not (blnValidated) Then
                            XtraMessageBox.Show("Last Letter PAN Should Be Capital Alphabet", "Alpha Numeric Error")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' pan1 is the fourth character of the general-info PAN's unmasked value; for
            ' "ABCPE1234F" it is "P". If that AccessibleDescription holds fewer than four
            ' characters, Substring throws and the Catch ends the handler before the primary-PAN
            ' and FATCA steps.
            pan1 = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
            Dim strPanControl As String

            If sender.Name = "ctxtcdslshfirstname" Then
                If pan1 <> "P" And pan1 <> "p" Then
                    If frmCDSLMOD.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "INACTIVE WITH DELINKED FOLIOS" And frmCDSLMOD.loUsrCDSLDetails.lecdslcuststatus.Text <> "DELINKED" And frmCDSLMOD.loUsrCDSLDetails.lecdslcuststatus.Text <> "SO DELINKED" And frmCDSLMOD.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "SO DELINKED" And frmCDSLMOD.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "DEMISE" Then
                        If sender.Text = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim str As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Please do not modify the Primary PAN in NSDL Part.", "Warning")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf sender.Name = "ctxtcdslthfirstname" Then
                If pan1 <> "P" And pan1 <> "p" Then
                    If frmCDSLMOD.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "INACTIVE WITH DELINKED FOLIOS" And frmCDSLMOD.loUsrCDSLDetails.lecdslcuststatus.Text <> "DELINKED" And frmCDSLMOD.loUsrCDSLDetails.lecdslcuststatus.Text <> "SO DELINKED" And frmCDSLMOD.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "SO DELINKED" And frmCDSLMOD.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "DEMISE" Then
                        If sender.Text = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim str As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Please do not modify the Primary PAN in NSDL Part.", "Warning")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf sender.Name = "ctxtnsdlshpan" Then
                ' The first-holder PAN is rejected when the category is not "Tracking", pan1 is
                ' not "P" and the unmasked PAN equals the general-info PAN. Example: with general
                ' PAN "ABCDE1234F" (pan1 "D"), a first-holder PAN of "ABCDE1234F" under any other
                ' category cancels with the warning. With general PAN "ABCPE1234F", the same PAN
                ' in the holder field is let through.
                If garrUserInfo(16) = "ZZ0002" Then
                    If lensdlcategory.Text <> "Tracking" And pan1 <> "p" And pan1 <> "P" Then
                        If sender.Properties.AccessibleDescription = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim str As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Please do not modify the Primary PAN in NSDL Part.", "Warning")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    ' Because of Option Compare Text, pan1 <> "p" also excludes "P", so this
                    ' branch applies the same test as the "ZZ0002" branch above.
                    If lensdlcategory.Text <> "Tracking" And pan1 <> "p" Then
                        If sender.Properties.AccessibleDescription = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim str As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Please do not modify the Primary PAN in NSDL Part.", "Warning")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf sender.Name = "ctxtnsdlthpan" Then
                ' The second-holder PAN is compared with the same general-info PAN under the same
                ' conditions. The case-insensitive comparison again makes both branches give the
                ' same result.
                If garrUserInfo(16) = "ZZ0002" Then
                    If lensdlcategory.Text <> "Tracking" And pan1 <> "p" And pan1 <> "P" Then
                        If sender.Properties.AccessibleDescription = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim str As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Please do not modify the Primary PAN in NSDL Part.", "Warning")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    If lensdlcategory.Text <> "Tracking" And pan1 <> "p" Then
                        If sender.Properties.AccessibleDescription = frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim str As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Please do not modify the Primary PAN in NSDL Part.", "Warning")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf sender.Name = "ctxtGenpan" Then
                If frmCDSLMOD.lnAccounttype = 1 Or frmCDSLMOD.lnAccounttype = 2 Or frmCDSLMOD.lnAccounttype = 3 Or frmCDSLMOD.lnAccounttype = 4 Or frmCDSLMOD.lnAccounttype = 5 Or frmCDSLMOD.lnAccounttype = 6 Then
                    If frmCDSLMOD.lsOperation <> "OPERATION_VALUE" And (frmCDSLMOD.lsMode = "MODE_1" Or frmCDSLMOD.lsMode = "MODE_2") Then
                        If Not frmCDSLMOD.Checkpaninld("PAN_CHECK") Then
                            e.Cancel = True
                            frmCDSLMOD.tbcontrol.SelectedTabPage = frmCDSLMOD.tbpagegeneralinfo
                            frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Focus()
                        Else
                            If garrUserInfo(16) = "ZZ0003" And frmCDSLMOD.lsMode = "MODE_1" Then
                                If Not frmCDSLMOD.CheckPANVerified() Then
                                    frmCDSLMOD.tbcontrol.SelectedTabPage = frmCDSLMOD.tbpagegeneralinfo
                                    frmCDSLMOD.loUsrGenInfo.ctxtGenpan.Focus()
                                    Exit Sub
                                End If
                            End If
                            frmCDSLMOD.loUsrGenInfo.Btngenepanverify.Focus()
                        End If
                        If garrUserInfo(16) = "ZZ0004" Then frmCDSLMOD.RefreshPANDetails()
                    End If
                End If
            End If

            'Start Of CODE FOR VERIFY PAN COMPLETE FIELD IN CDSL PART
            strPanControl = ""
            If sender.Name = "ctxtcdslshfirstname" Then
                strPanControl = "ctxtcdslshfirstname"
                frmCDSLMOD.VerifyPAN(strPanControl)
                If g_strverify = "Success" And sender.EditValue.Trim <> "" Then
                    frmCDSLMOD.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Text
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "109"
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "In"
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "244"
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof1.Text = "0"
                End If
            ElseIf sender.Name = "ctxtcdslthfirstname" Then
                strPanControl = "ctxtcdslthfirstname"
                frmCDSLMOD.VerifyPAN(strPanControl)
                If sender.Name = "ctxtcdslthfirstname" Then
                    If g_strverify = "Success" And sender.EditValue.Trim <> "" Then
                        frmCDSLMOD.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Text
                        frmCDSLMOD.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "109"
                        frmCDSLMOD.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "In"
                        frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "244"
                        frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof1.Text = "0"
                    End If
                End If
            End If

            ' g_strverify is read here but is not set anywhere on this NSDL path of the handler.
            ' The FATCA fields are filled only when another step has left it at "Success" and the
            ' editor is not empty.
            If sender.Name = "ctxtnsdlshpan" Then
                If g_strverify = "Success" And sender.EditValue.Trim <> "" Then
                    ' The copy takes the unmasked PAN from AccessibleDescription, not the masked
                    ' Text. The first holder's first FATCA tax-residence and ID-proof lookups get
                    ' EditValue "109" and "244", and their Text is then set to "In" and "0".
                    frmCDSLMOD.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Properties.AccessibleDescription
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "109"
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "In"
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "244"
                    frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof1.Text = "0"
                End If
            ElseIf sender.Name = "ctxtnsdlthpan" Then
                If g_strverify = "Success" And sender.EditValue.Trim <> "" Then
                    ' The second holder's FATCA fields receive the same values, with the tax-payer
                    ' ID taken from this editor's unmasked PAN.
                    frmCDSLMOD.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Properties.AccessibleDescription
                    frmCDSLMOD.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "109"
                    frmCDSLMOD.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "In"
                    frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "244"
                    frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof1.Text = "0"
                End If
            End If
            ' The same CancelEventArgs is passed to the FATCA ID-proof handler for twelve lookups:
            ' four general, then four first-holder, then four second-holder. CancelEventArgs is a
            ' reference type, so any Cancel value that handler sets stays on e and decides whether
            ' focus may leave this PAN editor. Because these calls run after the copy above, they
            ' see the ID-proof values just written.
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaIDProof1, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaIDProof2, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaIDProof3, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaIDProof4, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof1, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof2, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof3, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaSHIDProof4, e)

            ' The second-holder lookups are validated last. A Cancel left on e by any earlier call
            ' is still present when these run.
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof1, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof2, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof3, e)
            Call frmCDSLMOD.loUsrFATCADet.leFatcaIDProof_Validating(frmCDSLMOD.loUsrFATCADet.leFatcaTHIDProof4, e)
        Catch ex As Exception
            ' Every exception goes to nerror with Nothing as its second argument. This includes
            ' Substring on a short stored PAN and a late-bound call on a Nothing value. e.Cancel
            ' keeps whatever value it had, so focus can leave the editor unless an earlier step
            ' already cancelled.
            nerror(ex, Nothing)
        End Try
    End Sub
End Class
