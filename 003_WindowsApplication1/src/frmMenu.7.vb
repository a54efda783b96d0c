' Decides which DevExpress bar menu items the main menu form shows, using the logged-in user's
' data. SetMenuItems runs three independent Try blocks in a fixed order, and each later assignment
' overwrites an earlier one for the same item. The first block hides almost everything as a
' baseline. The second runs a query and shows a wide common set. The third refines visibility by
' the role value in gs_UserInfo(16) and by the company globals gs_Comp, gs_CompCode and
' gs_CompType. Option Compare Text makes every string "=", "<>" and Select Case comparison below
' case-insensitive, so a role value matches a table string regardless of letter case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraBars

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sets the Visibility of the form's bar items in place and returns nothing. The result for any
    ''' one item is whatever the last assignment reached for it, so moving a line between blocks or
    ''' branches changes who sees that item. Each Try has its own Catch that reports through
    ''' ShowErrorMessage and then carries on. An exception therefore leaves the items after the
    ''' failing line with the values from the earlier blocks.
    ''' </summary>
    Private Sub SetMenuItems()

        ' Holds the query text that is built in the second block and handed to
        ' clsMain.fins_Select.
        Dim lsql As String = ""
        ' These hold single column values from the first row of the query result. They keep their
        ' initial values when no row comes back, and the caption checks further down then compare
        ' those initial values.
        Dim strExpAssCaptionName As String = ""
        Dim strImpAssCaptionName As String = ""
        Dim strImpDalvezoCaptionName As String = ""
        Dim strVerifyRequestCaptionName As String = ""
        Dim strCDSLCaptionName As String = ""
        Dim strVerifyACCaptionName As String = ""
        Dim strExpNSDLAssCaptionName As String = ""


        ' Baseline pass: nearly every item is hidden first, so an item shown later is shown only
        ' because a later line sets it. If the second block fails, most of these items stay
        ' hidden.
        Try
            mnuExpLD.Visibility = BarItemVisibility.Never
            mnuExpPOAToCDSLFront.Visibility = BarItemVisibility.Never
            mnuExpCDSLFront.Visibility = BarItemVisibility.Never
            mnuexpCDSLBack.Visibility = BarItemVisibility.Never
            mnuexpNSDLFront.Visibility = BarItemVisibility.Never
            mnuexpNSDLClientPoaMapping.Visibility = BarItemVisibility.Never
            mnuutiexport.Visibility = BarItemVisibility.Never
            mnuCDSLImpBank.Visibility = BarItemVisibility.Never
            ' A few items are set to Always here, already in the baseline, so they stay visible
            ' even when the query block below fails.
            mnuMarkUnmarkMinBroke.Visibility = BarItemVisibility.Always
            mnuexpCDSLMasPOA.Visibility = BarItemVisibility.Never
            mnuMasterPOADPE4.Visibility = BarItemVisibility.Never
            mnuMasterPOADPA5.Visibility = BarItemVisibility.Never
            mnuImpBOMaster.Visibility = BarItemVisibility.Never
            mnuImoDPE4.Visibility = BarItemVisibility.Never
            mnuImpDPA5.Visibility = BarItemVisibility.Never
            mnuPOALink.Visibility = BarItemVisibility.Never
            mnuNsdlImpMaster.Visibility = BarItemVisibility.Never
            mnuBank.Visibility = BarItemVisibility.Never
            ProfileInfo.Visibility = BarItemVisibility.Never
            DisplayInfo.Visibility = BarItemVisibility.Never
            nsdlpoa.Visibility = BarItemVisibility.Never
            MastInfo.Visibility = BarItemVisibility.Never
            VerifyInfi.Visibility = BarItemVisibility.Never
            Transmit.Visibility = BarItemVisibility.Never
            mnuScan.Visibility = BarItemVisibility.Never
            mnuScandoc.Visibility = BarItemVisibility.Never
            mIntroducer.Visibility = BarItemVisibility.Never
            mnureason.Visibility = BarItemVisibility.Never
            verifyMaster.Visibility = BarItemVisibility.Never
            mnuSendFranking.Visibility = BarItemVisibility.Never
            mnuReceiveFranking.Visibility = BarItemVisibility.Never
            mnuUnFranking.Visibility = BarItemVisibility.Never
            mnuProduct.Visibility = BarItemVisibility.Never
            mnuproductmast.Visibility = BarItemVisibility.Never
            mnusubproduct.Visibility = BarItemVisibility.Never
            mnulocation.Visibility = BarItemVisibility.Never
            mnuNorbenoCity.Visibility = BarItemVisibility.Never
            mnuNorbenoRegion.Visibility = BarItemVisibility.Never
            mnuNorbenoState.Visibility = BarItemVisibility.Never
            mnuuticitymast.Visibility = BarItemVisibility.Never
            mnuutistatemaster.Visibility = BarItemVisibility.Never
            mnuuticountrymaster.Visibility = BarItemVisibility.Never
            mnuidbisourcebank.Visibility = BarItemVisibility.Never
            mnuidbisourcebankbranch.Visibility = BarItemVisibility.Never
            mnuidbisourcebranch.Visibility = BarItemVisibility.Never
            mnuutibank.Visibility = BarItemVisibility.Never
            mnuutisubbrok.Visibility = BarItemVisibility.Never
            mnuutitaxsubstatus.Visibility = BarItemVisibility.Never
            mnuagent.Visibility = BarItemVisibility.Never
            mnuEmployee.Visibility = BarItemVisibility.Never
            mnuNorbenoProfile.Visibility = BarItemVisibility.Never
            mnuNorbenoDSA.Visibility = BarItemVisibility.Never
            mnuNorbenoDST.Visibility = BarItemVisibility.Never
            mnuNorbenoAgent.Visibility = BarItemVisibility.Never
            mnuNorbenoDealer.Visibility = BarItemVisibility.Never
            mnuNorbenoTeamleaderdst.Visibility = BarItemVisibility.Never
            mnuNorbenoFranchisee.Visibility = BarItemVisibility.Never
            mnuutioccupation.Visibility = BarItemVisibility.Never
            mnuNorbenoICMSDst.Visibility = BarItemVisibility.Never
            mnuNorbenoTeamLeaderAgent.Visibility = BarItemVisibility.Never
            mnuidbiagentcategory.Visibility = BarItemVisibility.Never
            menuReports.Visibility = BarItemVisibility.Never
            menuReportsclient.Visibility = BarItemVisibility.Never
            mnurptclient.Visibility = BarItemVisibility.Never
            mnurptverify.Visibility = BarItemVisibility.Never
            mnurptnverify.Visibility = BarItemVisibility.Never
            mnurptClmast.Visibility = BarItemVisibility.Never
            mnuutirpt12.Visibility = BarItemVisibility.Never
            mnuutirpt11.Visibility = BarItemVisibility.Never
            mnuutirpt10.Visibility = BarItemVisibility.Never
            ' mnuutireport11 is visible from the baseline on, and no line in this method hides it.
            mnuutireport11.Visibility = BarItemVisibility.Always
            mnuutirpt9.Visibility = BarItemVisibility.Never
            mnuutirpt8.Visibility = BarItemVisibility.Never
            mnuutiexport.Visibility = BarItemVisibility.Never
            mnuutireport13.Visibility = BarItemVisibility.Never
            mnuutirpt7.Visibility = BarItemVisibility.Never
            mnurptutipoa.Visibility = BarItemVisibility.Never
            mnurptutisa.Visibility = BarItemVisibility.Never
            mnuexportidbi.Visibility = BarItemVisibility.Never
            mnuidbiclientdetails.Visibility = BarItemVisibility.Never
            mnCompany.Visibility = BarItemVisibility.Never
            mnUser.Visibility = BarItemVisibility.Never
            mnulabel.Visibility = BarItemVisibility.Never
            mnucompparameter.Visibility = BarItemVisibility.Never
            mnumandatory.Visibility = BarItemVisibility.Never
            mnuResetDisplay.Visibility = BarItemVisibility.Never
            mnunsdlcomp.Visibility = BarItemVisibility.Never
            mnuCDSLComp.Visibility = BarItemVisibility.Never
            mnuprofile.Visibility = BarItemVisibility.Never
            mnuInitBatch.Visibility = BarItemVisibility.Never
            mnuChgPassword.Visibility = BarItemVisibility.Never
            mnubractivation.Visibility = BarItemVisibility.Never
            mnujrgJVTransfer.Visibility = BarItemVisibility.Never
            mnujrgschmmaster.Visibility = BarItemVisibility.Never
            mnuclmastmodification.Visibility = BarItemVisibility.Never
            ' These five items are visible for every user from the start. Of them, only
            ' mnuPANReconimport is hidden again later, for one role value in the Select Case
            ' further down.
            mnuPANReconimport.Visibility = BarItemVisibility.Always
            mnuDalvezoBulkImp.Visibility = BarItemVisibility.Always
            mnuNSDLBOIDimport.Visibility = BarItemVisibility.Always
            mnuCdslDeleteHolderResponce.Visibility = BarItemVisibility.Always
            mnuECSMandate.Visibility = BarItemVisibility.Always
        Catch ex As Exception
            ' The error is reported and the method goes on to the query block. Items not yet
            ' reached keep their designer values.
            Call ShowErrorMessage(ex, Me)
        End Try
        ' Query block: reads flags from the database, then shows a common set of items that later
        ' role checks narrow down.
        Try

            ' strvalue is passed to fins_Select as an argument. It is declared here so each call
            ' starts from the same initial value.
            Dim strvalue As String = ""
            lsql = ""

            ' The query text is put together from three table strings in this order. Changing the
            ' order changes the statement sent.
            lsql += StringTable.GetString(5950743)
            lsql += StringTable.GetString(5950854)
            lsql += StringTable.GetString(5950967)

            ' For one specific user code only, a random number is appended to the statement and
            ' the whole text is encrypted with CommonCryptoEngine.EncryptSql before it is sent.
            ' Every other user sends the plain text.
            If gs_UserCode = StringTable.GetString(38015) Then
                ' Rnd returns a Single that is at least 0 and below 1, for example 0.7055475. CStr
                ' turns it into text in the current culture's format. It is stored in the shared
                ' gs_RandNo as well as appended after a comma.
                gs_RandNo = CStr(Rnd())
                lsql = lsql & "," & gs_RandNo
                ' This logs the statement with the random number before encryption. The next log
                ' line shows the encrypted form.
                Logger.WriteLog(LogCategory.Debug, "Random Number" & lsql)
                ' The key argument is a table string, and the encrypted result replaces lsql, so
                ' fins_Select receives the encrypted text.
                lsql = CommonCryptoEngine.EncryptSql(lsql, StringTable.GetString(38056))
                Logger.WriteLog(LogCategory.Debug, "Encrypt Random Number" & lsql)
            End If
            Dim Exp As String = String.Empty
            ' This passes the connection globals gs_s and gs_u, the first element of gs_p,
            ' strvalue and the user code, and stores the result in the form-level mdsldecrypt. If
            ' the call throws, the Catch below skips every visibility change in this block.
            mdsldecrypt = clsMain.fins_Select(lsql, gs_s, gs_u, gs_p(0), strvalue, gs_UserCode)

            ' Only the first row is read, so extra rows are ignored. With zero rows, the caption
            ' variables keep their initial values.
            If mdsldecrypt.Rows.Count > 0 Then


                ' Column names come from the string table. A missing column throws from Item,
                ' which ends this block before any of the Always assignments below run.
                strExpAssCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(1973321)).ToString
                strImpAssCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(1973415)).ToString
                strImpDalvezoCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(1973364)).ToString
                strVerifyRequestCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(1973499)).ToString
                strCDSLCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(1973522)).ToString
                strVerifyACCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(1973553)).ToString
                strExpNSDLAssCaptionName = mdsldecrypt.Rows(0).Item(StringTable.GetString(5951064)).ToString
            End If
            ' mnuExpLD is shown only when this column value matches the table string, ignoring
            ' case. Otherwise it is hidden explicitly, so the outcome does not depend on the
            ' baseline.
            If strExpAssCaptionName = StringTable.GetString(2193) Then
                mnuExpLD.Visibility = BarItemVisibility.Always
            Else
                mnuExpLD.Visibility = BarItemVisibility.Never
            End If

            ' The same flag test decides mnuexpCDSLBack from the other column.
            If strCDSLCaptionName = StringTable.GetString(2193) Then
                mnuexpCDSLBack.Visibility = BarItemVisibility.Always
            Else
                mnuexpCDSLBack.Visibility = BarItemVisibility.Never
            End If
            ' From here the items are shown for every user with no condition, overriding the
            ' baseline. For example, ProfileInfo was hidden in the first block and becomes visible
            ' here. Role checks below can hide some of them again.
            mnuexpNSDLFront.Visibility = BarItemVisibility.Always
            mnuSendFranking.Visibility = BarItemVisibility.Always
            mnuReceiveFranking.Visibility = BarItemVisibility.Always
            mnuClientRetransmit.Visibility = BarItemVisibility.Always
            mnuClientUnverify.Visibility = BarItemVisibility.Always
            mnuExpPOAToCDSLFront.Visibility = BarItemVisibility.Always
            mnuExpCDSLFront.Visibility = BarItemVisibility.Always
            mnuexpNSDLClientPoaMapping.Visibility = BarItemVisibility.Always
            mnuCDSLImpBank.Visibility = BarItemVisibility.Always
            ' This repeats the baseline Always for mnuMarkUnmarkMinBroke.
            mnuMarkUnmarkMinBroke.Visibility = BarItemVisibility.Always
            mnuImpBOMaster.Visibility = BarItemVisibility.Always
            mnuImoDPE4.Visibility = BarItemVisibility.Always
            mnuImpDPA5.Visibility = BarItemVisibility.Always
            mnuNsdlImpMaster.Visibility = BarItemVisibility.Always
            mnuutireport6.Visibility = BarItemVisibility.Always
            mnuutireport1.Visibility = BarItemVisibility.Always
            mnuutireport2.Visibility = BarItemVisibility.Always
            mnuutireport3.Visibility = BarItemVisibility.Always
            mnuutireport4.Visibility = BarItemVisibility.Always
            ProfileInfo.Visibility = BarItemVisibility.Always
            DisplayInfo.Visibility = BarItemVisibility.Always
            nsdlpoa.Visibility = BarItemVisibility.Always
            MastInfo.Visibility = BarItemVisibility.Always
            VerifyInfi.Visibility = BarItemVisibility.Always
            Transmit.Visibility = BarItemVisibility.Always
            mnuScan.Visibility = BarItemVisibility.Always
            mnuScandoc.Visibility = BarItemVisibility.Always
            mIntroducer.Visibility = BarItemVisibility.Always
            mnureason.Visibility = BarItemVisibility.Always
            menuReports.Visibility = BarItemVisibility.Always
            menuReportsclient.Visibility = BarItemVisibility.Always
            mnurptclient.Visibility = BarItemVisibility.Always
            mnurptverify.Visibility = BarItemVisibility.Always
            mnurptnverify.Visibility = BarItemVisibility.Always
            mnurptClmast.Visibility = BarItemVisibility.Always
            mnCompany.Visibility = BarItemVisibility.Always
            mnUser.Visibility = BarItemVisibility.Always
            mnulabel.Visibility = BarItemVisibility.Always
            mnucompparameter.Visibility = BarItemVisibility.Always
            mnumandatory.Visibility = BarItemVisibility.Always
            mnuResetDisplay.Visibility = BarItemVisibility.Always
            mnuInitBatch.Visibility = BarItemVisibility.Always
            mnuChgPassword.Visibility = BarItemVisibility.Always
            mnubractivation.Visibility = BarItemVisibility.Always
            mnuCouriermast.Visibility = BarItemVisibility.Always
            mnuEvlaliaWelcome.Visibility = BarItemVisibility.Always
            mnudocproofmaster.Visibility = BarItemVisibility.Always
            mnudocmaster.Visibility = BarItemVisibility.Always
            mnunsdlcomp.Visibility = BarItemVisibility.Always
            mnuCDSLComp.Visibility = BarItemVisibility.Always
            ' mnuEmployee is shown for everyone here. The first role branch below hides it again,
            ' and the final Else branch leaves it alone, so unmatched roles keep it visible.
            mnuEmployee.Visibility = BarItemVisibility.Always
            mnuCKYCDataMod.Visibility = BarItemVisibility.Always
        Catch ex As Exception
            Call ShowErrorMessage(ex, Me)
        End Try

        ' Role block: gs_UserInfo(16) is the role value compared throughout. If gs_UserInfo has
        ' fewer than 17 elements, indexing throws and the Catch skips this whole block.
        Try
            ' The first chain's branches are mutually exclusive. Only the first matching role
            ' value applies, and each branch sets its own list of items, partly overriding the
            ' query block.
            If gs_UserInfo(16) = StringTable.GetString(1379546) Then
                mnuagent.Visibility = BarItemVisibility.Never
                mnuEmployee.Visibility = BarItemVisibility.Never
                mnuProduct.Visibility = BarItemVisibility.Never
                mnusubproduct.Visibility = BarItemVisibility.Never
                mnuutirpt12.Visibility = BarItemVisibility.Never
                mnuutirpt11.Visibility = BarItemVisibility.Never
                mnuutirpt10.Visibility = BarItemVisibility.Never
                mnuutirpt9.Visibility = BarItemVisibility.Never
                mnuutiexport.Visibility = BarItemVisibility.Never
                mnuutireport13.Visibility = BarItemVisibility.Never
                mnuutirpt7.Visibility = BarItemVisibility.Never
                mnuutirpt8.Visibility = BarItemVisibility.Never
                mnurptutipoa.Visibility = BarItemVisibility.Never
                mnurptutisa.Visibility = BarItemVisibility.Never
                mnurptutipoa.Visibility = BarItemVisibility.Never
                mnurptutipoa.Visibility = BarItemVisibility.Never
                mnuutioccupation.Visibility = BarItemVisibility.Never
                mnuuticitymast.Visibility = BarItemVisibility.Never
                mnuutistatemaster.Visibility = BarItemVisibility.Never
                mnuuticountrymaster.Visibility = BarItemVisibility.Never
                mnuutibank.Visibility = BarItemVisibility.Never
                mnuutisubbrok.Visibility = BarItemVisibility.Never
                mnuutitaxsubstatus.Visibility = BarItemVisibility.Never
                ' For this role, the Norbeno, idbi and location masters are shown while the uti
                ' masters and reports above are hidden. This is the reverse of the next branch.
                mnuUtiDoc.Visibility = BarItemVisibility.Always
                mnulocation.Visibility = BarItemVisibility.Always
                mnuNorbenoAgent.Visibility = BarItemVisibility.Always
                mnuNorbenoCity.Visibility = BarItemVisibility.Always
                mnuidbiclientdetails.Visibility = BarItemVisibility.Always
                mnuNorbenoDealer.Visibility = BarItemVisibility.Always
                mnuNorbenoDSA.Visibility = BarItemVisibility.Always
                mnuNorbenoDST.Visibility = BarItemVisibility.Always
                mnuNorbenoFranchisee.Visibility = BarItemVisibility.Always
                mnuNorbenoICMSDst.Visibility = BarItemVisibility.Always
                mnuNorbenoProfile.Visibility = BarItemVisibility.Always
                mnuNorbenoRegion.Visibility = BarItemVisibility.Always
                mnuidbisourcebank.Visibility = BarItemVisibility.Always
                mnuidbisourcebankbranch.Visibility = BarItemVisibility.Always
                mnuidbisourcebranch.Visibility = BarItemVisibility.Always
                mnuNorbenoState.Visibility = BarItemVisibility.Always
                mnuNorbenoTeamLeaderAgent.Visibility = BarItemVisibility.Always
                mnuNorbenoTeamleaderdst.Visibility = BarItemVisibility.Always
                mnuidbiagentcategory.Visibility = BarItemVisibility.Always
                menuReports.Visibility = BarItemVisibility.Always
                menuReportsclient.Visibility = BarItemVisibility.Always
                mnuEvlaliaWelcome.Visibility = BarItemVisibility.Always
                mnuldNbfcPoaslipmast.Visibility = BarItemVisibility.Always
                mnuidbiexport.Visibility = BarItemVisibility.Always

            ElseIf gs_UserInfo(16) = StringTable.GetString(1099793) Then
                mnuagent.Visibility = BarItemVisibility.Always
                mnuEmployee.Visibility = BarItemVisibility.Always
                mnuProduct.Visibility = BarItemVisibility.Always
                mnuproductmast.Visibility = BarItemVisibility.Always
                mnusubproduct.Visibility = BarItemVisibility.Always
                mnuutirpt12.Visibility = BarItemVisibility.Always
                mnuutirpt11.Visibility = BarItemVisibility.Always
                mnuutirpt10.Visibility = BarItemVisibility.Always
                mnuutirpt9.Visibility = BarItemVisibility.Always
                mnuutiexport.Visibility = BarItemVisibility.Always
                mnuutireport11.Visibility = BarItemVisibility.Always
                mnuutireport13.Visibility = BarItemVisibility.Always
                mnuutirpt7.Visibility = BarItemVisibility.Always
                mnuUtiDoc.Visibility = BarItemVisibility.Always
                ' Even in this wide branch, mnuutirpt8 is explicitly hidden.
                mnuutirpt8.Visibility = BarItemVisibility.Never
                mnurptutipoa.Visibility = BarItemVisibility.Always
                mnurptutisa.Visibility = BarItemVisibility.Always
                mnuutioccupation.Visibility = BarItemVisibility.Always
                mnuuticitymast.Visibility = BarItemVisibility.Always
                mnuutistatemaster.Visibility = BarItemVisibility.Always
                mnuuticountrymaster.Visibility = BarItemVisibility.Always
                mnuutibank.Visibility = BarItemVisibility.Always
                mnuutisubbrok.Visibility = BarItemVisibility.Always
                mnuutitaxsubstatus.Visibility = BarItemVisibility.Always
                menuReports.Visibility = BarItemVisibility.Always
                menuReportsclient.Visibility = BarItemVisibility.Always
                mnulocation.Visibility = BarItemVisibility.Always
                ' These Never settings undo nothing shown in the query block. They make sure the
                ' Norbeno and idbi items stay hidden whatever the designer default is.
                mnuNorbenoAgent.Visibility = BarItemVisibility.Never
                mnuNorbenoCity.Visibility = BarItemVisibility.Never
                mnuidbiclientdetails.Visibility = BarItemVisibility.Never
                mnuNorbenoDealer.Visibility = BarItemVisibility.Never
                mnuNorbenoDSA.Visibility = BarItemVisibility.Never
                mnuNorbenoDST.Visibility = BarItemVisibility.Never
                mnuNorbenoFranchisee.Visibility = BarItemVisibility.Never
                mnuNorbenoICMSDst.Visibility = BarItemVisibility.Never
                mnuNorbenoProfile.Visibility = BarItemVisibility.Never
                mnuNorbenoRegion.Visibility = BarItemVisibility.Never
                mnuidbisourcebank.Visibility = BarItemVisibility.Never
                mnuidbisourcebankbranch.Visibility = BarItemVisibility.Never
                mnuidbisourcebranch.Visibility = BarItemVisibility.Never
                mnuNorbenoState.Visibility = BarItemVisibility.Never
                mnuNorbenoTeamLeaderAgent.Visibility = BarItemVisibility.Never
                mnuNorbenoTeamleaderdst.Visibility = BarItemVisibility.Never
                mnuidbiagentcategory.Visibility = BarItemVisibility.Never
                ' The user-administration items shown from here on survive the later role check
                ' that hides them. That check exempts this role value.
                mnuBank.Visibility = BarItemVisibility.Always
                mnurptutifatca.Visibility = BarItemVisibility.Always
                mnuUtiUserGroupMast.Visibility = BarItemVisibility.Always
                mnuUtiuserlevel.Visibility = BarItemVisibility.Always
                mnuUserlistReport.Visibility = BarItemVisibility.Always
                mnurptutiuserlogon.Visibility = BarItemVisibility.Always
                mnuRptUserGroupProfile.Visibility = BarItemVisibility.Always
                mnuAuditUserlistReport.Visibility = BarItemVisibility.Always
                mnuRptAuditUserGroupProfileR.Visibility = BarItemVisibility.Always
                baritemutilastlogin.Visibility = BarItemVisibility.Always
                mnuutiUserlevelVerify.Visibility = BarItemVisibility.Always
                mnuutiGroupVerify.Visibility = BarItemVisibility.Always
                mnuutiuserreports.Visibility = BarItemVisibility.Always
                mnuUtiuserprofile.Visibility = BarItemVisibility.Always
                mnuUserMenuSetting.Visibility = BarItemVisibility.Always
                mnusetmenulevel.Visibility = BarItemVisibility.Always
                mnuuserrole.Visibility = BarItemVisibility.Always
                mnUser.Visibility = BarItemVisibility.Always
                ' The remaining Always items in this branch are shown only here. For any other
                ' role that reaches the Else below, they are hidden.
                mnuPOAExport.Visibility = BarItemVisibility.Always
                mnuUserOracleAudit.Visibility = BarItemVisibility.Always
                mnuUserProfileAudit.Visibility = BarItemVisibility.Always
                mnuUtiProductPermission.Visibility = BarItemVisibility.Always
                mnuProfileMaster.Visibility = BarItemVisibility.Always
                mnuExpUtiNorkom.Visibility = BarItemVisibility.Always
                mnuViewNSDLMultiDPRec.Visibility = BarItemVisibility.Always
                mnuRiskReasonMaster.Visibility = BarItemVisibility.Always
                mnuCDDDocMaster.Visibility = BarItemVisibility.Always
                mnuAccCategoryMaster.Visibility = BarItemVisibility.Always
                mnuCDDClientDetilsRpt.Visibility = BarItemVisibility.Always
                mnuCDDClientAuditRpt.Visibility = BarItemVisibility.Always
                mnuimputifiles.Visibility = BarItemVisibility.Always
                mnuRptutiCIP.Visibility = BarItemVisibility.Always
                mnuUTISuspensionMaster.Visibility = BarItemVisibility.Always
                mnuSTCIwmsReport.Visibility = BarItemVisibility.Always
                mnuBillCategoryMaster.Visibility = BarItemVisibility.Always
                mnuPortfolioMaster.Visibility = BarItemVisibility.Always
                mnuUTIRMMaster.Visibility = BarItemVisibility.Always
                mnuCddModification.Visibility = BarItemVisibility.Always
                mnuCIPScoreBranchMaster.Visibility = BarItemVisibility.Always
                mnuImportBulkUID.Visibility = BarItemVisibility.Always
                mnuUTIExportUIDDetails.Visibility = BarItemVisibility.Always
                mnuImpUTIuidFile.Visibility = BarItemVisibility.Always
                mnuRptUtiUIDAuth.Visibility = BarItemVisibility.Always
                mnuClientImportView.Visibility = BarItemVisibility.Always
            ElseIf gs_UserInfo(16) = StringTable.GetString(5951095) Or gs_UserInfo(16) = StringTable.GetString(1388169) Then
                menuMasterSpecific.Visibility = BarItemVisibility.Always
                mnujrgJVTransfer.Visibility = BarItemVisibility.Always
                mnujrgschmmaster.Visibility = BarItemVisibility.Always
                mnuSource.Visibility = BarItemVisibility.Never
            ElseIf gs_UserInfo(16) = StringTable.GetString(5951104) Then
                menuMasterSpecific.Visibility = BarItemVisibility.Always
                mnujrgJVTransfer.Visibility = BarItemVisibility.Always
                mnujrgschmmaster.Visibility = BarItemVisibility.Always
                mnuEvlaliaWelcome.Visibility = BarItemVisibility.Always
                mnuutirpt12.Visibility = BarItemVisibility.Always
                mnuutirpt11.Visibility = BarItemVisibility.Always
                mnuutirpt10.Visibility = BarItemVisibility.Always
                mnuutirpt9.Visibility = BarItemVisibility.Always
                mnuutiexport.Visibility = BarItemVisibility.Always
                mnuutireport11.Visibility = BarItemVisibility.Always
                mnuutireport13.Visibility = BarItemVisibility.Always
                mnuutirpt7.Visibility = BarItemVisibility.Always
                mnurptutipoa.Visibility = BarItemVisibility.Always
                mnurptutisa.Visibility = BarItemVisibility.Always
                menuReports.Visibility = BarItemVisibility.Always
                menuReportsclient.Visibility = BarItemVisibility.Always
            Else
                mnuSource.Visibility = BarItemVisibility.Never
                mnuagent.Visibility = BarItemVisibility.Never
                mnuProduct.Visibility = BarItemVisibility.Never
                mnusubproduct.Visibility = BarItemVisibility.Never
                mnuutirpt12.Visibility = BarItemVisibility.Never
                mnuutirpt11.Visibility = BarItemVisibility.Never
                mnuutirpt10.Visibility = BarItemVisibility.Never
                mnuutirpt9.Visibility = BarItemVisibility.Never
                mnuutiexport.Visibility = BarItemVisibility.Never
                mnuutireport13.Visibility = BarItemVisibility.Never
                mnuutirpt7.Visibility = BarItemVisibility.Never
                mnurptutipoa.Visibility = BarItemVisibility.Never
                mnurptutisa.Visibility = BarItemVisibility.Never
                mnuutirpt8.Visibility = BarItemVisibility.Never
                mnuutioccupation.Visibility = BarItemVisibility.Never
                mnuuticitymast.Visibility = BarItemVisibility.Never
                mnuutistatemaster.Visibility = BarItemVisibility.Never
                mnuuticountrymaster.Visibility = BarItemVisibility.Never
                mnuutibank.Visibility = BarItemVisibility.Never
                mnuutisubbrok.Visibility = BarItemVisibility.Never
                mnuutitaxsubstatus.Visibility = BarItemVisibility.Never
                mnulocation.Visibility = BarItemVisibility.Never
                mnuNorbenoAgent.Visibility = BarItemVisibility.Never
                mnuNorbenoCity.Visibility = BarItemVisibility.Never
                mnuidbiclientdetails.Visibility = BarItemVisibility.Never
                mnuNorbenoDealer.Visibility = BarItemVisibility.Never
                mnuNorbenoDSA.Visibility = BarItemVisibility.Never
                mnuNorbenoDST.Visibility = BarItemVisibility.Never
                mnuNorbenoFranchisee.Visibility = BarItemVisibility.Never
                mnuNorbenoICMSDst.Visibility = BarItemVisibility.Never
                mnuNorbenoProfile.Visibility = BarItemVisibility.Never
                mnuNorbenoRegion.Visibility = BarItemVisibility.Never
                mnuidbisourcebank.Visibility = BarItemVisibility.Never
                mnuidbisourcebankbranch.Visibility = BarItemVisibility.Never
                mnuidbisourcebranch.Visibility = BarItemVisibility.Never
                mnuNorbenoState.Visibility = BarItemVisibility.Never
                mnuNorbenoTeamLeaderAgent.Visibility = BarItemVisibility.Never
                mnuNorbenoTeamleaderdst.Visibility = BarItemVisibility.Never
                mnuidbiagentcategory.Visibility = BarItemVisibility.Never
                ' mnuexpnsdlmodclpoa is hidden here. The second chain runs afterwards, so a role
                ' that reaches this Else and matches the 985802 test there gets the item back.
                mnuexpnsdlmodclpoa.Visibility = BarItemVisibility.Never
                mnuUtiProductPermission.Visibility = BarItemVisibility.Never
                mnuProfileMaster.Visibility = BarItemVisibility.Never
                mnuExpUtiNorkom.Visibility = BarItemVisibility.Never
                mnuViewNSDLMultiDPRec.Visibility = BarItemVisibility.Never
                mnuRiskReasonMaster.Visibility = BarItemVisibility.Never
                mnuCDDDocMaster.Visibility = BarItemVisibility.Never
                mnuAccCategoryMaster.Visibility = BarItemVisibility.Never
                mnuCDDClientDetilsRpt.Visibility = BarItemVisibility.Never
                mnuCDDClientAuditRpt.Visibility = BarItemVisibility.Never
                mnuimputifiles.Visibility = BarItemVisibility.Never
                mnuRptutiCIP.Visibility = BarItemVisibility.Never
                mnuUTISuspensionMaster.Visibility = BarItemVisibility.Never
                mnuSTCIwmsReport.Visibility = BarItemVisibility.Never
                mnuBillCategoryMaster.Visibility = BarItemVisibility.Never
                mnuPortfolioMaster.Visibility = BarItemVisibility.Never
                mnuUTIRMMaster.Visibility = BarItemVisibility.Never
                mnuCddModification.Visibility = BarItemVisibility.Never
                mnuCIPScoreBranchMaster.Visibility = BarItemVisibility.Never
                mnuImportBulkUID.Visibility = BarItemVisibility.Never
                mnuUTIExportUIDDetails.Visibility = BarItemVisibility.Never
                mnuImpUTIuidFile.Visibility = BarItemVisibility.Never
                mnuRptUtiUIDAuth.Visibility = BarItemVisibility.Never
            End If

            ' The second If chain is independent of the first. Its assignments can override what
            ' the first chain chose for the same role.
            If gs_UserInfo(16) = StringTable.GetString(85573) Then
                ' mnuImpDalvezoXml is decided again by the Select Case below, which includes this
                ' role value, so the item ends up visible for it either way.
                mnuImpDalvezoXml.Visibility = BarItemVisibility.Always
                mnuRgClResponse.Visibility = BarItemVisibility.Always
                mnuRgDPThirdPartyExp.Visibility = BarItemVisibility.Always
                mnurptutiuserlogon.Visibility = BarItemVisibility.Always
                mnuUserOracleAudit.Visibility = BarItemVisibility.Always
                mnuImpDalvezoSign.Visibility = BarItemVisibility.Always
                mnuUtiUserGroupMast.Visibility = BarItemVisibility.Always
                mnuUtiuserlevel.Visibility = BarItemVisibility.Always
                mnuUserlistReport.Visibility = BarItemVisibility.Always
                mnurptutiuserlogon.Visibility = BarItemVisibility.Always
                mnuRptUserGroupProfile.Visibility = BarItemVisibility.Always
                mnuAuditUserlistReport.Visibility = BarItemVisibility.Always
                mnuRptAuditUserGroupProfileR.Visibility = BarItemVisibility.Always
                baritemutilastlogin.Visibility = BarItemVisibility.Always
                mnuutiUserlevelVerify.Visibility = BarItemVisibility.Always
                mnuutiGroupVerify.Visibility = BarItemVisibility.Always
                mnuutiuserreports.Visibility = BarItemVisibility.Always
                mnuUtiuserprofile.Visibility = BarItemVisibility.Always
                mnuUserMenuSetting.Visibility = BarItemVisibility.Always
                mnusetmenulevel.Visibility = BarItemVisibility.Always
                mnuuserrole.Visibility = BarItemVisibility.Always
                mnUser.Visibility = BarItemVisibility.Always
                mnuUserOracleAudit.Visibility = BarItemVisibility.Always
                mnuUserProfileAudit.Visibility = BarItemVisibility.Always

                ' The Dalvezo and PCR items are shown only for this role. The "<>" check further
                ' down hides them for every other role.
                mnuDalvezoPCR.Visibility = BarItemVisibility.Always
                mnuDalvezoSeriesBlock.Visibility = BarItemVisibility.Always
                mnuPCRReports.Visibility = BarItemVisibility.Always
                mnuClientUpdateRequest.Visibility = BarItemVisibility.Always
                mnurptPCRModifyLet.Visibility = BarItemVisibility.Always
                mnuPCRReports.Visibility = BarItemVisibility.Always
                mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                mnuProductschememaster.Visibility = BarItemVisibility.Always
                MnuDebarredFileImport.Visibility = BarItemVisibility.Always
                mnuPCRRequestMaster.Visibility = BarItemVisibility.Always
                mnuImportDebarred.Visibility = BarItemVisibility.Always
                mnuDalvezoBulkSearch.Visibility = BarItemVisibility.Always

                mnuRgDPModification.Visibility = BarItemVisibility.Always
                mnuPCRGroupMaster.Visibility = BarItemVisibility.Always
                mnuDalvezoBulkImp.Visibility = BarItemVisibility.Always
                mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
            ElseIf gs_UserInfo(16) = StringTable.GetString(985802) Then
                ' This branch shows only the export item that the first chain's Else may have
                ' hidden.
                mnuexpnsdlmodclpoa.Visibility = BarItemVisibility.Always

            ElseIf gs_UserInfo(16) = StringTable.GetString(1379802) Then
                ' For this role, mnuEvlaliaWelcome is shown again. It was already set Always in
                ' the query block unless a role branch above changed it.
                mnuEvlaliaWelcome.Visibility = BarItemVisibility.Always

            ElseIf gs_UserInfo(16) = StringTable.GetString(1379820) Then
                mnuutireport11.Visibility = BarItemVisibility.Always
            End If

            ' This Select is the final decision for mnuImpDalvezoXml. A role listed here gets it,
            ' and every other role has it hidden, whatever the earlier chains did. Case lists are
            ' compared in order, ignoring case.
            Select Case gs_UserInfo(16)
                Case StringTable.GetString(85573), StringTable.GetString(2642235), StringTable.GetString(1379802), StringTable.GetString(4899924), StringTable.GetString(1099793), StringTable.GetString(5951113), StringTable.GetString(1186813), StringTable.GetString(5951122)
                    mnuImpDalvezoXml.Visibility = BarItemVisibility.Always
                Case Else
                    mnuImpDalvezoXml.Visibility = BarItemVisibility.Never
            End Select

            ' mnuReEkycDataUpdateReport is set only here: visible for the four listed role values
            ' and hidden for all others.
            Select Case gs_UserInfo(16)
                Case StringTable.GetString(1400088), StringTable.GetString(1383428), StringTable.GetString(970840), StringTable.GetString(1379811)
                    mnuReEkycDataUpdateReport.Visibility = BarItemVisibility.Always
                Case Else
                    mnuReEkycDataUpdateReport.Visibility = BarItemVisibility.Never
            End Select

            ' mnuBrokSchemeMaster is visible for two role values only.
            Select Case gs_UserInfo(16)
                Case StringTable.GetString(1099793), StringTable.GetString(1186813)
                    mnuBrokSchemeMaster.Visibility = BarItemVisibility.Always
                Case Else
                    mnuBrokSchemeMaster.Visibility = BarItemVisibility.Never
            End Select

            ' With Case 1389241, only mnuclmastmodification is set. mnuRecieptExport and
            ' mnuPcrScanUpdate keep their earlier values. The 1186813 case also hides
            ' mnuPANReconimport, which was visible from the baseline.
            Select Case gs_UserInfo(16)
                Case StringTable.GetString(1186813)
                    mnuclmastmodification.Visibility = BarItemVisibility.Always
                    mnuRecieptExport.Visibility = BarItemVisibility.Always
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                    mnuCombranchchange.Visibility = BarItemVisibility.Always
                    mnuPANReconimport.Visibility = BarItemVisibility.Never
                Case StringTable.GetString(85573)
                    mnuclmastmodification.Visibility = BarItemVisibility.Never
                    mnuRecieptExport.Visibility = BarItemVisibility.Never
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                Case StringTable.GetString(1389241)
                    mnuclmastmodification.Visibility = BarItemVisibility.Always
                Case Else
                    mnuclmastmodification.Visibility = BarItemVisibility.Never
                    mnuRecieptExport.Visibility = BarItemVisibility.Never
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Never
            End Select

            ' Unless the role is one of these three values, the user-administration items are
            ' hidden. This is why they stay visible only for roles whose branch showed them and
            ' that are also listed here.
            If Not (gs_UserInfo(16) = StringTable.GetString(1099793) Or gs_UserInfo(16) = StringTable.GetString(85573) Or gs_UserInfo(16) = StringTable.GetString(1099802)) Then
                mnuUtiUserGroupMast.Visibility = BarItemVisibility.Never
                mnuUtiuserlevel.Visibility = BarItemVisibility.Never
                mnuUserlistReport.Visibility = BarItemVisibility.Never
                mnurptutiuserlogon.Visibility = BarItemVisibility.Never
                mnuRptUserGroupProfile.Visibility = BarItemVisibility.Never
                mnuAuditUserlistReport.Visibility = BarItemVisibility.Never
                mnuRptAuditUserGroupProfileR.Visibility = BarItemVisibility.Never
                baritemutilastlogin.Visibility = BarItemVisibility.Never
                mnuutiUserlevelVerify.Visibility = BarItemVisibility.Never
                mnuutiGroupVerify.Visibility = BarItemVisibility.Never
                mnuutiuserreports.Visibility = BarItemVisibility.Never
                mnuUtiuserprofile.Visibility = BarItemVisibility.Never
                mnuUserProfileAudit.Visibility = BarItemVisibility.Never
                ' mnuutiProfileVerify is set only by this line, so for the three exempt roles it
                ' keeps its designer value.
                mnuutiProfileVerify.Visibility = BarItemVisibility.Never
            End If

            ' Every role except 85573 loses the Dalvezo and PCR items. Trace for role 1186813:
            ' mnuPcrScanUpdate is set Always in the Select above, then Never here. The Select
            ' below restores it.
            If gs_UserInfo(16) <> StringTable.GetString(85573) Then
                mnuRgClResponse.Visibility = BarItemVisibility.Never
                mnuRgDPThirdPartyExp.Visibility = BarItemVisibility.Never
                mnuDalvezoPCR.Visibility = BarItemVisibility.Never
                mnuDalvezoSeriesBlock.Visibility = BarItemVisibility.Never
                mnuPCRReports.Visibility = BarItemVisibility.Never
                mnuClientUpdateRequest.Visibility = BarItemVisibility.Never
                mnurptPCRModifyLet.Visibility = BarItemVisibility.Never
                mnuPCRReports.Visibility = BarItemVisibility.Never
                mnurptPCRRejectLet.Visibility = BarItemVisibility.Never
                mnuPcrScanUpdate.Visibility = BarItemVisibility.Never
                mnuProductschememaster.Visibility = BarItemVisibility.Never
                MnuDebarredFileImport.Visibility = BarItemVisibility.Never
                mnuPCRRequestMaster.Visibility = BarItemVisibility.Never
                mnuImportDebarred.Visibility = BarItemVisibility.Never
                mnuDalvezoBulkSearch.Visibility = BarItemVisibility.Never

                mnuRgDPModification.Visibility = BarItemVisibility.Never
                mnuPCRGroupMaster.Visibility = BarItemVisibility.Never
            End If


            ' This runs after the hide step above so that role 1186813 ends with mnuPcrScanUpdate
            ' visible.
            Select Case gs_UserInfo(16)
                Case StringTable.GetString(1186813)
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                    ' The caption changes only for this role. Other roles keep the item's current
                    ' caption, which this method never resets.
                    mnuPcrScanUpdate.Caption = StringTable.GetString(5951131)

            End Select

            ' mnujrgschmmaster is hidden for this company value even if a role branch showed it.
            ' Otherwise its role-based setting stands.
            If gs_Comp = StringTable.GetString(2134) Then
                mnujrgschmmaster.Visibility = BarItemVisibility.Never
            End If
            ' The five brokerage-slab items depend only on the company code, not on the role. They
            ' are set in both cases, so no earlier value carries over.
            If gs_CompCode = StringTable.GetString(2193) Then
                mnuBrokslabverify.Visibility = BarItemVisibility.Always
                mnuBrokslabtransmit.Visibility = BarItemVisibility.Always
                mnuclverifyforbrokmodification.Visibility = BarItemVisibility.Always
                mnuldclbrokchange.Visibility = BarItemVisibility.Always
                mnucltransmitbrokmodification.Visibility = BarItemVisibility.Always

            Else
                mnuBrokslabverify.Visibility = BarItemVisibility.Never
                mnuBrokslabtransmit.Visibility = BarItemVisibility.Never
                mnuclverifyforbrokmodification.Visibility = BarItemVisibility.Never
                mnuldclbrokchange.Visibility = BarItemVisibility.Never
                mnucltransmitbrokmodification.Visibility = BarItemVisibility.Never
            End If
            ' mnuRptInOutAudit is visible for five role values and hidden for the rest. These Or
            ' tests have no side effects, so evaluating both sides does not matter.
            If gs_UserInfo(16) = StringTable.GetString(1389133) Or gs_UserInfo(16) = StringTable.GetString(1379802) Or gs_UserInfo(16) = StringTable.GetString(1388169) Or gs_UserInfo(16) = StringTable.GetString(1385718) Or gs_UserInfo(16) = StringTable.GetString(1400088) Then
                mnuRptInOutAudit.Visibility = BarItemVisibility.Always
            Else
                mnuRptInOutAudit.Visibility = BarItemVisibility.Never
            End If
            ' There is no Else here. For other company types, mnuRptPanVerifyDetail keeps the
            ' visibility it had before this method ran.
            If gs_CompType = StringTable.GetString(2134) Then
                mnuRptPanVerifyDetail.Visibility = BarItemVisibility.Never
            End If
        Catch ex As Exception
            ' A failure anywhere in the role block stops the rest of it. Items already set keep
            ' their new values, and the items not reached keep the values from the query block.
            Call ShowErrorMessage(ex, Me)
        End Try

    End Sub
End Class
