' Validates a PAN typed into one of the CDSL tab's holder, guardian, nominee and PMS PAN boxes,
' then passes the accepted value on to other tabs of the client master form. One shared handler
' identifies the field by sender.Name (and in one place sender.Tag). It checks length and
' letter/digit pattern, masks the shown text while keeping the unmasked PAN in
' Properties.AccessibleDescription, and requires the matching name box. It then refuses a holder
' PAN equal to the general PAN unless a verification flag or status exemption applies, and copies
' PAN data into FATCA, KRA and UTI grid fields. Everything reads and writes the global
' gfrmClientMaster and its child controls, and garrUserRights(16) switches several steps. Option
' Compare Text makes the string comparisons made with = and <> in this file case-insensitive,
' including the control-name and status tests.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Shared Validating handler for ten PAN boxes. sender is typed Object, so EditValue, Text,
    ''' Properties, Name, Focus and PerformClick are bound at run time. Setting e.Cancel keeps focus
    ''' in the box, but several paths below only show a message and move focus without cancelling.
    ''' Branches that test names outside the Handles list fire only when such a control is passed in
    ''' as sender.
    ''' </summary>
    Friend Sub ctxtcdslthpannumber_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslthpannumber.Validating, ctxtcdslshpannumber.Validating, ctxtcdslguardianpannumber.Validating, ctxtcdslnmguardianpan.Validating, ctxtcdslnomineepan.Validating, ctxtcdsl2ndnompan.Validating, ctxtcdsl2ndnmguarpan.Validating, ctxtcdsl3rdnompan.Validating, ctxtcdsl3rdnmguarpan.Validating, ctxtpmspan.Validating
        ' Rule object whose Validate method checks each PAN segment against a regular expression
        ' in the format checks further down; bIsValid holds each segment's result.
        Dim cv As New clsValidate.CustomValidationRule
        Dim bIsValid As Boolean = False

        ' Local copies of the shared numeric and alphabetic patterns, used for the digit segment
        ' and the two letter segments of the PAN.
        Dim sNumericRegEx As String = mstrNumericMinRegEx
        Dim sAlphaRegEx As String = mstrAlphaMinRegEx

        Try

            ' With no operation mode set on the client master form, no check runs and the field is
            ' accepted as it stands.
            If gfrmClientMaster.mstrOperationMode = "" Then
                Exit Sub
            End If

            ' An exactly empty value also clears the stored unmasked PAN, so later comparisons
            ' that read AccessibleDescription see no stale value for this box.
            If sender.EditValue = "" Then
                sender.Properties.AccessibleDescription = ""
                Exit Sub
            End If

            ' Nominee and guardian PANs may be left blank. A value of only spaces passes the
            ' exact-empty test above and is accepted here. For the other fields it goes on to the
            ' length check and fails there, since "   " trims to length 0.
            If sender.Name = "ctxtcdslnomineepan" Or sender.Name = "ctxtldnomineepan" Or sender.Name = "ctxtcdslguardianpannumber" Or sender.Name = "ctxtnsdlguardianpan" Or sender.Name = "ctxtcdsl2ndnompan" Or sender.Name = "ctxtcdsl3rdnompan" Then
                If sender.EditValue.Trim = "" Then Exit Sub
            End If

            ' Length is measured after trimming, so " ABCDE1234F " passes. The answer to the
            ' message box is never read: the handler refocuses the box and returns without setting
            ' e.Cancel and without masking.
            If sender.EditValue.Trim.ToString.Length <> 10 Then
                Dim msg As DialogResult = XtraMessageBox.Show("PAN length should be Ten Characters, PAN entered by Client." & vbCrLf & "Are you Sure you want to Save this PAN?", Text)
                sender.Focus()
                Exit Sub
            End If

            Dim LDcommonFunctions As New LDcommonFunctions
            ' A "*" in the text means it is already masked, so the LD_PANCheck check and
            ' re-masking are skipped. Otherwise the text is checked in upper case.
            If sender.Text.IndexOf("*") < 0 Then
                If LDcommonFunctions.LD_PANCheck(sender.Text.ToUpper) Then
                Else
                    ' A failing LD_PANCheck shows the same length wording, refocuses and returns
                    ' without cancelling, and leaves AccessibleDescription unchanged.
                    Dim msg As DialogResult = XtraMessageBox.Show("PAN length should be Ten Characters, PAN entered by Client." & vbCrLf & "Are you Sure you want to Save this PAN?", "PAN Check")
                    sender.Focus()
                    Exit Sub
                End If
                ' The unmasked PAN is stored in Properties.AccessibleDescription before the
                ' visible text is replaced by MaskData's output. The equality tests, the
                ' VerifyPAN-related copies and the ValidatePan calls further down read this stored
                ' copy rather than Text.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = MaskData("PAN", sender.Properties.AccessibleDescription)
            End If


            ' Each PAN needs its name box filled first. Only the second-holder, PMS,
            ' non-individual and third-holder branches set e.Cancel; the rest only move focus. The
            ' second-holder and PMS branches do not exit, so the format and verification checks
            ' below still run after cancelling.
            If sender.Name = "ctxtcdslshpannumber" Then
                If ctxtcdslshfirstname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter Short Holders Name.", "Client Master")
                    e.Cancel = True
                    ctxtcdslshfirstname.Focus()
                End If
            ElseIf sender.Name = "ctxtpmspan" Then

                If gfrmClientMaster.loUsrSpecDetails.ctxtutipoaname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter POA Name.", "Client Master")
                    e.Cancel = True
                    gfrmClientMaster.loUsrSpecDetails.ctxtutipoaname.Focus()
                End If

            ElseIf sender.Name = "ctxtldnonindividualpan" Then
                If gfrmClientMaster.loUsrLDDetails.ctxtldnonindividualclientname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter Non Individual Client Name.", "Client Master")
                    e.Cancel = True
                    gfrmClientMaster.loUsrLDDetails.ctxtldnonindividualclientname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdslthpannumber" Then
                If ctxtcdslthfirstname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter Third Holders Name.", "Client Master")
                    e.Cancel = True
                    ctxtcdslthfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdlshpan" Then
                If gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlshname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter NSDL SH Name.", "Client Master")
                    gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlshname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtnsdlthpan" Then
                If gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlthname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter NSDL TH Name.", "Client Master")
                    gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlthname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdslnmguardianpan" Then
                If ctxtcdslnmguardianfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    XtraMessageBox.Show("Please Enter Name of Guardian.", "Client Master")
                    ctxtcdslnmguardianfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.Name = "ctxtcdsl2ndnmguarpan" Then
                If ctxtcdsl2ndnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter 2nd Name of Guardian.", "Client Master")
                    ctxtcdsl2ndnmguarfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdsl3rdnmguarpan" Then
                If ctxtcdsl3rdnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    XtraMessageBox.Show("Please Enter 3rd Name of Guardian.", "Client Master")
                    ctxtcdsl3rdnmguarfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdslnomineepan" Then
                If ctxtcdslnomineefirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    XtraMessageBox.Show("Please Enter First Name of Nominee.", "Client Master")
                    ctxtcdslnomineefirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdsl2ndnompan" Then
                If ctxtcdsl2ndnomfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    XtraMessageBox.Show("Please Enter First Name of 2nd Nominee.", "Client Master")
                    ctxtcdsl2ndnomfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdsl3rdnompan" Then
                If ctxtcdsl3rdnomfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Please Enter First Name of 3rd Nominee.", "Client Master")
                    ctxtcdsl3rdnomfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtldnomineepan" Then
                ' This branch and the CDSL guardian and NSDL nominee branches below test the name
                ' without the blank-PAN guard used by the other branches.
                If gfrmClientMaster.loUsrLDDetails.ctxtldnomineename.Text.ToString.Trim = "" Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Nominee details should not kept blank." & vbCrLf & "PAN will not updated without Nominee details.", "Client Master")
                    gfrmClientMaster.loUsrLDDetails.ctxtldnomineename.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtldguardianpan" Then
                If gfrmClientMaster.loUsrLDDetails.ctxtldguardianname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("Guardian Details should not Keep Blank.", "Client Master")
                    gfrmClientMaster.loUsrLDDetails.ctxtldguardianname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtldshpan" Then
                If gfrmClientMaster.loUsrLDDetails.ctxtldshname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("2nd Holders Details should not Keep Blank.", "Client Master")
                    gfrmClientMaster.loUsrLDDetails.ctxtldshname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtldthpan" Then
                If gfrmClientMaster.loUsrLDDetails.ctxtldthname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then Exit Sub
                    Dim msg As DialogResult = XtraMessageBox.Show("3rd Holders Details should not Keep Blank.", "Client Master")
                    gfrmClientMaster.loUsrLDDetails.ctxtldthname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdslguardianpannumber" Then
                If ctxtcdslguardianname.Text.ToString.Trim = "" Then
                    Dim msg As DialogResult = XtraMessageBox.Show("2nd Holders Details should not Keep Blank.", "Client Master")
                    ctxtcdslguardianname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdlnomineepan" Then
                If gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlnomineename.Text.ToString.Trim = "" Then
                    Dim msg As DialogResult = XtraMessageBox.Show("3rd Holders Details should not Keep Blank.", "Client Master")
                    gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlnomineename.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl2ndnompan" Then
                If gfrmClientMaster.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text.ToString.Trim = "" Then
                    Dim msg As DialogResult = XtraMessageBox.Show("3rd Holders Details should not Keep Blank.", "Client Master")
                    gfrmClientMaster.loUsrNSDLDetails.ctxtnsdl2ndnomname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtnsdl3rdnompan" Then
                If gfrmClientMaster.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("3rd Holders Details should not Keep Blank.", "Client Master")
                    gfrmClientMaster.loUsrNSDLDetails.ctxtnsdl3rdnomname.Focus()
                    Exit Sub
                End If
            End If


            ' Applies only to the nominee-guardian PAN box, only when user right 16 is not "22",
            ' and only when the displayed text is not ten characters long. Text may already be
            ' MaskData's output here, so its length is whatever MaskData returned.
            If (Convert.ToString(sender.Name) = "ctxtcdslnmguardianpan" And garrUserRights(16) <> "22") AndAlso Len(sender.Text.ToUpper) <> 10 Then

                Dim msg As DialogResult = XtraMessageBox.Show("Due to BSDA PAN Document modification," & vbCrLf & "Please provide a new supporting document.", "PAN Validation")

                e.Cancel = True
                ' The late-bound PerformClick on the sender follows e.Cancel on this path and on
                ' each blocking path below.
                sender.PerformClick()

                Exit Sub

            End If


            ' The PAN is checked in three segments of the current Text: positions 1-5 against the
            ' alphabetic pattern, 6-9 against the numeric pattern and 10 against the alphabetic
            ' pattern. For "ABCDE1234F" the segments are "ABCDE", "1234" and "F". Text is the
            ' masked form when masking happened above, and a Text shorter than ten characters
            ' makes Substring throw into the Catch.
            If sender.Text.ToString <> "" Then
                bIsValid = cv.Validate(sender, _
                                           sender.Text.ToString.Substring(0, 5), _
                                           sAlphaRegEx, _
                                           "Invalid Pan Number", _
                                           False)
                ' Any failing segment cancels, shows its own message and exits, so later segments
                ' and every later step are skipped for that value.
                If bIsValid = False Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Invalid numerals in 1st to 5th Character of PAN » Pls meet CO to Modify and Verify Panno.", "Invalid Input")
                    e.Cancel = True
                    sender.PerformClick()
                    Exit Sub
                End If

                bIsValid = cv.Validate(sender, _
                                           sender.Text.ToString.Substring(5, 4), _
                                           sNumericRegEx, _
                                           "Invalid Pan Number", _
                                           False)
                If bIsValid = False Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Invalid characters in 6th to 9th Character of PAN » Pls meet CO to Modify and Verify Panno.", "Invalid Input")
                    e.Cancel = True
                    sender.PerformClick()
                    Exit Sub
                End If

                bIsValid = cv.Validate(sender, _
                                           sender.Text.ToString.Substring(9, 1), _
                                           sAlphaRegEx, _
                                           "Invalid Pan Number", _
                                           False)
                If bIsValid = False Then
                    XtraMessageBox.Show("Invalid Numerals in PAN 10th Character » Pls meet CO to Modify and Verify Panno.", "Invalid Input")
                    e.Cancel = True
                    sender.PerformClick()
                    Exit Sub
                End If
            End If


            ' The fourth character (index 3) of the unmasked PAN stored on the general-info PAN
            ' box is compared with mstrPanVerifySuccess and mstrPanVerifySEBOC below. A stored
            ' value shorter than four characters, including the empty value set by the clear
            ' above, makes Substring throw into the Catch.
            Dim strVerPanInput As String = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription.Substring(3, 1)

            ' For the second-holder box, a PAN equal to the stored general PAN is refused only
            ' when every exemption fails. The flag must be neither success nor SEBOC, and (in CDSL
            ' version 3 only) the client category must not be 01, 02 or 30. The status and
            ' sub-status must also match none of the listed values. Example: version 3, an
            ' unlisted flag, category "05", an unlisted status, and Text equal to the general PAN
            ' give a cancel.
            If sender.Name = "ctxtcdslshpannumber" Then
                If mThisCDSL_Version_ = 3 Then
                    If strVerPanInput <> mstrPanVerifySuccess And strVerPanInput <> mstrPanVerifySEBOC Then

                        ' The tests are joined as Not x = "01" And Not x = "02" And Not x = "30",
                        ' so any one of those three categories exempts the holder.
                        If Not gfrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim = "01" _
                            And Not gfrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim = "02" _
                            And Not gfrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim = "30" Then

                            If lecdslcustsubstatus.Text <> "SEBO" And _
                                lecdslcuststatus.Text <> "BDEA" And _
                                lecdslcuststatus.Text <> "BDAH" And _
                                lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HIS LEGAL SUCCESSORS" And _
                                lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HER LEGAL SUCCESSORS" Then

                                ' Text is compared with the general box's stored unmasked PAN;
                                ' under Option Compare Text the test ignores case.
                                If sender.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription Then
                                    Dim msg As DialogResult = XtraMessageBox.Show("PAN is not verified against Income Tax Website. Kindly verify PAN.", "Client Master")
                                    e.Cancel = True
                                    sender.PerformClick()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else

                    If strVerPanInput <> mstrPanVerifySuccess And strVerPanInput <> mstrPanVerifySEBOC Then

                        If lecdslcustsubstatus.Text <> "SEBO" And _
                            lecdslcuststatus.Text <> "BDEA" And _
                            lecdslcuststatus.Text <> "BDAH" And _
                            lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HIS LEGAL SUCCESSORS" And _
                            lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HER LEGAL SUCCESSORS" Then

                            If sender.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription Then
                                XtraMessageBox.Show("PAN is not verified against Income Tax Website. Kindly verify PAN.", "Client Master")
                                e.Cancel = True
                                sender.PerformClick()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            ElseIf sender.Name = "ctxtcdslthpannumber" Then

                ' The same exemption rules as the second-holder branch, applied to the
                ' third-holder box.
                If mThisCDSL_Version_ = 3 Then
                    If strVerPanInput <> mstrPanVerifySuccess And strVerPanInput <> mstrPanVerifySEBOC Then

                        If Not gfrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim = "01" _
                            And Not gfrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim = "02" _
                            And Not gfrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.ToString.Trim = "30" Then

                            If lecdslcustsubstatus.Text <> "SEBO" And _
                                lecdslcuststatus.Text <> "BDEA" And _
                                lecdslcuststatus.Text <> "BDAH" And _
                                lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HIS LEGAL SUCCESSORS" And _
                                lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HER LEGAL SUCCESSORS" Then

                                If sender.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription Then
                                    XtraMessageBox.Show("PAN is not verified against Income Tax Website. Kindly verify PAN.", "Client Master")
                                    e.Cancel = True
                                    sender.PerformClick()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If strVerPanInput <> mstrPanVerifySuccess And strVerPanInput <> mstrPanVerifySEBOC Then

                        If lecdslcustsubstatus.Text <> "SEBO" And _
                            lecdslcuststatus.Text <> "BDEA" And _
                            lecdslcuststatus.Text <> "BDAH" And _
                            lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HIS LEGAL SUCCESSORS" And _
                            lecdslcustsubstatus.Text <> "BOID DISABLED - DEATH OF CLIENT AND HER LEGAL SUCCESSORS" Then

                            If sender.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription Then
                                XtraMessageBox.Show("PAN is not verified against Income Tax Website. Kindly verify PAN.", "Client Master")
                                e.Cancel = True
                                sender.PerformClick()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            ElseIf sender.Name = "ctxtnsdlshpan" Then

                ' NSDL holders are exempt only when the NSDL category is SEBC or the flag is
                ' SEBOC. A success flag gives no exemption here, unlike the CDSL branches.
                If gfrmClientMaster.loUsrNSDLDetails.lensdlcategory.Text <> "SEBC" And strVerPanInput <> mstrPanVerifySEBOC Then

                    If sender.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription Then
                        Dim msg As DialogResult = XtraMessageBox.Show("PAN is not verified against Income Tax Website. Kindly verify PAN.", "Client Master")
                        e.Cancel = True
                        sender.PerformClick()
                        Exit Sub
                    End If
                End If

            ElseIf sender.Name = "ctxtnsdlthpan" And strVerPanInput <> mstrPanVerifySEBOC Then

                If gfrmClientMaster.loUsrNSDLDetails.lensdlcategory.Text <> "SEBC" And strVerPanInput <> mstrPanVerifySEBOC Then

                    If sender.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription Then
                        Dim msg As DialogResult = XtraMessageBox.Show("PAN is not verified against Income Tax Website. Kindly verify PAN.", "Client Master")
                        e.Cancel = True
                        sender.PerformClick()
                        Exit Sub
                    End If
                End If

            ElseIf sender.Name = "ctxtGenpan" Then
                If gfrmClientMaster.leAcType.EditValue = 1 Or _
                    gfrmClientMaster.leAcType.EditValue = 2 Or _
                    gfrmClientMaster.leAcType.EditValue = 3 Or _
                    gfrmClientMaster.leAcType.EditValue = 4 Or _
                    gfrmClientMaster.leAcType.EditValue = 5 Or _
                    gfrmClientMaster.leAcType.EditValue = 6 Then
                    ' For the general PAN box with account type 1 to 6, in ADD or MODIFY mode and
                    ' form state other than "V", Checkpaninld("Y") runs. Failure cancels and
                    ' returns the user to the general info tab. On success in ADD mode with right
                    ' 16 = "Y", CheckPanDetails also runs; its failure moves focus back without
                    ' cancelling. Otherwise focus passes to the verify button.
                    If gfrmClientMaster.mstrFormState <> "V" And (gfrmClientMaster.mstrOperationMode = "ADD" Or gfrmClientMaster.mstrOperationMode = "MODIFY") Then
                        If Not gfrmClientMaster.Checkpaninld("Y") Then
                            e.Cancel = True
                            gfrmClientMaster.TabControl.SelectedTabPage = gfrmClientMaster.tabgeneralinfo
                            gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                        Else
                            If garrUserRights(16) = "Y" And gfrmClientMaster.mstrOperationMode = "ADD" Then
                                If Not gfrmClientMaster.CheckPanDetails() Then
                                    gfrmClientMaster.TabControl.SelectedTabPage = gfrmClientMaster.tabgeneralinfo
                                    gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                                    Exit Sub
                                End If
                            End If
                            gfrmClientMaster.loUsrGenInfo.Btngenepanverify.Focus()
                        End If
                        ' Right 16 = "N" refreshes PAN details whether Checkpaninld passed or
                        ' failed.
                        If garrUserRights(16) = "N" Then
                            gfrmClientMaster.RefreshPanDetails()
                        End If
                    End If
                End If
            End If

            ' VerifyPAN is given the name of the box as a string, not the PAN value itself.
            Dim PANNo As String = ""
            If sender.Name = "ctxtcdslshpannumber" Then
                PANNo = "ctxtcdslshpannumber"
                Call gfrmClientMaster.VerifyPAN(PANNo)

                ' With ownership code "02", the holder's PAN as currently displayed (masked or
                ' not) becomes the first FATCA tax ID for that holder. Residence is set to
                ' "1"/INDIA and ID proof to "04"/PAN, with both EditValue and Text set on each
                ' lookup.
                If mPanAccOwnerShip = "02" And sender.EditValue.Trim <> "" Then

                    gfrmClientMaster.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Text
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "1"
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "INDIA"
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "04"
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.Text = "PAN"
                End If

            ElseIf sender.Tag = "ctxtcdslthpannumber" Then
                PANNo = "ctxtcdslthpannumber"
                Call gfrmClientMaster.VerifyPAN(PANNo)

                If sender.Name = "ctxtcdslthpannumber" Then
                    If mPanAccOwnerShip = "02" And sender.EditValue.Trim <> "" Then

                        gfrmClientMaster.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Text
                        gfrmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "1"
                        gfrmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "INDIA"
                        gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "04"
                        gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.Text = "PAN"
                    End If
                End If
            End If

            ' NSDL holder boxes get the same FATCA copy but no VerifyPAN call.
            If sender.Name = "ctxtnsdlshpan" Then

                If mPanAccOwnerShip = "02" And sender.EditValue.Trim <> "" Then

                    gfrmClientMaster.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Text
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "1"
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "INDIA"
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "04"
                    gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof1.Text = "PAN"
                End If

            ElseIf sender.Name = "ctxtnsdlthpan" Then

                If mPanAccOwnerShip = "02" And sender.EditValue.Trim <> "" Then

                    gfrmClientMaster.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Text
                    gfrmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "1"
                    gfrmClientMaster.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "INDIA"
                    gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "04"
                    gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof1.Text = "PAN"
                End If
            End If

            ' All twelve FATCA ID-proof lookups (four each for the first, second and third holder)
            ' are revalidated after the copies above. Each call receives this handler's e.
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaIDProof1, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaIDProof2, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaIDProof3, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaIDProof4, e)

            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof1, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof2, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof3, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaSHIDProof4, e)

            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof1, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof2, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof3, e)
            gfrmClientMaster.loUsrFATCADet.TaxPAN_validate(gfrmClientMaster.loUsrFATCADet.leFatcaTHIDProof4, e)

            ' When right 16 equals mstrPANFormatterrorcode, the stored general PAN goes to the KRA
            ' tax ID and the first FATCA tax ID. ValidatePan is then called with the unmasked PAN,
            ' a holder code (FH, SH, TH or GD) and the text of the matching name box.
            If garrUserRights(16) = mstrPANFormatterrorcode Then

                gfrmClientMaster.loUsrKRADetails.ctxtTaxIdNumber.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription
                gfrmClientMaster.loUsrFATCADet.ctxtFatcaTaxPayID1.Text = CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription

                If sender.Name = "ctxtGenpan" Then
                    Call gfrmClientMaster.ValidatePan(CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "FH", gfrmClientMaster.ctxtclientname.Text.ToString.Trim)
                ElseIf sender.Name = "ctxtldshpan" Then
                    Call gfrmClientMaster.ValidatePan(CType(gfrmClientMaster.loUsrLDDetails.ctxtldshpan.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "SH", gfrmClientMaster.loUsrLDDetails.ctxtldshname.Text.ToString.Trim)
                ElseIf sender.Name = "ctxtcdslshpannumber" Then
                    ' Second-holder PANs from the CDSL and NSDL boxes are passed on only when,
                    ' after trimming, they differ from the LD tab's stored second-holder PAN. The
                    ' LD boxes themselves are always passed.
                    If CType(gfrmClientMaster.loUsrLDDetails.ctxtldshpan.Properties, RepositoryItem).AccessibleDescription.Trim <> CType(ctxtcdslshpannumber.Properties, RepositoryItem).AccessibleDescription.Trim Then
                        Call gfrmClientMaster.ValidatePan(CType(ctxtcdslshpannumber.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "SH", ctxtcdslshfirstname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtnsdlshpan" Then
                    If CType(gfrmClientMaster.loUsrLDDetails.ctxtldshpan.Properties, RepositoryItem).AccessibleDescription.Trim <> CType(gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties, RepositoryItem).AccessibleDescription.Trim Then
                        Call gfrmClientMaster.ValidatePan(CType(gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlshpan.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "SH", gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlshname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtldthpan" Then
                    Call gfrmClientMaster.ValidatePan(CType(gfrmClientMaster.loUsrLDDetails.ctxtldthpan.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "TH", gfrmClientMaster.loUsrLDDetails.ctxtldthname.Text.ToString.Trim)
                ElseIf sender.Name = "ctxtcdslthpannumber" Then
                    ' The third-holder call is skipped when the LD tab's stored third-holder PAN
                    ' matches this field's stored unmasked PAN.
                    If CType(gfrmClientMaster.loUsrLDDetails.ctxtldthpan.Properties, RepositoryItem).AccessibleDescription.Trim <> CType(ctxtcdslthpannumber.Properties, RepositoryItem).AccessibleDescription.Trim Then
                        Call gfrmClientMaster.ValidatePan(CType(ctxtcdslthpannumber.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "TH", ctxtcdslthfirstname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtnsdlthpan" Then
                    ' The NSDL third-holder PAN follows the same rule against the LD tab's stored
                    ' third-holder PAN.
                    If CType(gfrmClientMaster.loUsrLDDetails.ctxtldthpan.Properties, RepositoryItem).AccessibleDescription.Trim <> CType(gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties, RepositoryItem).AccessibleDescription.Trim Then
                        Call gfrmClientMaster.ValidatePan(CType(gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlthpan.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "TH", gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlthname.Text.ToString.Trim)
                    End If
                ElseIf sender.Name = "ctxtcdslguardianpannumber" Then
                    ' The CDSL guardian PAN is always passed, with code GD and the guardian name
                    ' box.
                    Call gfrmClientMaster.ValidatePan(CType(ctxtcdslguardianpannumber.Properties, RepositoryItem).AccessibleDescription.ToString.Trim, "GD", ctxtcdslguardianname.Text.ToString.Trim)
                End If

                ' Every row of the UTI grid gets PAN_NO set to the stored general PAN. Rows whose
                ' commonclientnumber equals mnpcommonclientnumber also get the client code in the
                ' PAN column. With no rows, the range 0 To -1 runs no iteration.
                For iLoopCount As Integer = 0 To gfrmClientMaster.loUsrSpecDetails.grVwUTISAdetails.RowCount - 1
                    gfrmClientMaster.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(iLoopCount, "PAN_NO", CType(gfrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItem).AccessibleDescription)
                    If gfrmClientMaster.loUsrSpecDetails.grVwUTISAdetails.GetRowCellValue(iLoopCount, "commonclientnumber") = gfrmClientMaster.mnpcommonclientnumber.ToString Then
                        gfrmClientMaster.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(iLoopCount, "PAN", gfrmClientMaster.ctxtClientCode.Text.ToString.Trim)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception, such as Substring on a short value, is reported through ShowErrDialog
            ' and not rethrown. e.Cancel keeps whatever value it had before the throw.
            ShowErrDialog(ex, Nothing)
        End Try

    End Sub

End Class
