' Sends one customer's address and contact change to up to three back-end procedures, chosen by
' the request type. HitWebService first turns the request type into three local flags, clearing
' any whose block setting or PAN check rules it out. It then builds each request as an ArrayList
' of "[tag]value" strings read from the form's controls and passes it to
' clsReadDB.ExecDataSetProcedureTransactionReturnString. The three sends run in a fixed order
' (UpdateLdAddress, UpdateCDSLAddress, UPDATENSDLADDRESS), and the first failed reply stops the
' rest. Option Compare Text makes every "=" and "<>" string test here case-insensitive, including
' the "ALLMOB" and "01" checks.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports System.Math
Imports DevExpress.XtraEditors
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns True only when every selected send replies with a code starting "01". It returns the
    ''' Boolean default False on the maintenance exit and when an exception goes to the Catch. A
    ''' failed reply shows the server text and returns False at once, and this method never reverts
    ''' a send that already succeeded.
    ''' </summary>
    Private Function HitWebService(ByVal iCmmCustomerId As Integer, ByVal iRequestTypeId As Integer) As Boolean
        Try
            ' The three flags are reset on each call, so a value left from an earlier customer
            ' cannot start a send that this request type does not ask for.
            flagLD = False
            flagNSDL = False
            flagCDSL = False

            ' Request types act as a three-bit mask: 1 selects the first send, 2 the second and 4
            ' the third, and sums combine them. For example, type 6 (2+4) passes the blocks at 24
            ' and 38 but not this one, so flagLD stays False.
            If iRequestTypeId = 1 Or iRequestTypeId = 3 Or iRequestTypeId = 5 Or iRequestTypeId = 7 Then
                ' Even when the request type includes it, the first send is switched off when
                ' gsClientCode is "1". Any other client code enables it.
                Select Case gsClientCode
                    Case "1"
                        flagLD = False
                    Case Else
                        flagLD = True
                End Select
            End If
            If iRequestTypeId = 2 Or iRequestTypeId = 3 Or iRequestTypeId = 6 Or iRequestTypeId = 7 Then
                ' If GenerateCGLPan for this customer returns False, the user is warned and
                ' flagNSDL stays False. The other two sends can still go ahead.
                If Not (GenerateCGLPan(iCmmCustomerId)) Then
                    Dim hr As DialogResult = XtraMessageBox.Show("Pan Not Marked In CGL")
                    flagNSDL = False
                Else
                    ' A block set to "1" here also disables cmdTransmit. Nothing in this method
                    ' turns it back on, so it stays disabled after the call.
                    If gsNsdlBlock = "1" Or gsDpBlock = "1" Then
                        flagNSDL = False
                        cmdTransmit.Enabled = False
                    Else
                        flagNSDL = True
                    End If
                End If
            End If

            ' Same mask test for the third send: types 4, 5, 6 and 7 reach it, and a "1" in
            ' gsCdslBlock or gsDpBlock blocks it.
            If iRequestTypeId = 4 Or iRequestTypeId = 5 Or iRequestTypeId = 6 Or iRequestTypeId = 7 Then
                If gsCdslBlock = "1" Or gsDpBlock = "1" Then
                    flagCDSL = False
                    cmdTransmit.Enabled = False
                Else
                    flagCDSL = True
                End If
            End If

            ' This environment code ends the method before anything is sent, even if flags were
            ' set above. The function then returns its default False, so callers see it as a
            ' failure.
            If CLIENT_ENVIRONMENT = "3001" Then
                WaitForm.Instance("Please Wait Request Processing...!", Nothing) = False
                XtraMessageBox.Show("Web Service Under Maintenance.", "Close" + Text, MessageBoxButtons.OK)
                Exit Function
            End If

            ' Builds the full request from every tab of the form: general, CDSL, NSDL, family, GST
            ' and personal fields. It is the only list that carries iChangeId and iRequestType.
            If flagLD Then
                Dim sOptionVal = IIf(chkldAddressFlag.Checked, "1", "0")

                Dim sBackRequest As String

                ' The first element is a bare name with no brackets. Each later element joins a
                ' bracketed tag and its value with no separator, so a blank control sends just the
                ' tag.
                Dim arrSQLLD = New ArrayList
                arrSQLLD.Add("UpdateAddress")
                ' This tag is sent with no value.
                arrSQLLD.Add("[iChangeId]")
                arrSQLLD.Add("[ivCmmCustomerId]" & iCmmCustomerId)
                arrSQLLD.Add("[iRequestType]" & iRequestTypeId)
                arrSQLLD.Add("[vcLdAddressFlag]" & sOptionVal)

                arrSQLLD.Add("[vcGenAddressLine1]" + ctxtGenpermline1.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenAddressLine2]" + ctxtGenpermline2.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenAddressLine3]" + ctxtGenpermline3.Text.ToString().Trim())


                arrSQLLD.Add("[vcGenState]" + leGenpermstate.Text.ToString().Trim())

                arrSQLLD.Add("[vcGenCity]" + ctxtGenpermcity.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenCountry]" + ctxtGenpermcountry.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenPin]" + ctxtGenpermpin.Text.ToString().Trim())

                arrSQLLD.Add("[vcCorreAddressLine1]" + ctxtGencorreline1.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreAddressLine2]" + ctxtGencorreline2.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreAddressLine3]" + ctxtGencorreline3.Text.ToString().Trim())


                arrSQLLD.Add("[vcCorreState]" + leGencorrestate.Text.ToString().Trim())

                arrSQLLD.Add("[vcCorreCity]" + ctxtGencorrecity.Text.ToString().Trim())

                arrSQLLD.Add("[vcCorreCountry]" + ctxtGencorrecountry.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorrePin]" + ctxtGencorrepin.Text.ToString().Trim())

                ' Each check box becomes "1" when checked and "0" otherwise, added right after its
                ' tag.
                arrSQLLD.Add("[vcContactFlag]" & IIf(chkldContactFlag.Checked, "1", "0"))

                arrSQLLD.Add("[vcGenOffice]" + ctxtGenisdstdno.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenFax]" + ctxtGenResno.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenMobile]" + ctxtGenMobileNo.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenTelePhone]" + ctxtGenOfficeno.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenFaxNo]" + ctxtGenFax.Text.ToString().Trim())

                Dim sEmailFlag = IIf(chkldEmailFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcEmailFlag]" & sEmailFlag)

                arrSQLLD.Add("[vcGenEmail]" + ctxtGencorreemail.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenCXEmail]" + ctxtldccemailaddress.Text.ToString().Trim())
                arrSQLLD.Add("[vcGenBCCemail]" + ctxtldbccemailaddress.Text.ToString().Trim())

                arrSQLLD.Add("[vcGenReferredBy]" + ctxtGenReferredby.Text.ToString().Trim())
                ' From here the list repeats the CDSL tab's fields, read from the same controls
                ' that the second request uses at 283–334.
                Dim sAddressFlagCds = IIf(chkcdslAddressFlag.Checked, "1", "0")

                arrSQLLD.Add("[vcAddressFlag]" & sAddressFlagCds)

                arrSQLLD.Add("[vcPerAddressLine1]" + ctxtcdslpermanentaddr1.Text.ToString().Trim())
                arrSQLLD.Add("[vcPerAddressLine2]" + ctxtcdslpermanentaddr2.Text.ToString().Trim())
                arrSQLLD.Add("[vcPerAddressLine3]" + ctxtcdslpermanentaddr3.Text.ToString().Trim())

                arrSQLLD.Add("[vcPerState]" + ctxtcdslpermanentstate.Text.ToString().Trim())

                arrSQLLD.Add("[vcPerCity]" + ctxtcdslpermanentcity.Text.ToString().Trim())
                arrSQLLD.Add("[vcPerCountry]" + lecdslpermanentcountry.Text.ToString().Trim())
                arrSQLLD.Add("[vcPerPin]" + ctxtcdslpermanentpin.Text.ToString().Trim())

                ' The tags vcCorreAddressLine1–3, vcCorreState, vcCorreCity, vcCorreCountry,
                ' vcCorrePin and vcContactFlag were already added with general-tab values above.
                ' Both copies stay in the list in the order added.
                arrSQLLD.Add("[vcCorreAddressLine1]" + ctxtcdslcorraddress1.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreAddressLine2]" + ctxtcdslcorraddress2.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreAddressLine3]" + ctxtcdslcorraddress3.Text.ToString().Trim())

                arrSQLLD.Add("[vcCorreState]" + ctxtcdslcorrstate.Text.ToString().Trim())

                arrSQLLD.Add("[vcCorreCity]" + ctxtcdslcorrcity.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreCountry]" + lecdslcorrcountry.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorrePin]" + ctxtcdslcorrpincode.Text.ToString().Trim())

                Dim sCDSLContact = IIf(chkcdslContactDetails.Checked, "1", "0")

                arrSQLLD.Add("[vcContactFlag]" & sCDSLContact)

                ' These three tags carry no value here and again in the second request at 311–316.
                arrSQLLD.Add("[vcPerTelephone]")
                arrSQLLD.Add("[vcPerFax]")

                arrSQLLD.Add("[vcPerFaxNo]" + ctxtcdslperfax.Text.ToString().Trim())
                arrSQLLD.Add("[vcEmailForTransaction]" + ctxtcdslEmailforSMS.Text.ToString().Trim())
                arrSQLLD.Add("[vcGeneralInstruction]")
                arrSQLLD.Add("[vcCorreTelePhone]" + ctxtcdslcorrtelephone.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreFaxNo]" + ctxtcdslcorrfax.Text.ToString().Trim())
                arrSQLLD.Add("[vcCorreEmailId]" + ctxtcdslcorremail.Text.ToString().Trim())

                Dim sCDSLForeign = IIf(chkCDSLForeign.Checked, "1", "0")


                arrSQLLD.Add("[vcForeignFlag]" & sCDSLForeign)
                arrSQLLD.Add("[vcForeignAddressLine1]" + ctxtcdslforeignaddress1.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignAddressLine2]" + ctxtcdslforeignaddress2.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignAddressLine3]" + ctxtcdslforeignaddress3.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignState]" + ctxtcdslforeignstate.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignCity]" + ctxtcdslforeigncity.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignCountry]" + ctxtcdslforeigncountry.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignZip]" + ctxtcdslforeignzip.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignPhone]" + ctxtcdslforeignphone.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignFax]" + ctxtcdslforeignfax.Text.ToString().Trim())

                ' The NSDL tab's fields start here. vcAddressFlag, vcForeignFlag and
                ' vcForeignAddressLine1–3 repeat tags already used in the CDSL section.
                Dim sForeignFlagNSDL = IIf(chkNSDLAddressFlag.Checked, "1", "0")

                arrSQLLD.Add("[vcAddressFlag]" & sForeignFlagNSDL)
                arrSQLLD.Add("[vcAddressLine1]" + ctxtnsdladdress1.Text.ToString().Trim())
                arrSQLLD.Add("[vcAddressLine2]" + ctxtnsdladdress2.Text.ToString().Trim())
                arrSQLLD.Add("[vcAddressLine3]" + ctxtnsdladdress3.Text.ToString().Trim())

                arrSQLLD.Add("[vcCity]" + ctxtnsdlcity.Text.ToString().Trim())
                arrSQLLD.Add("[vcPin]" + ctxtnsdlpin.Text.ToString().Trim())
                arrSQLLD.Add("[vcTelePhone]" + ctxtnsdltelephone.Text.ToString().Trim())
                arrSQLLD.Add("[vcFax]" + ctxtnsdlfax.Text.ToString().Trim())
                arrSQLLD.Add("[vcMobile]" + ctxtnsdlmobile.Text.ToString().Trim())
                arrSQLLD.Add("[vcEmail]" + ctxtnsdlemail.Text.ToString().Trim())

                Dim sNSDLForeignAddFlag = IIf(chkNSDLForeignAddFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcForeignFlag]" & sNSDLForeignAddFlag)

                arrSQLLD.Add("[vcForeignAddressLine1]" + ctxtnsdlforeignaddress1.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignAddressLine2]" + ctxtnsdlforeignaddress2.Text.ToString().Trim())
                arrSQLLD.Add("[vcForeignAddressLine3]" + ctxtnsdlforeignaddress3.Text.ToString().Trim())
                arrSQLLD.Add("[vcNsdlForeignCity]" + ctxtnsdlforeigncity.Text.ToString().Trim())
                arrSQLLD.Add("[vcNsdlForeignPin]" + ctxtnsdlforeignpin.Text.ToString().Trim())
                arrSQLLD.Add("[vcNsdlForeignPhone]" + ctxtnsdlforeignphone.Text.ToString().Trim())
                arrSQLLD.Add("[vcNsdlForeignFax]" + ctxtnsdlforeignfax.Text.ToString().Trim())

                arrSQLLD.Add("[vcMobileVerified]")

                Dim sMobileVerify = IIf(chkldMobileVerifyFlag.Checked, "1", "0")
                Dim sEmailVerify = IIf(chkldEmailVerifyFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcMobileVerifiedFlag]" & sMobileVerify)
                arrSQLLD.Add("[vcEmailVerifiedFlag]" & sEmailVerify)

                arrSQLLD.Add("[vcEmailFamily]" + leldEmailFamily.Text.ToString().Trim())
                arrSQLLD.Add("[vcMobileFamily]" + leldmobilefamily.Text.ToString().Trim())

                Dim sStatementFamily = IIf(chkldFamilyFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcStatementFamilyFlag]" & sStatementFamily)

                Dim sDetails = IIf(chkldOtherDetailsFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcOtherDetailsFlag]" & sDetails)

                ' EditValue.ToString() throws when the lookup has no value (Nothing). The
                ' exception goes to the Catch, so nothing from this list is sent and the method
                ' returns False. The same applies to the EditValue reads at 257, 258 and 260.
                arrSQLLD.Add("[vcAnnualIncome]" + lefhkraAnnualIncome.EditValue.ToString().Trim())

                Dim sTncDetails = IIf(chkldeconfirmation.Checked, "1", "0")
                arrSQLLD.Add("[vcTncDetails]" & sTncDetails)

                ' The "yyyy-MMM-dd" format writes the month as an abbreviated name in the current
                ' culture, not as a number. A second dtNetWorth entry from ddincomedate is added
                ' at 253.
                arrSQLLD.Add("[dtNetWorth]" + ddpfhkranetworthdt.DateTime.ToString("yyyy-MMM-dd"))


                Dim sAllwSmsFlag = IIf(chkcdslallwsms.Checked, "1", "0")
                arrSQLLD.Add("[vcAllwSms]" & sAllwSmsFlag)

                ' bNsdlAddressFlag is a class field set outside this method, not a control on the
                ' form, so it reflects whatever state it was left in.
                Dim sAddressFlagNdsl = IIf(bNsdlAddressFlag, "1", "0")
                arrSQLLD.Add("[vcAddressFlagNSDL]" & sAddressFlagNdsl)

                Dim sGstFlag = IIf(chkldGSTflag.Checked, "1", "0")
                arrSQLLD.Add("[vcGSTFlag]" & sGstFlag)

                arrSQLLD.Add("[vcServiceBranch]" + leservicebranch.Text.ToString.Trim())
                arrSQLLD.Add("[vcGstNumber]" + ctxtgstnumber.Text.ToString.Trim())

                Dim sCdslGstFlag = IIf(chkcdslGSTflag.Checked, "1", "0")
                arrSQLLD.Add("[vcCDSLGSTFlag]" & sCdslGstFlag)
                arrSQLLD.Add("[vcCdslBranch]" + lecdslservicebranch.Text.ToString.Trim())
                arrSQLLD.Add("[vcCdslGST]" + ctxtcdslGstNumber.Text.ToString.Trim())

                Dim sNsdlGstFlag = IIf(chknsdlGSTflag.Checked, "1", "0")
                arrSQLLD.Add("[vcNsdlGSTFlag]" & sNsdlGstFlag)
                arrSQLLD.Add("[vcNsdlBranch]" + lensdlservicebranch.Text.ToString().Trim())
                arrSQLLD.Add("[vcNsdlGst]" + ctxtnsdlGstNumber.Text.ToString.Trim())

                arrSQLLD.Add("[vcNsdlDematState]" + lensdlstate.Text.ToString.Trim())
                arrSQLLD.Add("[vcNsdlForeignState]" + lensdlforeignstate.Text.ToString.Trim())

                arrSQLLD.Add("[vcCdslFamilyEmail]" + lecdslEmailFamily.Text.ToString.Trim())
                arrSQLLD.Add("[vcCdslFamilyMobile]" + lecdslmobilefamily.Text.ToString.Trim())

                Dim sCdslfamily = IIf(chkcdslFamilyFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcCdslFamilyFlag]" & sCdslfamily)

                arrSQLLD.Add("[vcMobileAuthPerson]" + ctxtmobileauthperson.Text.ToString.Trim())
                arrSQLLD.Add("[vcEmailAuthPerson]" + ctxtemailauthperson.Text.ToString.Trim())
                ' Val reads only the leading digits, so "12x" becomes 12 and an empty box becomes
                ' 0. This tag therefore always carries a number, never blank text.
                arrSQLLD.Add("[vcCorreIsdCode]" & Val(ctxtcdslcorrisdcode.Text.Trim()))
                arrSQLLD.Add("[vcCorreMobile2]" + ctxtcdslmobile2.Text.Trim())
                arrSQLLD.Add("[vcCorreMobile3]" + ctxtcdslmobile3.Text.Trim())
                Dim sSmart = IIf(chkSmartRegIndicator.Checked, "1", "0")
                arrSQLLD.Add("[vcSmartRegSubscriptionFlag]" & sSmart)

                ' Convert.ToString turns a Nothing EditValue into "", so both an empty and a
                ' missing CAS mode are sent as "ALLMOB".
                arrSQLLD.Add("[vcCasModeMobile]" & IIf(Convert.ToString(leCasMode.EditValue).Trim() = "", "ALLMOB", Convert.ToString(leCasMode.EditValue)))
                ' OrElse short-circuits, so ToString is not called on Nothing. A missing value, or
                ' "ALLMOB" in any letter case (Option Compare Text), is sent as 0. Any other value
                ' is sent as it stands.
                arrSQLLD.Add("[vcAnnualReport]" & IIf(IsNothing(leAnnualReport.EditValue) OrElse leAnnualReport.EditValue.ToString() = "ALLMOB", 0, leAnnualReport.EditValue))

                Dim sStatementFlag = IIf(chkStatementFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcStatementFlag]" & sStatementFlag)
                Dim sRTAEmailFlag = IIf(chkRTAEmailFlag.Checked, "1", "0")
                arrSQLLD.Add("[vcRtaEmailFlag]" & sRTAEmailFlag)
                Dim sOtherDetailsFlag = IIf(chkOtherDetails.Checked, "1", "0")
                arrSQLLD.Add("[vcOtherPersonalDetailsFlag]" & sOtherDetailsFlag)
                ' The second dtNetWorth entry comes from a different date control than the one at
                ' 202. Both entries are sent.
                arrSQLLD.Add("[dtNetWorth]" + ddincomedate.DateTime.ToString("yyyy-MMM-dd"))

                arrSQLLD.Add("[vcNetWorth]" + ctxtnetworth.Text.Trim())

                arrSQLLD.Add("[vcNsdlAnnualIncome]" + leNSDLAnnualIncome.EditValue.ToString())
                arrSQLLD.Add("[vcCdslAnnualIncome]" + leCDSLAnnualIncome.EditValue.ToString())

                arrSQLLD.Add("[vcFatherSpouseFlag]" + leFatherSpouseFlag.EditValue.ToString())
                arrSQLLD.Add("[vcFatherSpousePrefix]" + leFatherSpousePrefix.Text.Trim().ToString())
                arrSQLLD.Add("[vcFatherName]" + ctxtGenfathername.Text.Trim().ToString())
                arrSQLLD.Add("[vcMotherName]" + ctxtmothername.Text.Trim().ToString())
                arrSQLLD.Add("[vcCdslFaName]" + ctxtcdslfatherhusbandname.Text.Trim().ToString())
                arrSQLLD.Add("[vcNsdlFaName]" + ctxtnsdlfatherhusband.Text.Trim().ToString())

                ' The procedure name, the parameter list, the service URL, the user ID and the
                ' first company code are passed together. The reply is expected to be a string
                ' whose first two characters are a status code.
                sBackRequest = CStr(clsReadDB.ExecDataSetProcedureTransactionReturnString("UpdateLdAddress", arrSQLLD, gsServiceUrl, gnUserID, gsCompanyCodes(0), 1L))
                ' The wait form is set to False before the reply is checked, so it is cleared on
                ' the success and failure paths alike.
                WaitForm.Instance("Please Wait Request Processing...!", Nothing) = False
                ' Only the code "01" counts as success, and everything after the first two
                ' characters is shown as the error text. A reply shorter than two characters, or a
                ' Nothing reply, throws and ends in the Catch with a False result.
                If sBackRequest.Substring(0, 2) <> "01" Then
                    Dim hr As DialogResult = XtraMessageBox.Show(sBackRequest.Substring(2), "Close" + Text, MessageBoxButtons.OK)
                    Return False
                End If
            End If

            ' This send needs gsDpBlock to be exactly "0", not just different from "1". With an
            ' empty gsDpBlock, for example, flagNSDL can be True at 33, yet this block is still
            ' skipped.
            If flagNSDL And gsDpBlock = "0" Then

                Dim sCdslBackRequest As String

                Dim arrSQLCDSLONLY = New ArrayList
                arrSQLCDSLONLY.Add("UpdateAddress")
                ' Unlike the first list, this one omits iChangeId and iRequestType and carries
                ' only the customer id plus the CDSL tab's fields.
                arrSQLCDSLONLY.Add("[ivCmmCustomerId]" & iCmmCustomerId)

                Dim sAddressFlagCds = IIf(chkcdslAddressFlag.Checked, "1", "0")

                arrSQLCDSLONLY.Add("[vcAddressFlag]" & sAddressFlagCds)

                arrSQLCDSLONLY.Add("[vcPerAddressLine1]" + ctxtcdslpermanentaddr1.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcPerAddressLine2]" + ctxtcdslpermanentaddr2.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcPerAddressLine3]" + ctxtcdslpermanentaddr3.Text.ToString().Trim())

                arrSQLCDSLONLY.Add("[vcPerState]" + ctxtcdslpermanentstate.Text.ToString().Trim())

                arrSQLCDSLONLY.Add("[vcPerCity]" + ctxtcdslpermanentcity.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcPerCountry]" + lecdslpermanentcountry.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcPerPin]" + ctxtcdslpermanentpin.Text.ToString().Trim())

                arrSQLCDSLONLY.Add("[vcCorreAddressLine1]" + ctxtcdslcorraddress1.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCorreAddressLine2]" + ctxtcdslcorraddress2.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCorreAddressLine3]" + ctxtcdslcorraddress3.Text.ToString().Trim())

                arrSQLCDSLONLY.Add("[vcCorreState]" + ctxtcdslcorrstate.Text.ToString().Trim())

                arrSQLCDSLONLY.Add("[vcCorreCity]" + ctxtcdslcorrcity.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCorreCountry]" + lecdslcorrcountry.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCorrePin]" + ctxtcdslcorrpincode.Text.ToString().Trim())

                Dim sCDSLContact = IIf(chkcdslContactDetails.Checked, "1", "0")

                arrSQLCDSLONLY.Add("[vcContactFlag]" & sCDSLContact)

                arrSQLCDSLONLY.Add("[vcPerTelephone]")
                arrSQLCDSLONLY.Add("[vcPerFax]")

                arrSQLCDSLONLY.Add("[vcPerFaxNo]" + ctxtcdslperfax.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcEmailForTransaction]" + ctxtcdslEmailforSMS.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcGeneralInstruction]")
                arrSQLCDSLONLY.Add("[vcCorreTelePhone]" + ctxtcdslcorrtelephone.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCorreFaxNo]" + ctxtcdslcorrfax.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCorreEmailId]" + ctxtcdslcorremail.Text.ToString().Trim())

                Dim sCDSLForeign = IIf(chkCDSLForeign.Checked, "1", "0")

                arrSQLCDSLONLY.Add("[vcForeignFlag]" & sCDSLForeign)

                arrSQLCDSLONLY.Add("[vcForeignAddressLine1]" + ctxtcdslforeignaddress1.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignAddressLine2]" + ctxtcdslforeignaddress2.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignAddressLine3]" + ctxtcdslforeignaddress3.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignState]" + ctxtcdslforeignstate.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignCity]" + ctxtcdslforeigncity.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignCountry]" + ctxtcdslforeigncountry.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignZip]" + ctxtcdslforeignzip.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcForeignPhone]" + ctxtcdslforeignphone.Text.ToString().Trim())

                arrSQLCDSLONLY.Add("[vcForeignFax]" + ctxtcdslforeignfax.Text.ToString().Trim())

                ' The value comes from the general tab's chkldOtherDetailsFlag, the same control
                ' used for this tag in the first list.
                Dim sDetails = IIf(chkldOtherDetailsFlag.Checked, "1", "0")
                arrSQLCDSLONLY.Add("[vcOtherDetailsFlag]" & sDetails)

                Dim sAllwSmsFlag = IIf(chkcdslallwsms.Checked, "1", "0")

                arrSQLCDSLONLY.Add("[vcAllwSms]" & sAllwSmsFlag)
                Dim sAddressFlagNdsl = IIf(bNsdlAddressFlag, "1", "0")
                arrSQLCDSLONLY.Add("[vcAddressFlagNSDL]" & sAddressFlagNdsl)

                Dim sCdslGstFlag = IIf(chkcdslGSTflag.Checked, "1", "0")

                arrSQLCDSLONLY.Add("[vcCDSLGSTFlag]" & sCdslGstFlag)
                arrSQLCDSLONLY.Add("[vcCdslBranch]" + lecdslservicebranch.Text.ToString().Trim())
                arrSQLCDSLONLY.Add("[vcCdslGST]" + ctxtcdslGstNumber.Text.ToString.Trim())

                arrSQLCDSLONLY.Add("[vcCdslFamilyEmail]" + lecdslEmailFamily.Text.ToString.Trim())
                arrSQLCDSLONLY.Add("[vcCdslFamilyMobile]" + lecdslmobilefamily.Text.ToString.Trim())
                Dim sCdslfamily = IIf(chkcdslFamilyFlag.Checked, "1", "0")
                arrSQLCDSLONLY.Add("[vcCdslFamilyFlag]" & sCdslfamily)

                arrSQLCDSLONLY.Add("[vcCorreIsdCode]" & Val(ctxtcdslcorrisdcode.Text.Trim))
                arrSQLCDSLONLY.Add("[vcCorreMobile2]" + ctxtcdslmobile2.Text.Trim())
                arrSQLCDSLONLY.Add("[vcCorreMobile3]" + ctxtcdslmobile3.Text.Trim())

                Dim sSmart = IIf(chkSmartRegIndicator.Checked, "1", "0")
                arrSQLCDSLONLY.Add("[vcSmartRegSubscriptionFlag]" & sSmart)

                ' The CAS mode and annual report defaults follow the same rules as 244 and 245, so
                ' both requests carry matching values.
                arrSQLCDSLONLY.Add("[vcCasModeMobile]" & IIf(Convert.ToString(leCasMode.EditValue).Trim() = "", "ALLMOB", Convert.ToString(leCasMode.EditValue)))
                arrSQLCDSLONLY.Add("[vcAnnualReport]" & IIf(IsNothing(leAnnualReport.EditValue) OrElse leAnnualReport.EditValue.ToString() = "ALLMOB", 0, leAnnualReport.EditValue))

                Dim sStatementFlag = IIf(chkStatementFlag.Checked, "1", "0")
                arrSQLCDSLONLY.Add("[vcStatementFlag]" & sStatementFlag)
                Dim sRTAEmailFlag = IIf(chkRTAEmailFlag.Checked, "1", "0")
                arrSQLCDSLONLY.Add("[vcRtaEmailFlag]" & sRTAEmailFlag)
                Dim sOtherDetailsFlag = IIf(chkOtherDetails.Checked, "1", "0")
                arrSQLCDSLONLY.Add("[vcOtherPersonalDetailsFlag]" & sOtherDetailsFlag)

                ' The list is written to the request log before it is sent, so a send that fails
                ' or throws still leaves a log entry. Only this request is logged.
                WriteRequestLog("UpdateCDSLAddress", arrSQLCDSLONLY)
                ' The request runs under flagNSDL but is sent to the procedure named
                ' UpdateCDSLAddress.
                sCdslBackRequest = CStr(clsReadDB.ExecDataSetProcedureTransactionReturnString("UpdateCDSLAddress", arrSQLCDSLONLY, gsServiceUrl, gnUserID, gsCompanyCodes(0), 1L))
                WaitForm.Instance("Please Wait Request Processing...!", Nothing) = False
                ' The reply is checked the same way as at 269, and a failure here stops the third
                ' send from running.
                If sCdslBackRequest.Substring(0, 2) <> "01" Then
                    XtraMessageBox.Show(sCdslBackRequest.Substring(2), "Close" + Text, MessageBoxButtons.OK)
                    Return False
                End If
            End If

            ' As at 275, this needs gsDpBlock to be exactly "0". It runs under flagCDSL and sends
            ' to UPDATENSDLADDRESS.
            If flagCDSL And gsDpBlock = "0" Then

                Dim sNsdlBackRequest As String
                Dim arrSQLNSDLONLY = New ArrayList

                arrSQLNSDLONLY.Add("UpdateAddress")
                ' This short list carries only the trimmed BO id from ctxtNsdlBoId, an empty
                ' iTrType and the customer id. No address fields are included.
                arrSQLNSDLONLY.Add("[vcNsdlBoId]" + ctxtNsdlBoId.Text.Trim())
                arrSQLNSDLONLY.Add("[iTrType]")
                arrSQLNSDLONLY.Add("[ivCmmCustomerId]" & iCmmCustomerId)

                ' Same call pattern as the first two sends, with the reply checked right after on
                ' the "01" prefix.
                sNsdlBackRequest = CStr(clsReadDB.ExecDataSetProcedureTransactionReturnString("UPDATENSDLADDRESS", arrSQLNSDLONLY, gsServiceUrl, gnUserID, gsCompanyCodes(0), 1L))
                WaitForm.Instance("Please Wait Request Processing...!", Nothing) = False
                If sNsdlBackRequest.Substring(0, 2) <> "01" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(sNsdlBackRequest.Substring(2), "Close" + Text, MessageBoxButtons.OK)
                    Return False
                End If

            End If
            ' This point is reached only when every send that ran returned "01", or when none was
            ' selected. A request type whose flags are all cleared still returns True with nothing
            ' sent.
            Return True

        Catch ex As Exception
            ' HandleError receives the exception and the function falls through to its default
            ' False. A throw after an earlier successful send leaves that send in place.
            HandleError(ex, Nothing)
        End Try
    End Function

End Class
