' Keeps a general-information form and its linked detail panels in step with a "dummy record"
' check box, so that a placeholder client can be created without typing real data. One handler
' does all of it. Ticking the box fills this form and the KRA, LD, CDSL and NSDL panels reached
' through loaduserfrmNG with fixed placeholder values, locks most of what it fills, and disables
' the companion chkselectdummyrecord box. Unticking blanks and unlocks those fields again. Which
' depository fields change depends on scmbregid, and extra address fields are filled only when
' cmbbanytype(16) equals "FHKRA". Option Compare Text makes every string "=" and "<>" here
' case-insensitive, so "fhkra" would match as well.
Option Compare Text
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Internal
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Direct Upload"

    ''' <summary>
    ''' Runs on every check-state change, including changes made from code. Nothing is filled or
    ''' cleared unless loaduserfrmNG.sdefaultvalue holds text. Both branches end by showing the
    ''' general-information tab.
    ''' </summary>
    Private Sub chkcreatedummyrecord_CheckedChanged(sender As Object, e As EventArgs) Handles chkcreatedummyrecord.CheckedChanged
        ' Any exception stops the sequence where it occurs, so fields before that point stay
        ' changed and fields after it do not.
        Try
            If loaduserfrmNG.sdefaultvalue <> "" Then
                ' The checked branch writes placeholders in a fixed order: the name, address and
                ' contact fields here first, then the KRA and LD panels, then the depository
                ' panels chosen by scmbregid.
                If chkcreatedummyrecord.CheckState = CheckState.Checked Then
                    chkselectdummyrecord.CheckState = CheckState.Unchecked
                    ' The unchecked branch puts this marker back to "0", so it holds "1234567890"
                    ' only while the box stays ticked.
                    loaduserfrmNG.banyschemereg = "1234567890"
                    ctxtGenfirstname.Text = "TEST"
                    ctxtGenmiddlename.Text = "TEST"
                    ctxtGenlastname.Text = "TEST"
                    ' The client name is joined from the three name boxes, with "TEST" added after
                    ' the first name and, when the middle name is not blank, after the middle name
                    ' too. With all three set to "TEST" this traces to
                    ' "TEST"+"TEST"+"TEST"&"TEST"&"TEST", that is "TESTTESTTESTTESTTEST".
                    loaduserfrmNG.ctxtclientname.Text = ctxtGenfirstname.Text + "TEST" + ctxtGenmiddlename.Text.Trim() & IIf(ctxtGenmiddlename.Text.Trim() = "", "", "TEST") & ctxtGenlastname.Text
                    ddpgendob.Text = ""
                    ctxtGencorreline1.Text = "TEST"
                    ctxtGencorreline2.Text = "TEST"
                    ctxtGencorreline3.Text = "TEST"
                    ctxtGenpermline1.Text = "TEST"
                    ctxtGenpermline2.Text = "TEST"
                    ctxtGenpermline3.Text = "TEST"
                    ' An EditValue of Nothing is treated as blank here. Fields already set above
                    ' keep their values. A state that is
                    ' already chosen is kept, and "1" is used only when the box is blank.
                    If Convert.ToString(leGencorrestate.EditValue).Trim = "" Then
                        leGencorrestate.EditValue = "1"
                        leGencorrestate.Text = "1"
                    End If
                    If Convert.ToString(leGenpermstate.EditValue).Trim = "" Then
                        leGenpermstate.EditValue = "1"
                        leGenpermstate.Text = "1"
                    End If
                    ' The city fields follow the same rule as the states above: they are filled
                    ' only when blank. Address lines, country, pin and mobile are overwritten
                    ' whatever they held.
                    If ctxtGencorrecity.Text = "" Then
                        ctxtGencorrecity.Text = "TEST"
                    End If
                    If ctxtGenpermcity.Text = "" Then
                        ctxtGenpermcity.Text = "TEST"
                    End If
                    ctxtGencorrecountry.Text = "TEST"
                    ctxtGenpermcountry.Text = "TEST"
                    ' Text and Properties.AccessibleDescription are set as a pair for the mobile
                    ' and PAN boxes. The unchecked branch clears both of them, so the pair stays
                    ' matched in either state.
                    ctxtGenmobileno.Text = "9876543210"
                    ctxtGenmobileno.Properties.AccessibleDescription = "9876543210"
                    ctxtGencorrepin.Text = "123456"
                    ctxtGenpermpin.Text = "123456"
                    ctxtGenpan.Text = "AAAAA1234A"
                    ctxtGenpan.Properties.AccessibleDescription = "AAAAA1234A"
                    ' Only when the type in cmbbanytype(16) matches "FHKRA" does the branch fill
                    ' the mother's maiden name and the KRA proof, reference and state fields.
                    If cmbbanytype(16) = "FHKRA" Then
                        ctxtGenmothermaidenname.Text = "TEST"
                        ' Format turns today's date into a string, and assigning that string to
                        ' DateTime converts it back to a Date, so the control receives today's
                        ' date.
                        loaduserfrmNG.loUsrKRADetails.ddpfhkranetworthdt.DateTime = Format(Today, "dd-MMM-yyyy")
                        loaduserfrmNG.loUsrKRADetails.ctxtfhkraadharno.Text = "234567890123"
                        loaduserfrmNG.loUsrKRADetails.lefhkracorraddressproof.Text = "Aadhaar Card"
                        loaduserfrmNG.loUsrKRADetails.lefhkracorraddressproof.EditValue = "Aadhaar Card"
                        loaduserfrmNG.loUsrKRADetails.ctxtfhkracorrrefid.Text = "TEST"
                        loaduserfrmNG.loUsrKRADetails.lefhkracorraddressstate.EditValue = "1"
                        loaduserfrmNG.loUsrKRADetails.lefhkracorraddressstate.Text = "1"
                        loaduserfrmNG.loUsrKRADetails.lefhkraPFRAddproof.Text = "Aadhaar Card"
                        loaduserfrmNG.loUsrKRADetails.lefhkraPFRAddproof.EditValue = "Aadhaar Card"
                        loaduserfrmNG.loUsrKRADetails.ctxtfhkraPFRrefid.Text = "TEST"
                        loaduserfrmNG.loUsrKRADetails.lefhkrapfrstate.EditValue = "1"
                        loaduserfrmNG.loUsrKRADetails.lefhkrapfrstate.Text = "1"
                    End If
                    loaduserfrmNG.loUsrLDDetails.ctxtldcontactinfopangirno.Text = "AAAAA1234A"
                    loaduserfrmNG.loUsrLDDetails.ctxtldcontactinfopangirno.Properties.AccessibleDescription = "AAAAA1234A"
                    loaduserfrmNG.loUsrKRADetails.ddpfhkrapfrproofdt.DateTime = Format(Today, "dd-MMM-yyyy")
                    loaduserfrmNG.loUsrKRADetails.ddpfhkracorrproofdt.DateTime = Format(Today, "dd-MMM-yyyy")
                    loaduserfrmNG.loUsrKRADetails.ctxtfhkraentity.Text = "CORPORATE"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.Text = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraoccupation.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraoccupation.Text = "SELF EMPLOYED"
                    loaduserfrmNG.loUsrKRADetails.lefhkracorraddresscountry.EditValue = "81"
                    loaduserfrmNG.loUsrKRADetails.lefhkracorraddresscountry.Text = "INDIA"
                    loaduserfrmNG.loUsrKRADetails.lefhkranationality.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkranationality.Text = "INDIAN"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.Text = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraMaritalstatus.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraMaritalstatus.Text = "UNMARRIED"
                    loaduserfrmNG.loUsrKRADetails.ctxtfhkracorrrefid.Text = "TEST"
                    loaduserfrmNG.loUsrKRADetails.ctxtfhkraPFRrefid.Text = "TEST"
                    ' Locks the name, birth date, PAN, mobile and correspondence fields the box
                    ' has just filled. The permanent address fields are filled too but stay
                    ' editable; the unchecked branch unlocks both groups.
                    ctxtGenfirstname.Enabled = False
                    ctxtGenmiddlename.Enabled = False
                    ctxtGenlastname.Enabled = False
                    ddpgendob.Enabled = False
                    ctxtGencorreline1.Enabled = False
                    ctxtGencorreline2.Enabled = False
                    ctxtGencorreline3.Enabled = False
                    ctxtGenpan.Enabled = False
                    ctxtGenmobileno.Enabled = False
                    ctxtGencorrecity.Enabled = False
                    ctxtGencorrecountry.Enabled = False
                    ctxtGencorrepin.Enabled = False
                    ' The integer 1 is converted implicitly to the text "1".
                    loaduserfrmNG.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                    loaduserfrmNG.loUsrCDSLDetails.ddpcdslaccountopeningdate.Enabled = False
                    ' The LD DP-details grid is emptied and locked only when ssqlfortrace equals
                    ' "SSI-Individual". Unticking enables the grid again but does not restore its
                    ' DataSource.
                    If ssqlfortrace = "SSI-Individual" Then
                        loaduserfrmNG.loUsrLDDetails.grConDpDetails.DataSource = Nothing
                        loaduserfrmNG.loUsrLDDetails.grpldDPDetails.Enabled = False
                        loaduserfrmNG.loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = False
                    End If
                    ' The LD bank-details group and its grid view are locked for every type while
                    ' the box is ticked.
                    loaduserfrmNG.loUsrLDDetails.grpldbankdetails.Enabled = False
                    loaduserfrmNG.loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = False

                    ' Three pairs of scmbregid values each pick a different set of depository
                    ' fields. Any other value leaves the CDSL and NSDL panels untouched, in this
                    ' branch and in the matching block of the unchecked branch.
                    If scmbregid = 2 Or scmbregid = 3 Then 'CDSL Regid=2,3
                        ' Fills the CDSL dividend bank fields and locks all of them except
                        ' lecdslcurrency.
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = "TEST"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = "SSI-Individual"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Text = "FNBK"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = "123456789012345"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Text = "SSI-Individual"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = "TEST"
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Text = "Saving Account"
                        loaduserfrmNG.loUsrCDSLDetails.lecdslcurrency.Text = "CUR1"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Enabled = False
                        ' Extra CDSL permanent and correspondence address fields are filled only
                        ' for the "FHKRA" type. They are not locked, and the unchecked branch does
                        ' not clear them.
                        If cmbbanytype(16) = "FHKRA" Then
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslpermanentcity.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = "1"
                            loaduserfrmNG.loUsrCDSLDetails.lecdslpermanentcountry.EditValue = "INDIA"
                            loaduserfrmNG.loUsrCDSLDetails.lecdslpermanentcountry.Text = "INDIA"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslpermanentpin.Text = "123456"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorraddress1.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorraddress2.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorraddress3.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorrcity.Text = "TEST"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorrstate.Text = "1"
                            loaduserfrmNG.loUsrCDSLDetails.lecdslcorrcountry.EditValue = "INDIA"
                            loaduserfrmNG.loUsrCDSLDetails.lecdslcorrcountry.Text = "INDIA"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorrtelephone.Text = "9876543210"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorrtelephone.Properties.AccessibleDescription = "9876543210"
                            loaduserfrmNG.loUsrCDSLDetails.ctxtcdslcorrpincode.Text = "123456"
                        End If
                    ElseIf scmbregid = 6 Or scmbregid = 7 Then
                        ' For 6 or 7, the CDSL bank fields are filled as for 2 or 3, the NSDL bank
                        ' fields are filled and locked as well, and Enablecdslbankdetails(False)
                        ' is called at the end of the block.
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = "TEST"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = "SSI-Individual"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Text = "FNBK"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = "123456789012345"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Text = "SSI-Individual"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = "TEST"
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Text = "Saving Account"
                        loaduserfrmNG.loUsrCDSLDetails.lecdslcurrency.Text = "CUR1"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Enabled = False
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlshortname.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Text = "Saving Account"
                        loaduserfrmNG.Enablecdslbankdetails(False)
                    ElseIf scmbregid = 4 Or scmbregid = 5 Then
                        ' For 4 or 5, only the NSDL bank fields are locked and filled. The CDSL
                        ' panel is not touched.
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Enabled = False
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlshortname.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Text = "TEST"
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Text = "Saving Account"
                        ' The NSDL address and state fields are filled only for the "FHKRA" type,
                        ' and unticking does not clear them.
                        If cmbbanytype(16) = "FHKRA" Then
                            loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlprimaryname.Text = "TEST"
                            loaduserfrmNG.loUsrNSDLDetails.ctxtnsdladdress1.Text = "TEST"
                            loaduserfrmNG.loUsrNSDLDetails.ctxtnsdladdress2.Text = "TEST"
                            loaduserfrmNG.loUsrNSDLDetails.ctxtnsdladdress3.Text = "TEST"
                            loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlcity.Text = "TEST"
                            loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlpin.Text = "TEST"
                            loaduserfrmNG.loUsrNSDLDetails.lensdlstate.EditValue = "1"
                            loaduserfrmNG.loUsrNSDLDetails.lensdlstate.Text = "1"
                        End If
                    End If
                    chkselectdummyrecord.Enabled = False
                Else
                    ' The unchecked branch undoes the checked branch in mirror order: the general
                    ' fields first, then the KRA and LD panels, then the depository block picked
                    ' by the same scmbregid test.
                    chkselectdummyrecord.Enabled = True
                    ' Unticking clears the name, PAN, mobile, date of birth and permanent address,
                    ' and unlocks those fields and the correspondence fields.
                    loaduserfrmNG.banyschemereg = "0"
                    ctxtGenfirstname.Text = ""
                    ctxtGenmiddlename.Text = ""
                    ctxtGenlastname.Text = ""
                    ddpgendob.Text = ""
                    ctxtGenpermline1.Text = ""
                    ctxtGenpermline2.Text = ""
                    ctxtGenpermline3.Text = ""
                    ctxtGenpermcity.Text = ""
                    ctxtGenpermcountry.Text = ""
                    ctxtGenpermpin.Text = ""
                    ctxtGenpan.Text = ""
                    ctxtGenpan.Properties.AccessibleDescription = ""
                    ctxtGenmobileno.Text = ""
                    ctxtGenmobileno.Properties.AccessibleDescription = ""

                    ctxtGenfirstname.Enabled = True
                    ctxtGenmiddlename.Enabled = True
                    ctxtGenlastname.Enabled = True
                    ddpgendob.Enabled = True
                    ctxtGenpermline1.Enabled = True
                    ctxtGenpermline2.Enabled = True
                    ctxtGenpermline3.Enabled = True
                    ctxtGenpan.Enabled = True
                    ctxtGenmobileno.Enabled = True
                    ctxtGenpermcity.Enabled = True
                    ctxtGenpermcountry.Enabled = True
                    ctxtGenpermpin.Enabled = True
                    ctxtGencorreline1.Enabled = True
                    ctxtGencorreline2.Enabled = True
                    ctxtGencorreline3.Enabled = True
                    ctxtGencorrecity.Enabled = True
                    ctxtGencorrecountry.Enabled = True
                    ctxtGencorrepin.Enabled = True

                    loaduserfrmNG.loUsrKRADetails.ctxtfhkraentity.Text = "CORPORATE"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.Text = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraoccupation.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraoccupation.Text = "SELF EMPLOYED"
                    loaduserfrmNG.loUsrKRADetails.lefhkracorraddresscountry.EditValue = "81"
                    loaduserfrmNG.loUsrKRADetails.lefhkracorraddresscountry.Text = "INDIA"
                    loaduserfrmNG.loUsrKRADetails.lefhkranationality.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkranationality.Text = "INDIAN"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraAnnualIncome.Text = "TEST"
                    loaduserfrmNG.loUsrKRADetails.lefhkraMaritalstatus.Text = "UNMARRIED"
                    loaduserfrmNG.loUsrKRADetails.lefhkraMaritalstatus.EditValue = "TEST"
                    loaduserfrmNG.loUsrKRADetails.ctxtfhkracorrrefid.Text = ""
                    loaduserfrmNG.loUsrKRADetails.ctxtfhkraPFRrefid.Text = ""
                    tbPage.SelectedTabPage = tabgeneralinfo
                    ' Re-enables the CDSL opening date and the LD DP and bank grids that the
                    ' checked branch locked. The DP group is enabled whatever ssqlfortrace holds.
                    loaduserfrmNG.loUsrCDSLDetails.ddpcdslaccountopeningdate.Enabled = True
                    loaduserfrmNG.loUsrLDDetails.grpldDPDetails.Enabled = True
                    loaduserfrmNG.loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = True
                    loaduserfrmNG.loUsrLDDetails.grpldbankdetails.Enabled = True
                    loaduserfrmNG.loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = True
                    If scmbregid = 2 Or scmbregid = 3 Then 'CDSL Regid=2,3
                        ' For 2 or 3, every CDSL bank field, including the account type and
                        ' currency, is blanked and unlocked.
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.lecdslcurrency.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Enabled = True
                    ElseIf scmbregid = 6 Or scmbregid = 7 Then
                        ' For 6 or 7, the CDSL and NSDL text fields are blanked, but the account
                        ' types keep "Saving Account" and the currency keeps "CUR1".
                        ' Enablecdslbankdetails(True) at the end reverses the earlier False call.
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ""
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Text = "Saving Account"
                        loaduserfrmNG.loUsrCDSLDetails.lecdslcurrency.Text = "CUR1"
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Enabled = True
                        loaduserfrmNG.loUsrCDSLDetails.lecdsldivibankactype.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlshortname.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Text = "Saving Account"
                        loaduserfrmNG.Enablecdslbankdetails(True)
                    ElseIf scmbregid = 4 Or scmbregid = 5 Then
                        ' For 4 or 5, the NSDL bank fields are unlocked and blanked, including the
                        ' account type, which the 6 or 7 block leaves set.
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Enabled = True
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlshortname.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankaddress1.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.ctxtnsdlbankname.Text = ""
                        loaduserfrmNG.loUsrNSDLDetails.lensdlbankactype.Text = ""
                    End If
                End If
                ' Runs after either branch, so the general-information tab is shown whether the
                ' box was ticked or unticked.
                tbPage.SelectedTabPage = tabgeneralinfo
            Else
                ' When loaduserfrmNG.sdefaultvalue is blank, the grids are switched off through
                ' EnableDisablegrids(False) and no field is filled or cleared, whatever the box's
                ' new state.
                loaduserfrmNG.EnableDisablegrids(False)
            End If
        Catch ex As Exception
            ' Passes the exception to ShowError with Nothing as the second argument. Fields
            ' changed before the failure are not rolled back.
            ShowError(ex, Nothing)
        End Try
    End Sub

#End Region
End Class
