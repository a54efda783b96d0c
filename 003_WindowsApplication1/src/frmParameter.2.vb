' Loads one company's stored parameter settings, and the lookups that go with them, from the
' service into the controls of the parameter form. Each query first calls
' CCMWCFService.getParameter with an index from 1 to 5. The string it returns goes to
' GetCompanyRelatedParameterData or LoadCheckTree, which yields a DataTable, and only row 0 of the
' company table is read. Flag columns become checkbox states by comparison with constants in
' MainParameterLDCCMvalue or clientlevel, and Option Compare Text makes those string comparisons
' ignore case. Results are kept in the form fields dtGetCompanyDetails and
' dtGetCompanyBranchDetails and in the shared gdstreebranch table, and any exception stops the
' load at the point where it happened.
Option Compare Text
Imports DevExpress.XtraEditors
Imports TORVEDOR
Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the controls in a fixed order: the company row, then branch ticks, consolidated firms,
    ''' the JV import account, the JV branch tree and document paths, and last the tab selection. An
    ''' early Exit Sub, on an empty company row or on a failing branch status, leaves every later
    ''' step unfilled.
    ''' </summary>
    Private Sub GetCompanyDetails()
        Try

            Dim strStatus As String = ""

            ' Receives the status text from each LoadCheckTree call. Only the value after the
            ' branch query at index 2 is inspected; the later calls overwrite it without any
            ' check.
            Dim strError As String = ""

            Dim strCompanyAPPName As String = ""
            ' Index 1 selects the company query. The same variable is reused for indexes 2 to 5
            ' below, and each call overwrites it.
            strCompanyAPPName = CCMWCFService.getParameter(gConstParameter, 1, "", "", sFormName)


            ' Stored in a form-level field rather than a local, so the company row is still
            ' available after this method returns, and it is handed to LoadJVBranchTree further
            ' down.
            dtGetCompanyDetails = GetCompanyRelatedParameterData(strCompanyAPPName, sFormName)

            ' The row count is turned into a string and compared with 0, which VB converts back to
            ' a number, so this branch runs exactly when the table has no rows. Every later read
            ' uses Rows(0) only, so any extra rows are ignored.
            If dtGetCompanyDetails.Rows.Count.ToString = 0 Then
                strStatus = MessageFile.GetMessage(1330443).Description
                ShowMessage(strStatus)
                Exit Sub
            End If

            ' Flag pattern used throughout: the trimmed column value is compared with a constant,
            ' and IIf yields 1 or 0, which converts to True or False for Checked. Because IIf is
            ' an ordinary function, both result arguments are always evaluated.
            chkGetLdClientCode.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.IntegrationSetting)) = IntegrationSetting.GetLDClientCode, 1, 0)


            ' The third-party and direct CDSL choices come from separate columns, and each box is
            ' ticked independently, so nothing in this load stops more than one of them being
            ' checked.
            ChkThirdPartySoftware.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ThirdPartySoftware)) = MainParameterLDCCMvalue.ThirdPartySoftware, 1, 0)

            ChkThirdPartyDPCDSLSoftware.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ThirdPartyDPSoftwareCDSL)) = MainParameterLDCCMvalue.ThirdPartyDPSoftwareCDSL, 1, 0)

            ChkDirectCDSL.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.DirectCDSL)) = MainParameterLDCCMvalue.DirectCDSL, 1, 0)

            ChkCDSLBackOffice.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLBackOffice)) = MainParameterLDCCMvalue.CDSLBackOffice, 1, 0)


            ' Text pattern used throughout: a DBNull column shows
            ' MainParameterLDCCMvalue.SpaceValue, and any other value shows the trimmed text. IIf
            ' still evaluates the Trim branch for DBNull, where ToString gives an empty string, so
            ' that evaluation does not throw. This box is filled from the DummyValue column.
            ctxtCDSLBSEDPID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.DummyValue)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.DummyValue).ToString))
            ctxtcdslBSEBENID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLBSEBENID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLBSEBENID).ToString))

            ctxtCDSLNSEDPID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEDPID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEDPID).ToString))
            ctxtCDSLNSEBENID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEBENID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEBENID).ToString))
            ctxtCDSLNSEFDPID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEFDPID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEFDPID).ToString))
            ctxtCDSLNSEFBENID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEFBENID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSEFBENID).ToString))

            nchkFrankingVerify.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FrankingVerification)) = MainParameterLDCCMvalue.FrankingVerification, 1, 0)

            nchkCompanySpecific.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CompanySpecific)) = MainParameterLDCCMvalue.CompanySpecific, 1, 0)

            nchkAllowAll.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.AllowAll)) = MainParameterLDCCMvalue.AllowAll, 1, 0)
            ' ctxtSeriesCode is filled from the NCDEXPartyCode column, following the same DBNull
            ' pattern.
            ctxtSeriesCode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.NCDEXPartyCode)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.NCDEXPartyCode).ToString))

            nchkPartnerShipetc.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PartnerShipetc)) = MainParameterLDCCMvalue.PartnerShipetc, 1, 0)

            ' Writing .ToString.Trim gives the same text as Trim(.ToString) in the neighbouring
            ' lines.
            ctxtcdslposcode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLPOSCODE)), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLPOSCODE).ToString.Trim)
            ctxtnsdlposcode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.NSDLPOSCODE)), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.NSDLPOSCODE).ToString.Trim)

            nChkPankChecking.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.nChkPankChecking)) = MainParameterLDCCMvalue.nChkPankChecking, 1, 0)

            ' There is no DBNull test here. A DBNull value becomes an empty string through
            ' ToString, so the box is cleared rather than given SpaceValue.
            ctxtDefaultFirm.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.DefaultFirm).ToString.Trim

            nchkAssignDummySetting.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.nchkAssignDummySetting)) = MainParameterLDCCMvalue.nchkAssignDummySetting, 1, 0)

            chkThirdPartyNSDLSoftware.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.chkThirdPartyNSDLSoftware)) = MainParameterLDCCMvalue.chkThirdPartyNSDLSoftware, 1, 0)

            chkDirecttoNSDL.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.chkDirecttoNSDL)) = MainParameterLDCCMvalue.chkDirecttoNSDL, 1, 0)

            chkNSDLBackOffice.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.chkNSDLBackOffice)) = MainParameterLDCCMvalue.chkNSDLBackOffice, 1, 0)

            ' The NSDL DP and beneficiary ID boxes read columns whose names begin with CDSLNSDL,
            ' using the same DBNull-to-SpaceValue pattern as the CDSL boxes above.
            ctxtNSDLBSEDPID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLBSEDPID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLBSEDPID).ToString))

            ctxtNSDLBENID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLBSEBENID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLBSEBENID).ToString))

            ctxtNSDLNSEDPID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEDPID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEDPID).ToString))

            ctxtNSDLNSEBENID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEBENID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEBENID).ToString))

            ctxtNSDLNSEFDPID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEFDPID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEFDPID).ToString))
            ctxtNSDLNSEFBENID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEFBENID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.CDSLNSDLNSEFBENID).ToString))
            nckAutoGenerateCode.Checked = IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.AutoGenerateCode)) = MainParameterLDCCMvalue.AutoGenerateCode, 1, 0)
            ' FromToYear is split by position: characters 0 to 3 go to the from-year box and
            ' characters 5 to 8 go to the to-year box. A value shaped like 1111-2222 therefore
            ' yields 1111 and 2222, and index 4 is skipped. A value shorter than 9 characters
            ' makes Substring throw, which ends the load in the Catch.
            ntxtFromYear.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FromToYear).ToString.Substring(0, 4)
            ntxtToYear.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FromToYear).ToString.Substring(5, 4)
            ' CheckState takes the 1 or 0 as CheckState.Checked or CheckState.Unchecked, so these
            ' lines never produce the indeterminate state.
            nChkMultiFirm.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.MultipleFirm)) = MainParameterLDCCMvalue.MultipleFirm, 1, 0))
            cChkMarginacbyterminalcode.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.MarginCBTC)) = MainParameterLDCCMvalue.MarginCBTC, 1, 0))
            ctxtmarginalacprefixsuffix.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.Marginalacprefixsuffix).ToString.Trim
            cChkignoredpupdationforMF.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ignoredupdationforMF)) = MainParameterLDCCMvalue.ignoredupdationforMF, 1, 0))
            ' Idle time, the auto-update path and the PAN checking details are copied with neither
            ' trimming nor a DBNull test; a DBNull value yields an empty box.
            ntxtidletime.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.IdleTime).ToString
            cchkPancheckinginldforucc.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PanCheckinginldforucc)) = MainParameterLDCCMvalue.PanCheckinginldforucc, 1, 0))
            ctxtautoupdatepath.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.AutoUpdateUNCPath).ToString
            chkcliententrythruinward.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ClientEntrythruInward)) = MainParameterLDCCMvalue.ClientEntrythruInward, 1, 0))
            ' FTP host, user ID and password follow the DBNull-to-SpaceValue pattern. The password
            ' is shown as stored, with no decryption call.
            ctxthostname.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpIP)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpIP).ToString))

            ctxtftpuserid.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpUID)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpUID).ToString))
            ctxtftpuserpassword.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpPassword)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpPassword).ToString))
            ctxtpanchecking.Text = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.detailsPanchecking).ToString
            ntxtportnumber.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpPort)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.FtpPort).ToString))
            ' The PDF password lookup receives its value through EditValue, so what it displays
            ' depends on that value matching an entry in the lookup's own data.
            lePDFPassword.EditValue = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PDFPassword)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PDFPassword).ToString))
            ntxtLDExcldDigits.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.LDStartWith)), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.LDStartWith).ToString))
            chkDisplayJVTab.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.DisplayJVTab)) = MainParameterLDCCMvalue.DisplayJVTab, 1, 0))
            ' chkReconfirmMobileEmail is driven by the SeperateMappingDeMapping column and
            ' constant.
            chkReconfirmMobileEmail.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.SeperateMappingDeMapping)) = MainParameterLDCCMvalue.SeperateMappingDeMapping, 1, 0))
            'KYC
            chkMobileMandatory.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.MobileMandatory)) = MainParameterLDCCMvalue.MobileMandatory, 1, 0))
            chkEmailMandatory.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.EmailMandatory)) = MainParameterLDCCMvalue.EmailMandatory, 1, 0))
            cchkbrokslabcheckermaker.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.EItemMaker)) = MainParameterLDCCMvalue.EItemMaker, 1, 0))
            chkReflectCommonBranch.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ReflectCommonBranch)) = MainParameterLDCCMvalue.ReflectCommonBranch, 1, 0))
            chkReflectBranchFamilyinMF.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ReflectBranchFamilyinMF)) = MainParameterLDCCMvalue.ReflectBranchFamilyinMF, 1, 0))
            ' The disclaimer column is trimmed and loaded as HTML into the SecurityDisclaimer
            ' editor, not as plain text.
            SecurityDisclaimer.SetHtmlText(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.SecurityDisclaimer)))

            chkusergrpsecurity.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.EgroupSecurityMandatory)) = MainParameterLDCCMvalue.EgroupSecurityMandatory, 1, 0))
            chkPswAlphanum.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PassWordPasswMandatory)) = MainParameterLDCCMvalue.PassWordPasswMandatory, 1, 0))

            chkpswUpperLower.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PassWordAtleastOneUpper)) = MainParameterLDCCMvalue.PassWordAtleastOneUpper, 1, 0))
            chkPswSpecialChar.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.PassWordSpecialChar)) = MainParameterLDCCMvalue.PassWordSpecialChar, 1, 0))
            ' The IsDBNull test here is applied to the ToString result, which is a String, so the
            ' SpaceValue branch is not taken and a DBNull BRANCH_NAME shows as an empty box. From
            ' here on, many columns are addressed by literal names rather than
            ' MainParameterZENSATRO members, so renaming a column means editing these strings.
            ctxtcommcompanycode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BRANCH_NAME").ToString), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)("BRANCH_NAME").ToString)
            cTxtDotExCompCode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DOT_EX_COMP_CODE").ToString), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)("DOT_EX_COMP_CODE").ToString)
            ' The LDAP auth flag uses the MainParameterLDCCMvalue comparison. The path and domain
            ' use the same ToString form of the null test as BRANCH_NAME.
            chkLDAPAuth.CheckState = CInt(IIf(Trim(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.chkLDAPAuth)) = MainParameterLDCCMvalue.chkLDAPAuth, 1, 0))
            ctxtLDAPPath.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ctxtLDAPPath).ToString), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ctxtLDAPPath).ToString)
            ctxtLDAPDomain.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ctxtLDAPDomain).ToString), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.ctxtLDAPDomain).ToString)
            cTxtReligHostName.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("RELIG_HOSTNAME").ToString), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)("RELIG_HOSTNAME").ToString)
            cTxtreligLoginUserID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("RELIG_USERID").ToString), MainParameterLDCCMvalue.SpaceValue, dtGetCompanyDetails.Rows(0)("RELIG_USERID").ToString)
            ' An empty or all-blank stored password clears the box. Any other value goes to
            ' CryptingEngine.Decrypt with the column name as the second argument, unlike PASSWORD
            ' further down, which uses clientlevel.ZENSATRODecryptKey.
            If dtGetCompanyDetails.Rows(0)("RELIG_PASSWORD").ToString.Trim = "" Then
                cTxtReligLoginPass.Text = ""
            Else
                cTxtReligLoginPass.Text = CryptingEngine.Decrypt(dtGetCompanyDetails.Rows(0)("RELIG_PASSWORD").ToString, "RELIG_PASSWORD")
            End If
            ' The port box is left empty when SERVER_PORT is empty or equals
            ' clientlevel.ZENSATRODefaultSpacePathValue; any other value is shown untrimmed. Or
            ' evaluates both comparisons.
            ntxtReligPortNumber.Text = IIf(dtGetCompanyDetails.Rows(0)("SERVER_PORT").ToString = "" Or dtGetCompanyDetails.Rows(0)("SERVER_PORT").ToString = clientlevel.ZENSATRODefaultSpacePathValue, "", dtGetCompanyDetails.Rows(0)("SERVER_PORT").ToString)
            ' From here, most flags compare the column text with clientlevel.ZENSATROValueYes
            ' without Trim, unlike the earlier flags that trim before comparing with
            ' MainParameterLDCCMvalue constants.
            ChkValidateEmailMobile.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("VALIDATE_EMAIL_MOBILE").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            'No Cyber Email
            ChkErrorMail.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("CyberError").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            'KRAAnonMandatory
            chkkranonmandatory.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("KRAANON").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkEnableFatca.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLEFATCA").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkEncryptCDSLFile.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENCRYPT_CDSLFILE").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkDummyMandatory.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("DUMMY_DP_MANDATORY").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkKraDocExport.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("KRA_DOC_EXPORT").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkDocFTPServerFlag.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("USE_KRA_DOC_SERVER").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ' The KRA document server host, FTP user, password and port are copied as text. The
            ' password is shown as stored, with no decryption step.
            ctxtDocHostName.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DOC_SERVER_NAME")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DOC_SERVER_NAME").ToString))
            ctxtDocFTPUserID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DOC_SERVER_FTPID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DOC_SERVER_FTPID").ToString))
            ctxtDocFTPUserPassword.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DOC_SERVER_FTPPWD")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DOC_SERVER_FTPPWD").ToString))
            ntxtDocPortNumber.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DOC_SERVER_PORT")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DOC_SERVER_PORT").ToString))
            'Modify & Verification Flag checking from CCM
            chkmodverifyfromccm.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("VERIFICATION_FLAG_MODULE").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ctxtmodifyverifyuserid.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DEAFULT_VERIFY_USERID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DEAFULT_VERIFY_USERID").ToString))
            chkboexportstaticuser.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_STATC_BO_EXP_ID").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ctxtboexpstaticuserid.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("STATC_BO_EXP_ID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("STATC_BO_EXP_ID").ToString))

            ' This flag compares with MainParameterLDCCMvalue.TRANS_AFTER_KRA rather than
            ' ZENSATROValueYes, so its stored "on" value follows that constant.
            ChkTransAfterKra.Checked = IIf(dtGetCompanyDetails.Rows(0)("TRANS_AFTER_KRA").ToString = MainParameterLDCCMvalue.TRANS_AFTER_KRA, 1, 0)
            ' The central KYC flag is followed by the FI, region, branch, IPV organisation and
            ' upload employee codes, each using the DBNull-to-SpaceValue pattern.
            chkCentralKYCReg.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_CENTRAL_KYC").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ctxtFICode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("FI_CODE")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("FI_CODE").ToString))
            ctxtRegionCode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("REGION_CODE")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("REGION_CODE").ToString))
            ctxtBranchCode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BRANCH_CODE")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("BRANCH_CODE").ToString))
            ctxtIPVOrgCode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("IPV_ORG_CODE")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("IPV_ORG_CODE").ToString))
            ctxtckycuploademp.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("CKYC_UPLOAD_EMPCODE")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("CKYC_UPLOAD_EMPCODE").ToString))
            ' Each feature switch below is ticked only when its column text matches
            ' ZENSATROValueYes; any other value unticks it.
            chkbankpennydrop.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("BANKPENNYDROP").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkAppVersionCheck.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_APP_VERSION_CHECK").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkAutoScheduler.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_AUTO_SCHEDULER").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkTabbedFormView.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("SCREEN_TAB_DESIGN").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkwelcome.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("WELCOME_SCREEN").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ctxtBranchDocHostName.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BRANCH_DOC_MAIN_HOST")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("BRANCH_DOC_MAIN_HOST").ToString))
            ctxtBranchDocFTPUserID.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BRANCH_DOC_FTP_NAME")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("BRANCH_DOC_FTP_NAME").ToString))
            ctxtBranchDocFTPUserPWD.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BRANCH_DOC_FTP_PWD")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("BRANCH_DOC_FTP_PWD").ToString))
            ntxtBranchDocPortNumber.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BRANCH_MAIN_PORT_NUMBER")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("BRANCH_MAIN_PORT_NUMBER").ToString))
            chkExpUploadedCKYCsign.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("CKYC_ALLOW_EXP_SIGN").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ' The sub-brokerage lookup is given the stored value as EditValue, so the text it
            ' displays depends on that value being a key in its data source.
            leSubBrokSetting.EditValue = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("SUB_BROK_SETTING")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("SUB_BROK_SETTING").ToString))
            chkUIDmandatory.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_CKYCR_UID_MANDATORY").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkUsePassive.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("USE_FTP_PASSIVE").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkKeepAlive.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("KEEP_ALIVE").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkMailMergeDigital.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_MAIL_MERGE_DIGITAL").ToString = clientlevel.ZENSATROValueYes, 1, 0))

            'DP status API
            chkDpStatusCheck.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("ENABLE_DP_CHECK_STATUS").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ' The DP status API URL, user and password are loaded as plain text. The password is
            ' not decrypted.
            ctxtDpStatusURL.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DP_STATUS_API_URL")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DP_STATUS_API_URL").ToString))
            ctxtDpStatusUser.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DP_STATUS_API_IPADDRESS_USERID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DP_STATUS_API_IPADDRESS_USERID").ToString))
            ctxtDpStatusPwd.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("DP_STATUS_API_PWD")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("DP_STATUS_API_PWD").ToString))
            'autoemail waiver setting
            chkautoemail.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("Auto_Email").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkautosms.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("Auto_SMS").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ctxtserviceurl.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("Service_URL")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("Service_URL").ToString))
            chkemailverifyflag.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("EMAIL_VERIFY").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ' The reminder days and cancellation days are placed in text boxes as stored, with no
            ' numeric check at this point.
            ctxtemailverifyremindtime.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("EMAIL_VERIFY_DAYS")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("EMAIL_VERIFY_DAYS").ToString))
            chkmobileverifyflag.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("MOBILE_VERIFY").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            ctxtmobileverifykey.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("SMS_KEY")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("SMS_KEY").ToString))
            ctxtbrokcancelldays.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("BROK_CANCELL_DAYS")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("BROK_CANCELL_DAYS").ToString))
            chkucccheck.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("UCC_CHECK").ToString = clientlevel.ZENSATROValueYes, 1, 0))
            chkemaildomaincheck.CheckState = CInt(IIf(dtGetCompanyDetails.Rows(0)("EMAIL_DOMAIN_CHECK").ToString = clientlevel.ZENSATROValueYes, 1, 0))

            ' In the NSDL PAN verification block, the URN, certificate serial number, user and
            ' password are loaded as text. The password box holds the stored form until the
            ' decryption step further down.
            txtURNNumber.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("URN_NUMBER")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("URN_NUMBER").ToString))
            txtFatcaitdrein.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("FATCA_ITDREIN")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("FATCA_ITDREIN").ToString))
            txtSponsorBankCode.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("SPONSOR_BANK_CODE")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("SPONSOR_BANK_CODE").ToString))
            txtPanVerfiyUrl.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("PAN_VERIFY_URL")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("PAN_VERIFY_URL").ToString))
            txtCerSerialNo.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("CER_SERIAL_NUMBER")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("CER_SERIAL_NUMBER").ToString))
            txtUserId.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("USER_ID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("USER_ID").ToString))
            txtPassword.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("PASSWORD")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("PASSWORD").ToString))
            ' This flag compares the raw column object, not its ToString, with ZENSATROValueYes,
            ' and IIf returns True or False directly.
            chkNSDLPanVerify.Checked = IIf(dtGetCompanyDetails.Rows(0)("ENABLE_NSDL_PAN_VERIFY") = clientlevel.ZENSATROValueYes, True, False)
            txtPanAPIVersion.Text = IIf(IsDBNull(dtGetCompanyDetails.Rows(0)("PAN_API_VERSION")), MainParameterLDCCMvalue.SpaceValue, Trim(dtGetCompanyDetails.Rows(0)("PAN_API_VERSION").ToString))
            ' Maps ENABLE_NSDL_PAN_MODULE to one of the combo's message descriptions by comparing
            ' the raw column value. Any value that matches none of the tested constants falls
            ' through to the last entry.
            If dtGetCompanyDetails.Rows(0)("ENABLE_NSDL_PAN_MODULE") = clientlevel.ZENSATROValueYes Then
                cmbPANRestrict.Text = GetMessage(1871420).Description
            ElseIf dtGetCompanyDetails.Rows(0)("ENABLE_NSDL_PAN_MODULE") = clientlevel.ZENSATROValueYes Then
                cmbPANRestrict.Text = GetMessage(2864593).Description
            ElseIf dtGetCompanyDetails.Rows(0)("ENABLE_NSDL_PAN_MODULE") = clientlevel.ZENSATROValueOld Then
                cmbPANRestrict.Text = GetMessage(1120939).Description
            ElseIf dtGetCompanyDetails.Rows(0)("ENABLE_NSDL_PAN_MODULE") = clientlevel.ZENSATROValueDot Then
                cmbPANRestrict.Text = GetMessage(1121254).Description
            Else
                cmbPANRestrict.Text = GetMessage(1130607).Description 'None
            End If
            Dim strStatusValues As String = ""
            ' PanStatusRestrict is passed whole to SetEditValue, so its stored text has to be in
            ' the value format the checked combo uses for its ticked items.
            strStatusValues = dtGetCompanyDetails.Rows(0)("PanStatusRestrict").ToString
            chkcboPANRestrictStatus.SetEditValue(strStatusValues)

            ' This has to run after txtPassword was filled from PASSWORD above. A DBNull column
            ' left SpaceValue there, which is turned into an empty box; any other value is
            ' decrypted with clientlevel.ZENSATRODecryptKey. Moving this above that assignment
            ' would decrypt whatever text the box held before.
            If txtPassword.Text <> MainParameterLDCCMvalue.SpaceValue Then
                txtPassword.Text = CryptingEngine.Decrypt(txtPassword.Text, clientlevel.ZENSATRODecryptKey)
            Else
                txtPassword.Text = ""
            End If

            ' Shown whenever the company row has been applied, using the same message ID as the
            ' empty-table case.
            strStatus = MessageFile.GetMessage(1330443).Description
            ShowMessage(strStatus)

            ' Index 2 loads the company's assigned branches through LoadCheckTree, using the
            ' shared dataset name, table name and first column name globals.
            strCompanyAPPName = CCMWCFService.getParameter(gConstParameter, 2, "", "", sFormName)
            dtGetCompanyBranchDetails = LoadCheckTree(strCompanyAPPName, gstrDataSetName, gstrTableName, gstrColumnNames(0), strError, sFormName)
            ' strError is expected to start with a two-character code, where 00 means success.
            ' Anything else shows the rest of the string from index 2 and stops, leaving the
            ' branch ticks, firms, JV and document fields unfilled. A status shorter than two
            ' characters makes Substring throw into the Catch.
            If strError.Trim.Substring(0, 2) <> "00" Then
                Dim ReturnValue As DialogResult = XtraMessageBox.Show(strError.Substring(2).Trim, "ZENSATRO " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Column 0 becomes the primary key so Rows.Find below can look branches up by code.
            ' Find on a table without a primary key throws, and setting the key fails if column 0
            ' holds duplicate values.
            dtGetCompanyBranchDetails.PrimaryKey = New DataColumn() {dtGetCompanyBranchDetails.Columns(0)}

            Dim strBranchCode As String
            Dim drBranchFind As DataRow

            ' Walks the shared gdstreebranch table and sets check_box to 1 for each branch whose
            ' code is in the assigned set. Rows that are not found are not reset to 0, so ticks
            ' already present in gdstreebranch stay as they were.
            For i1 As Long = 0 To gdstreebranch.Rows.Count - 1
                strBranchCode = gdstreebranch.Rows(i1)(MainParameterZENSATRO.BRANCH_CODE)
                drBranchFind = dtGetCompanyBranchDetails.Rows.Find(strBranchCode)

                If Not drBranchFind Is Nothing Then
                    gdstreebranch.Rows(i1)(MainParameterZENSATRO.check_box) = 1
                End If
            Next
            grVwLDBranches.HideFindPanel()

            Dim ldtConldFirm As DataTable = Nothing
            ' Index 3 loads the consolidated-firm list. A Nothing result leaves the grid unchanged
            ' and shows no message; an empty table shows a message and also leaves the grid's
            ' previous data source in place.
            strCompanyAPPName = CCMWCFService.getParameter(gConstParameter, 3, "", "", sFormName)
            ldtConldFirm = LoadCheckTree(strCompanyAPPName, gstrDataSetName, gstrTableName, gstrColumnNames(0), strError, sFormName)
            If Not (ldtConldFirm Is Nothing) Then
                If ldtConldFirm.Rows.Count > 0 Then
                    grConldfirm.DataSource = ldtConldFirm
                Else
                    strStatus = MessageFile.GetMessage(1388557).Description
                    ShowMessage(strStatus)
                End If
            End If

            ldtConldFirm = Nothing
            ' Index 4 is called with the company's AutoCodeGenID as its argument. When it returns
            ' a row, the lookup's EditValue is set to the stored ID, and its Text is set to the
            ' same column read from the returned row.
            Dim strAutoCodeGenID As String = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.AutoCodeGenID).ToString
            strCompanyAPPName = CCMWCFService.getParameter(gConstParameter, 4, strAutoCodeGenID, "", sFormName)
            ldtConldFirm = LoadCheckTree(strCompanyAPPName, gstrDataSetName, gstrTableName, gstrColumnNames(0), strError, sFormName)

            If Not (ldtConldFirm Is Nothing) Then
                If ldtConldFirm.Rows.Count > 0 Then
                    lejvimportac.EditValue = dtGetCompanyDetails.Rows(0)(MainParameterZENSATRO.AutoCodeGenID).ToString
                    lejvimportac.Text = ldtConldFirm.Rows(0)(MainParameterZENSATRO.AutoCodeGenID).ToString
                End If
            End If

            'get the data for JV_CODE
            LoadJVBranchTree(dtGetCompanyDetails)

            ' Index 5 loads the main document folder and the per-holder document ID and page
            ' number settings. Only the first returned row is used; if nothing comes back, these
            ' boxes keep their previous text. The new DataTable created here is replaced by the
            ' call's result.
            Dim dtDocPath As DataTable = New DataTable
            strCompanyAPPName = CCMWCFService.getParameter(gConstParameter, 5, "", "", sFormName)
            dtDocPath = LoadCheckTree(strCompanyAPPName, gstrDataSetName, gstrTableName, gstrColumnNames(0), strError, sFormName)
            If Not (dtDocPath Is Nothing) Then
                If dtDocPath.Rows.Count > 0 Then
                    ctxtMainDocument.Text = IIf(IsDBNull(dtDocPath.Rows(0)("MAIN_DOC_FOLDER_PATH")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("MAIN_DOC_FOLDER_PATH").ToString))
                    ctxtFirstHolDocID.Text = IIf(IsDBNull(dtDocPath.Rows(0)("FIRST_HOLDER_DOCID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("FIRST_HOLDER_DOCID").ToString))
                    ctxtFirstHolPageNo.Text = IIf(IsDBNull(dtDocPath.Rows(0)("FIRST_HOLDER_PAGE_NO")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("FIRST_HOLDER_PAGE_NO").ToString))
                    ctxtSecondHolDocID.Text = IIf(IsDBNull(dtDocPath.Rows(0)("SECOND_HOLDER_DOCID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("SECOND_HOLDER_DOCID").ToString))
                    ctxtSecondHolPageNo.Text = IIf(IsDBNull(dtDocPath.Rows(0)("SECOND_HOLDER_PAGE_NO")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("SECOND_HOLDER_PAGE_NO").ToString))
                    ctxtThirdHolDocID.Text = IIf(IsDBNull(dtDocPath.Rows(0)("THIRD_HOLDER_DOCID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("THIRD_HOLDER_DOCID").ToString))
                    ctxtThirdHolPageNo.Text = IIf(IsDBNull(dtDocPath.Rows(0)("THIRD_HOLDER_PAGE_NO")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("THIRD_HOLDER_PAGE_NO").ToString))
                    ctxtNonIndividualDocID.Text = IIf(IsDBNull(dtDocPath.Rows(0)("NON_INDIVIDUAL_DOCID")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("NON_INDIVIDUAL_DOCID").ToString))
                    ctxtNonIndividualPageNo.Text = IIf(IsDBNull(dtDocPath.Rows(0)("NON_INDIVIDUAL_PAGE_NO")), MainParameterLDCCMvalue.SpaceValue, Trim(dtDocPath.Rows(0)("NON_INDIVIDUAL_PAGE_NO").ToString))
                End If
            End If
            ' When the global PAN verification flag is 1, the KRA POS code radio group selects its
            ' second item (index 1); otherwise its selection is left as it was.
            If gblnPANVerficationFlag = 1 Then
                rgpKraPosCode.SelectedIndex = 1
            End If
            ' Ends by bringing the beneficiary details tab to the front. This is reached only when
            ' no earlier step exited or threw.
            tabCompanyParameter.SelectedTabPage = tabBeneficiaryDetails

        Catch ex As Exception
            ' Any exception from any step above ends the load here: a failed conversion, a
            ' Substring on a short value, or a column name missing from the table. Controls after
            ' the failing line keep their earlier values.
            Call ShowException(ex, Me)
        End Try
    End Sub


End Class
