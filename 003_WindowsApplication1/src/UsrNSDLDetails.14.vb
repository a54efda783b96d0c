' Checks the PAN boxes of the NSDL details panel as they are validated and passes an accepted PAN
' on to related fields of the client master form. A blank box is let through after its stored raw
' value is cleared. Any other value must be ten characters and pass the PAN check; it is then kept
' raw in Properties.AccessibleDescription while EditValue shows a masked copy. Later steps read
' that raw value: holder-name checks, segment checks, a clash test against the general-info PAN,
' FATCA tax-ID filling, FATCA ID-proof checks and DP-only PAN-name comparison. Option Compare Text
' makes every string = and <> in this file case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports LDapService

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared by nine NSDL PAN boxes through Handles, so every branch keys on sender.Name. Because
    ''' sender is typed Object, Name, Text, EditValue, Properties, Focus and Select are resolved by
    ''' late binding at run time. Only paths that set e.Cancel keep focus in the box. Many paths
    ''' only show a message, call Focus and Exit Sub without cancelling. Any exception is passed to
    ''' LogException and is not rethrown.
    ''' </summary>
    Friend Sub ValidateSHPAN(sender As Object, e As CancelEventArgs) Handles ctxtnsdlshpan.Validating, ctxtnsdlthpan.Validating, ctxtnsdl1stnompan.Validating, ctxtnsdl2ndnompan.Validating, ctxtnsdl3rdnompan.Validating, ctxtnsdl1stguarPAN.Validating, ctxtnsdl3rdguarPan.Validating, ctxtnsdl2ndguarPan.Validating, ctxtnsdlkartapan.Validating
        ' One rule object serves all three segment checks further down.
        Dim loclsValidate As New clsValidate.CustomValidationRule
        ' Holds only the result of the latest Validate call. Each call overwrites it before it is
        ' tested.
        Dim lblnvalidate As Boolean = False
        ' Full PAN layout of five letters, four digits and one letter. It is handed to Validate
        ' only in the digit-segment check.
        Dim lsPancheck As String = "[A-Z]{5}[0-9]{4}[A-Z]{1}"
        ' Text handed to Validate for the two letter-segment checks. The message boxes below
        ' repeat it as a literal rather than reading this variable.
        Dim lsPanErrorMsg As String = "PAN Format is AAAAANNNNA. Please Re-Check PAN!!!"

        Try

            ' When frmClientMaster has no mode set, nothing is checked and the box keeps whatever
            ' it holds.
            If frmClientMaster.strMode = "" Then
                Exit Sub
            End If

            ' These nine names are exactly the boxes listed in Handles, so any handled box left
            ' blank leaves at this point. Because of Option Compare Text, "ctxtnsdl1stguarPAN"
            ' matches whatever the case of the control's name.
            If sender.Name = "ctxtnsdlshpan" Or sender.Name = "ctxtnsdlthpan" _
            Or sender.Name = "ctxtnsdlkartapan" Or sender.Name = "ctxtnsdl1stguarPAN" _
            Or sender.Name = "ctxtnsdl2ndguarPan" Or sender.Name = "ctxtnsdl3rdguarPan" _
            Or sender.Name = "ctxtnsdl1stnompan" Or sender.Name = "ctxtnsdl2ndnompan" _
            Or sender.Name = "ctxtnsdl3rdnompan" Then

                ' Clearing the raw value means later readers of AccessibleDescription see nothing
                ' rather than a PAN from an earlier entry. A blank PAN is accepted with e.Cancel
                ' left false.
                If sender.Text.Trim = "" Then
                    sender.Properties.AccessibleDescription = ""
                    Exit Sub
                End If

            End If

            ' Length is measured after trimming. " ABCDE1234F " gives 10 and passes, while
            ' "ABCDE1234" gives 9 and shows the not-valid message with the control's Text as
            ' caption. This path calls Focus but does not set e.Cancel.
            If sender.Text.Trim.ToString.Length <> 10 Then
                Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strPANNotvalidMSg, Text)
                sender.Focus()
                Exit Sub
            End If
            Dim objfin As New LDcommonFunctions

            ' A box that already shows the masked form contains the mask character. In that case
            ' the PAN check and re-masking are skipped, and the raw value stored on an earlier
            ' pass stays in AccessibleDescription.
            If sender.EditValue.IndexOf(UltraConst_MaskChar) < 0 Then
                ' Only the check sees an upper-cased copy. "abcde1234f" is tested as "ABCDE1234F".
                If Not LDcommonFunctions.LD_PANCheck(sender.EditValue.ToUpper) Then
                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strPANNotvalidMSg, FrmClientMaster_New.strPANErrHead)
                    sender.Focus()
                    Exit Sub
                End If
                ' The raw PAN is saved exactly as typed, before EditValue is replaced. Swapping
                ' these two lines would store the masked text as the raw value.
                sender.Properties.AccessibleDescription = sender.EditValue
                ' From here on the box shows the masked form. Every later step that needs the real
                ' PAN reads AccessibleDescription instead.
                sender.EditValue = MaskData("PAN", sender.Properties.AccessibleDescription)
            End If

            ' Each branch of this chain ties a PAN box to its holder, guardian or nominee name
            ' box. A non-blank PAN with an empty name shows a message and moves focus to the name
            ' box. Only some branches also set e.Cancel. Every branch that finds the name empty
            ' leaves the handler, which also skips the segment checks and FATCA filling.
            If sender.Name = "ctxtcdslshpannumber" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim = "" Then
                    ' A blank PAN needs no name, so the name check is skipped.
                    If sender.Text.Trim = "" Then Exit Sub

                    XtraMessageBox.Show(FrmClientMaster_New.strSHHolderNameandpanCombo, Text)
                    e.Cancel = True
                    frmClientMaster.loUsrCDSLDetails.ctxtcdslshfirstname.Focus()
                End If

            ElseIf sender.Name = "ctxtutipoapan" Then
                If frmClientMaster.loUsrSpecDetails.ctxtutipoaname.Text.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strTHHolderNameandpanCombo, Text)
                    e.Cancel = True
                    frmClientMaster.loUsrSpecDetails.ctxtutipoaname.Focus()
                End If

            ElseIf sender.Name = "ctxtldnonindividualclientpan" Then
                ' This test reads the name box's Name property, not its Text.
                If frmClientMaster.loUsrLDDetails.ctxtldnonindividualclientname.Name.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strNonIndilDHolderNameandpanCombo, Text)
                    e.Cancel = True
                    frmClientMaster.loUsrLDDetails.ctxtldnonindividualclientname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdslthpannumber" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strTHHolderNameandpanCombo, Text)
                    e.Cancel = True
                    frmClientMaster.loUsrCDSLDetails.ctxtcdslthfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdlshpan" Then
                ' An empty NSDL first-holder name moves focus to that name box without cancelling.
                ' The handler then ends before the segment checks, the clash test and the FATCA
                ' fill.
                If ctxtnsdlshname.Text.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    XtraMessageBox.Show(FrmClientMaster_New.strSHHolderNameandPANCombo, Text)
                    ctxtnsdlshname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdlthpan" Then
                ' Mirrors the first-holder rule for the second holder's name box.
                If ctxtnsdlthname.Text.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strTHHolderNameandPanCombo, Text)
                    ctxtnsdlthname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdslnmguardianpan" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strSHGuardianNameandPANCombo, Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdsl2ndnmguarpan" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    XtraMessageBox.Show(FrmClientMaster_New.strTHGuardianNameandPanCombo, Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdsl3rdnmguarpan" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.str2ndTHGuardianNameandPanCombo, Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdslnomineepan" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    XtraMessageBox.Show(FrmClientMaster_New.NomineeFirstNameandPanCombo, Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdslnomineefirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdsl2ndnompan" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.NomineeInd2FirstNameandPanCombo, Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdsl3rdnompan" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.NomineeInd3FirstNameandPanCombo, Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtldnomineepan" Then
                If frmClientMaster.loUsrLDDetails.ctxtldnomineename.Text.ToString.Trim = "" Then
                    ' Unlike its neighbours, this branch has no blank-PAN check before the
                    ' message.
                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.NomineeNOnindilNameandpanCombo, Text)
                    frmClientMaster.loUsrLDDetails.ctxtldnomineename.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtldguardianpan" Then
                If frmClientMaster.loUsrLDDetails.ctxtldguardianname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strTHGuardianNameandPanCombo, Text)
                    frmClientMaster.loUsrLDDetails.ctxtldguardianname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtldshpan" Then
                If frmClientMaster.loUsrLDDetails.ctxtldshname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strTHHolderNameandPanCombo, Text)
                    frmClientMaster.loUsrLDDetails.ctxtldshname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtldthpan" Then
                If frmClientMaster.loUsrLDDetails.ctxtldthname.Text.ToString.Trim = "" Then
                    If sender.Text.Trim = "" Then Exit Sub

                    Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strTHHolderNameandPanCombo, Text)
                    frmClientMaster.loUsrLDDetails.ctxtldthname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdslguardianpannumber" Then
                If frmClientMaster.loUsrCDSLDetails.ctxtcdslguardianname.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Please enter Guardian Name ", Text)
                    frmClientMaster.loUsrCDSLDetails.ctxtcdslguardianname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdl1stnompan" Then
                ' Blank handled boxes already left at the start, so this branch checks only that
                ' the first nominee name exists.
                If ctxtnsdlnomineename.Text.ToString.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter Nominee Name ", Text)
                    ctxtnsdlnomineename.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdl2ndnompan" Then
                ' Same rule for the second nominee's name box.
                If ctxtnsdl2ndnomname.Text.ToString.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter 2nd Nominee Name ", Text)
                    ctxtnsdl2ndnomname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdl3rdnompan" Then
                ' Same rule for the third nominee's name box.
                If ctxtnsdl3rdnomname.Text.ToString.Trim = "" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter 3rd Nominee Name ", Text)
                    ctxtnsdl3rdnomname.Focus()
                    Exit Sub
                End If
            End If

            ' AndAlso means Len is evaluated only when the name and parameter test inside the
            ' parentheses is true. The plain And inside the parentheses evaluates both of its
            ' sides.
            If (Convert.ToString(sender.Name) = "ctxtcdslnmguardianpan" And gParameters(16) <> ChangeClientDetails) AndAlso Len(sender.EditValue.ToUpper) <> 10 Then
                Dim dr As DialogResult = XtraMessageBox.Show(FrmClientMaster_New.strPanVerifyChange, FrmClientMaster_New.strPanVerifyChangeHeading)
                e.Cancel = True
                sender.Select()
                Exit Sub
            End If

            ' The three segment checks follow the AAAAANNNNA layout: positions 0–4 are letters,
            ' 5–8 are digits and position 9 is a letter. Substring(9, 1) needs at least ten
            ' characters in AccessibleDescription.
            If sender.EditValue.ToString <> "" Then
                ' For a raw value of "ABCDE1234F", this call receives "ABCDE". A failure cancels
                ' leaving the box.
                lblnvalidate = loclsValidate.Validate(CType(sender, Control), sender.Properties.AccessibleDescription.ToString.Substring(0, 5), lsPanErrorMsg, UltraConst_PanFieldName, False)

                If lblnvalidate = False Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Please enter Correct PAN ", "Invalid PAN")
                    e.Cancel = True
                    sender.Select()
                    Exit Sub
                End If

                ' Here the call receives the four characters at positions 5 to 8, "1234" in the
                ' example, together with the full-PAN pattern.
                lblnvalidate = loclsValidate.Validate(CType(sender, Control), sender.Properties.AccessibleDescription.ToString.Substring(5, 4), lsPancheck, UltraConst_PanFieldName, False)
                If lblnvalidate = False Then
                    XtraMessageBox.Show("PAN Format is AAAAANNNNA. Please Re-Check PAN!!! ", "Invalid PAN")
                    e.Cancel = True
                    sender.Select()
                    Exit Sub
                End If

                ' Here the call receives the single last character, "F" in the example.
                lblnvalidate = loclsValidate.Validate(CType(sender, Control), sender.Properties.AccessibleDescription.ToString.Substring(9, 1), lsPanErrorMsg, UltraConst_PanFieldName, False)
                If lblnvalidate = False Then
                    Dim dr As DialogResult = XtraMessageBox.Show("PAN Format is AAAAANNNNA. Please Re-Check PAN!!! ", "Invalid PAN")
                    e.Cancel = True
                    sender.Select()
                    Exit Sub
                End If

            End If


            ' Fourth character of the general-info raw PAN, compared below with the entity and
            ' individual constants. If that raw PAN is Nothing or shorter than four characters,
            ' s stays empty and the later steps still run.
            Dim s As String = ""
            ' Example: a general-info raw PAN of "ABCPE1234F" gives s = "P". The comparisons
            ' against the constants below ignore case.
            If Convert.ToString(frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription).Length >= 4 Then s = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
            ' For the CDSL first holder, the clash test runs only when s matches neither PAN
            ' constant and the CDSL status and sub-status are outside all five listed values. It
            ' then compares sender.EditValue with the raw general-info PAN.
            If sender.Name = "ctxtcdslshpannumber" Then
                ' When mvarAPPID is 3, the client category shown in the LD panel must also be
                ' outside the three listed categories before the clash test runs.
                If mvarAPPID = 3 Then
                    If s <> UltraConst_ConstPanValidationforEntity And s <> UltraConst_ConstPanValidationforIndividual Then
                        If frmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim <> UltraConst_ConstCategoryFinancialInstitutions And frmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim <> UltraConst_ConstCategoryUNSPECIFIED And frmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim <> UltraConst_ConstCategoryCorrespondent Then
                            If frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusforRelationshipManager And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusSuspended And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusDormant And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientInactive And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientDormant Then
                                If sender.EditValue = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                    Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                                    e.Cancel = True
                                    sender.Select()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    ' For other application IDs, the same chain runs without the LD
                    ' client-category condition.
                    If s <> UltraConst_ConstPanValidationforEntity And s <> UltraConst_ConstPanValidationforIndividual Then
                        If frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusforRelationshipManager And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusSuspended And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusDormant And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientInactive And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientDormant Then
                            If sender.EditValue = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                                e.Cancel = True
                                sender.Select()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            ElseIf sender.Name = "ctxtcdslthpannumber" Then
                ' Same two-path clash test as above, applied to the CDSL second holder.
                If mvarAPPID = 3 Then
                    If s <> UltraConst_ConstPanValidationforEntity And s <> UltraConst_ConstPanValidationforIndividual Then
                        If frmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim <> UltraConst_ConstCategoryFinancialInstitutions And frmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim <> UltraConst_ConstCategoryUNSPECIFIED And frmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim <> UltraConst_ConstCategoryCorrespondent Then
                            If frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusforRelationshipManager And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusSuspended And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusDormant And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientInactive And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientDormant Then
                                If sender.EditValue = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                    Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                                    e.Cancel = True
                                    sender.Select()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If s <> UltraConst_ConstPanValidationforEntity And s <> UltraConst_ConstPanValidationforIndividual Then
                        If frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusforRelationshipManager And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusSuspended And frmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Text <> UltraConst_ConstCustStatusDormant And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientInactive And frmClientMaster.loUsrCDSLDetails.lecdslcustsubstatus.Text <> UltraConst_ConstCustSubStatusClientDormant Then
                            If sender.EditValue = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                                e.Cancel = True
                                sender.Select()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            ElseIf sender.Name = "ctxtnsdlshpan" Then
                ' When gParameters(16) equals the NSDL constant, the clash test is skipped if s
                ' matches either PAN constant. Every operand of And is evaluated, since And does
                ' not short-circuit.
                If gParameters(16) = UltraConst_ConstAppNSDL Then
                    If lensdlcategory.Text <> UltraConst_ConstCategoryFinancialInstitutions And s <> UltraConst_ConstPanValidationforIndividual And s <> UltraConst_ConstPanValidationforEntity Then
                        ' Compares this box's AccessibleDescription with the general-info
                        ' AccessibleDescription; a match cancels leaving the box.
                        If sender.Properties.AccessibleDescription = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                            e.Cancel = True
                            sender.Select()
                            Exit Sub
                        End If
                    End If
                Else
                    ' For other applications, only the individual constant and the
                    ' financial-institutions category exempt the box from the clash test.
                    If lensdlcategory.Text <> UltraConst_ConstCategoryFinancialInstitutions And s <> UltraConst_ConstPanValidationforIndividual Then
                        If sender.Properties.AccessibleDescription = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                            e.Cancel = True
                            sender.Select()
                            Exit Sub
                        End If
                    End If
                End If

            ElseIf sender.Name = "ctxtnsdlthpan" Then
                ' Same rule for the NSDL second holder.
                If gParameters(16) = UltraConst_ConstAppNSDL Then
                    If lensdlcategory.Text <> UltraConst_ConstCategoryFinancialInstitutions And s <> UltraConst_ConstPanValidationforIndividual And s <> UltraConst_ConstPanValidationforEntity Then
                        If sender.Properties.AccessibleDescription = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                            e.Cancel = True
                            sender.Select()
                            Exit Sub
                        End If
                    End If
                Else
                    If lensdlcategory.Text <> UltraConst_ConstCategoryFinancialInstitutions And s <> UltraConst_ConstPanValidationforIndividual Then
                        If sender.Properties.AccessibleDescription = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                            Dim dr As DialogResult = XtraMessageBox.Show("GENERAL INFO-PAN CANNOT BE USED FOR OTHER COMPATIBILITY", Text)
                            e.Cancel = True
                            sender.Select()
                            Exit Sub
                        End If
                    End If
                End If

            ElseIf sender.Name = "ctxtGenpan" Then
                ' leAcType.EditValue is compared with the integers 1 to 6 through late binding.
                ' Any other value, including Nothing, skips the general-PAN block.
                If frmClientMaster.leAcType.EditValue = 1 Or frmClientMaster.leAcType.EditValue = 2 Or frmClientMaster.leAcType.EditValue = 3 Or frmClientMaster.leAcType.EditValue = 4 Or frmClientMaster.leAcType.EditValue = 5 Or frmClientMaster.leAcType.EditValue = 6 Then
                    ' The checks run only for an account that is not closed, while the form is in
                    ' add or modify mode.
                    If frmClientMaster.strAccountStatus <> UltraConst_ConstStatusClosed And (frmClientMaster.strMode = UltraConst_ConstModeAdd Or frmClientMaster.strMode = UltraConst_ConstModeModify) Then
                        ' If Checkpaninld fails, leaving the box is cancelled and the form
                        ' switches back to the general-info tab with the PAN box focused.
                        If Not frmClientMaster.Checkpaninld(UltraConst_ConstPanCheckLD) Then
                            e.Cancel = True
                            frmClientMaster.TabControl.SelectedTabPage = frmClientMaster.tabgeneralinfo
                            frmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                        Else
                            ' Only in add mode under the KYC application, a failed ValidateGenPAN
                            ' returns the user to the general-info tab. This path does not set
                            ' e.Cancel and ends the handler.
                            If gParameters(16) = UltraConst_ConstAppKYC And frmClientMaster.strMode = UltraConst_ConstModeAdd Then
                                If Not frmClientMaster.ValidateGenPAN() Then
                                    frmClientMaster.TabControl.SelectedTabPage = frmClientMaster.tabgeneralinfo
                                    frmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                                    Exit Sub
                                End If
                            End If
                            ' After the PAN checks pass, focus moves to the verify button next to
                            ' the PAN box.
                            frmClientMaster.loUsrGenInfo.Btngenepanverify.Focus()
                        End If
                        ' This line sits outside the If/Else above, so under EKYC the PAN details
                        ' load even when Checkpaninld has just failed.
                        If gParameters(16) = UltraConst_ConstAppEKYC Then frmClientMaster.LoadPANDetails()
                    End If
                End If
            End If

            ' Carries the box name into VerifyPAN.
            Dim lstaxpayid As String = ""

            If sender.Name = "ctxtcdslshpannumber" Then

                lstaxpayid = "ctxtcdslshpannumber"

                ' VerifyPAN runs before the FATCA fields are filled, and whatever the KYC flag is.
                frmClientMaster.VerifyPAN(lstaxpayid)

                ' For the CDSL first holder, the FATCA tax ID takes sender.EditValue. The NSDL
                ' branches below use the raw AccessibleDescription instead.
                If gstrKYCFlag = UltraConst_ConstKYCYes And sender.Text.Trim <> "" Then

                    frmClientMaster.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.EditValue
                    ' EditValue and Text are both set so the lookup shows its text at once. Any
                    ' earlier entry in these fields is replaced.
                    frmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "15"
                    frmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "India"
                    frmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "08"
                    frmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.Text = "PAN"

                End If

            ElseIf sender.Tag = "ctxtcdslthpannumber" Then

                ' This branch is chosen by the box's Tag. The FATCA fill inside it also needs the
                ' Name to match.
                lstaxpayid = "ctxtcdslthpannumber"

                frmClientMaster.VerifyPAN(lstaxpayid)

                If sender.Name = "ctxtcdslthpannumber" Then
                    If gstrKYCFlag = UltraConst_ConstKYCYes And sender.Text.Trim <> "" Then

                        ' Second-holder FATCA fields get the same values as the first-holder block
                        ' above.
                        frmClientMaster.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.EditValue
                        frmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "15"
                        frmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "India"
                        frmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "08"
                        frmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.Text = "PAN"

                    End If
                End If
            End If

            ' Only when the KYC flag is set and the box is not blank, the FATCA first-holder tax
            ' ID 1 takes this box's raw PAN from AccessibleDescription. Residence and ID proof are
            ' set through both EditValue and Text so the lookups show India and PAN at once. Any
            ' earlier FATCA entry in these fields is overwritten.
            If sender.Name = "ctxtnsdlshpan" Then
                If gstrKYCFlag = UltraConst_ConstKYCYes And sender.Text.Trim <> "" Then
                    frmClientMaster.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Properties.AccessibleDescription
                    frmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "15"
                    frmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "India"
                    frmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "08"
                    frmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.Text = "PAN"
                End If
            ElseIf sender.Name = "ctxtnsdlthpan" Then
                ' Second-holder counterpart of the block above. It writes the TH FATCA fields from
                ' this box's raw PAN.
                If gstrKYCFlag = UltraConst_ConstKYCYes And sender.Text.Trim <> "" Then
                    frmClientMaster.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Properties.AccessibleDescription
                    frmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "15"
                    frmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "India"
                    frmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "08"
                    frmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.Text = "PAN"
                End If
            End If

            ' All twelve FATCA ID-proof lookups, four for each of three groups, are checked on
            ' every path that reaches here, whichever PAN box is being validated. This handler's e
            ' is passed through, so any e.Cancel set by these calls keeps focus in the PAN box.
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaIDProof1, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaIDProof2, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaIDProof3, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaIDProof4, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaSHIDProof1, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaSHIDProof2, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaSHIDProof3, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaSHIDProof4, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaTHIDProof1, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaTHIDProof2, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaTHIDProof3, e)
            frmClientMaster.loUsrFATCADet.ValidateIDProof(frmClientMaster.loUsrFATCADet.leFatcaTHIDProof4, e)


            ' Only under the DP application, and for any PAN box that gets this far, the KRA tax
            ' ID and FATCA tax ID 1 are overwritten with the raw general-info PAN, not this box's
            ' PAN.
            If gParameters(16) = UltraConst_ConstAppDP Then
                frmClientMaster.loUsrKRADetails.ctxtTaxIdNumber.Text = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription
                frmClientMaster.loUsrFATCADet.ctxtFatcaTaxPayID1.Text = frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription
                If sender.Name = "ctxtGenpan" Then
                    ' Each comparison passes a trimmed raw PAN, a holder-kind constant (S, B or C)
                    ' and the matching trimmed name.
                    frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanS, frmClientMaster.ctxtclientname.Text.ToString.Trim)
                ElseIf sender.Name = "ctxtldshpan" Then
                    frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrLDDetails.ctxtldshpan.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanS, frmClientMaster.loUsrLDDetails.ctxtldshname.Text.ToString.Trim)
                ElseIf sender.Name = "ctxtcdslshpannumber" Then
                    ' The CDSL first-holder PAN is compared only when it differs from the LD
                    ' first-holder PAN after trimming.
                    If frmClientMaster.loUsrLDDetails.ctxtldshpan.Properties.AccessibleDescription.Trim <> frmClientMaster.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription.Trim Then
                        frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanS, frmClientMaster.loUsrCDSLDetails.ctxtcdslshfirstname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtnsdlshpan" Then
                    ' Same rule for the NSDL first holder. It reads the panel through
                    ' frmClientMaster.loUsrNSDLDetails rather than Me.
                    If frmClientMaster.loUsrLDDetails.ctxtldshpan.Properties.AccessibleDescription.Trim <> frmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.Trim Then
                        frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanS, frmClientMaster.loUsrNSDLDetails.ctxtnsdlshname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtldthpan" Then
                    ' Second-holder comparisons use the B constant instead of S.
                    frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrLDDetails.ctxtldthpan.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanB, frmClientMaster.loUsrLDDetails.ctxtldthname.Text.ToString.Trim)
                ElseIf sender.Name = "ctxtcdslthpannumber" Then
                    ' The CDSL second-holder PAN is compared only when it differs from the LD
                    ' second-holder PAN after trimming.
                    If frmClientMaster.loUsrLDDetails.ctxtldthpan.Properties.AccessibleDescription.Trim <> frmClientMaster.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription.Trim Then
                        frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrCDSLDetails.ctxtcdslthpannumber.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanB, frmClientMaster.loUsrCDSLDetails.ctxtcdslthfirstname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtnsdlthpan" Then
                    ' Same rule for the NSDL second-holder PAN.
                    If frmClientMaster.loUsrLDDetails.ctxtldthpan.Properties.AccessibleDescription.Trim <> frmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.Trim Then
                        frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanB, frmClientMaster.loUsrNSDLDetails.ctxtnsdlthname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtcdslguardianpannumber" Then
                    ' The guardian comparison uses the C constant.
                    frmClientMaster.ComparePANAANAME(frmClientMaster.loUsrCDSLDetails.ctxtcdslguardianpannumber.Properties.AccessibleDescription.ToString.Trim, UltraConst_ComparePanC, frmClientMaster.loUsrCDSLDetails.ctxtcdslguardianname.Text.ToString.Trim)
                End If

                ' Every grid row's Pan cell is overwritten with the raw general-info PAN. With
                ' zero rows the loop body never runs.
                For i As Integer = 0 To frmClientMaster.loUsrSpecDetails.grVwUTISAdetails.RowCount - 1
                    frmClientMaster.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(i, "Pan", frmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription)
                    ' The late-bound = on the cell value follows Option Compare Text. Only rows
                    ' whose arn_no equals the common client number get the client code.
                    If frmClientMaster.loUsrSpecDetails.grVwUTISAdetails.GetRowCellValue(i, "arn_no") = frmClientMaster.mnpcommonclientnumber.ToString Then
                        frmClientMaster.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(i, "arn_pri_pincode", frmClientMaster.ctxtClientCode.Text.ToString.Trim)
                    End If
                Next

            End If
        Catch ex As Exception
            ' Logged with no second argument, and nothing is rethrown. The Validating event
            ' finishes with whatever e.Cancel was set to before the failure.
            LogException(ex, Nothing)
        End Try


    End Sub

End Class
