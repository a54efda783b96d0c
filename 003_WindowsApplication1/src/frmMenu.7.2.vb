' Sets which bar items of the main menu form are visible, by writing BarItemVisibility.Always or
' Never onto each item in three stages, each inside its own Try. The first stage puts a fixed
' baseline on a long list of items. The second reads the parameter row of TBLPARAMETER through
' LD_DataTable and then shows a fixed group of items. The third branches on the company code in
' gCompanyinfo(16) and on the global flags gcdisplayJV, gcBrokslabcheckermaker and
' gcpanverifywithAPI. An item can be written in several stages, and the last write wins, so the
' order of the blocks decides the final menu. Option Compare Text makes every string test here,
' including the Select Case tests, case-insensitive, so a flag of "y" counts the same as "Y".
Option Compare Text

Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Security
Imports System.Security.Cryptography
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraRichEdit
Imports System.Web.Script.Serialization
Imports System.ServiceModel

Partial Public Class frmMenu
	Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Needs gCompanyinfo to hold at least 17 elements, and needs gcUserId, gcUserPass,
    ''' gcDataString and the three flag globals set before it is called. Items that this method
    ''' never writes keep whatever visibility they already had, so the method only overrides and
    ''' never rebuilds the whole menu.
    ''' </summary>
    Private Sub SetMenuDisplay()
        ' The flags start as empty strings. If TBLPARAMETER returns no row, the "Y" tests further
        ' down are false and the items they control stay hidden.
        Dim cThirdPartyLDSoftware As String = ""
        Dim cThirdpartyDP As String = ""
        Dim cThirdpartyDp_CDSL As String = ""
        Dim cThirdpartyDp_NSDL As String = ""
        Dim CBACKOFFICECDSL As String = ""
        Dim CDIRECTCDSL As String = ""
        Dim CDIRECTNSDL As String = ""
        Dim CBACKOFFICENSDL As String = ""
        ' Baseline stage: almost every listed item is forced to Never, so that the later stages
        ' only have to switch items on. mnuutireport11 and mnuPANReconimport are the exceptions
        ' and start visible.
        Try
            mnuExpLD.Visibility = BarItemVisibility.Never
            mnuExpPOAToCDSLFront.Visibility = BarItemVisibility.Never
            mnuExpCDSLFront.Visibility = BarItemVisibility.Never
            mnuexpCDSLBack.Visibility = BarItemVisibility.Never
            mnuexpNSDLFront.Visibility = BarItemVisibility.Never
            mnuexpNSDLClientPoaMapping.Visibility = BarItemVisibility.Never
            mnuutiexport.Visibility = BarItemVisibility.Never
            mnuCDSLImpBank.Visibility = BarItemVisibility.Never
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
            ' Later stages switch mnuutireport11 back to Always for "0002", "-000" and "0028", and
            ' no later line hides it, so it stays visible for every company code as long as this
            ' stage runs to here.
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
            ' mnuPANReconimport is the last baseline write. If an earlier line here throws, it
            ' keeps its previous state. Only the "0035" case further down hides it again.
            mnuPANReconimport.Visibility = BarItemVisibility.Always

        Catch ex As Exception
            ' A failure skips the rest of the baseline, but control then falls through to the next
            ' Try, so the parameter stage and the company stage still run on top of a partial
            ' baseline.
            CatchOperations(ex, Me)
        End Try
        Try
            ' The statement is built from three fragments, and each fragment ends with a comma, so
            ' the concatenation yields one comma-separated column list.
            Dim lsqlstring As String = ""

            lsqlstring = lsqlstring + "SELECT CTHIRDPARTYLDSOFTWARE,CTHIRDPARTYDPCDSLSOFTWARE,"
            lsqlstring = lsqlstring + "CTHIRDPARTYDPNSDLSOFTWARE , CDIRECTCDSL,CBACKOFFICECDSL,"
            lsqlstring = lsqlstring + "CDIRECTNSDL,CBACKOFFICENSDL FROM TBLPARAMETER"
            Dim lCDMSSum As String = String.Empty
            ' The result goes into the form-level field mlodatatable, which overwrites whatever
            ' that field held before. If the call returns Nothing, the Rows access below throws
            ' and the whole second stage is skipped by its Catch.
            mlodatatable = LD_DataTable(lsqlstring, gcUserId, gcUserPass, gcDataString(0), lCDMSSum)
            ' Only row 0 is read, so TBLPARAMETER is treated as a single-row table and any further
            ' rows are ignored. With zero rows, all the flags keep their empty start values.
            If (mlodatatable.Rows.Count > 0) Then
                ' ToString on a DBNull column value gives an empty string, so a NULL column
                ' behaves the same as "N" in the tests below.
                cThirdPartyLDSoftware = mlodatatable.Rows(0)("CTHIRDPARTYLDSOFTWARE").ToString()
                cThirdpartyDp_CDSL = mlodatatable.Rows(0)("CTHIRDPARTYDPCDSLSOFTWARE").ToString()
                cThirdpartyDp_NSDL = mlodatatable.Rows(0)("CTHIRDPARTYDPNSDLSOFTWARE").ToString()
                CDIRECTCDSL = mlodatatable.Rows(0)("CDIRECTCDSL").ToString()
                CBACKOFFICECDSL = mlodatatable.Rows(0)("CBACKOFFICECDSL").ToString()
                CDIRECTNSDL = mlodatatable.Rows(0)("CDIRECTNSDL").ToString()
                CBACKOFFICENSDL = mlodatatable.Rows(0)("CBACKOFFICENSDL").ToString()
            End If
            ' The LD export item is driven only by its parameter column. A value of "Y" or "y"
            ' shows it, and anything else, including empty or NULL, hides it.
            If cThirdPartyLDSoftware = "Y" Then
                mnuExpLD.Visibility = BarItemVisibility.Always
            Else
                mnuExpLD.Visibility = BarItemVisibility.Never
            End If
            If CBACKOFFICECDSL = "Y" Then
                mnuexpCDSLBack.Visibility = BarItemVisibility.Always
            Else
                mnuexpCDSLBack.Visibility = BarItemVisibility.Never
            End If
            ' From here on, items are shown whatever the parameter row held. Several of them, such
            ' as mnuClientRetransmit, mnuutireport1 to mnuutireport6, mnuCouriermast and
            ' mnudocmaster, are not in the baseline, so this stage is the only place this method
            ' writes them.
            mnuexpNSDLFront.Visibility = BarItemVisibility.Always
            mnuSendFranking.Visibility = BarItemVisibility.Always
            mnuReceiveFranking.Visibility = BarItemVisibility.Always
            mnuClientRetransmit.Visibility = BarItemVisibility.Always
            mnuClientUnverify.Visibility = BarItemVisibility.Always
            mnuExpPOAToCDSLFront.Visibility = BarItemVisibility.Always
            mnuExpCDSLFront.Visibility = BarItemVisibility.Always
            mnuexpNSDLClientPoaMapping.Visibility = BarItemVisibility.Always
            mnuCDSLImpBank.Visibility = BarItemVisibility.Always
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
            ' mnuEmployee is shown here. Only the "0001" branch hides it again, and the catch-all
            ' branch leaves it alone, so a code such as "0035" ends with it visible.
            mnuEmployee.Visibility = BarItemVisibility.Always

        Catch ex As Exception
            ' If this stage throws, for example because the query fails, none of the Always writes
            ' above run. The items then stay at the baseline, except where the company stage below
            ' switches them on.
            CatchOperations(ex, Me)
        End Try

        Try


            ' Company-specific stage. Exactly one of four paths runs, keyed on the four-character
            ' code in gCompanyinfo(16). The test is a plain text match, so a code stored as "2"
            ' does not match "0002" and goes to the catch-all Else. An index error on gCompanyinfo
            ' is caught at the end and skips this whole stage.
            If gCompanyinfo(16) = "0001" Then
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
                ' For "0001", the UTI-named items are hidden and the Norbeno and NORBENO-named
                ' items are shown. Branch "0002" below does the reverse.
                mnuUtiDoc.Visibility = BarItemVisibility.Always
                ' mnulocation is shown for "0001" and "0002" and hidden by the catch-all. The
                ' "0009", "0016" and "-000" paths leave it at the baseline Never.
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
                ' mnuldNbfcPoaslipmast and mnuidbiexport are written nowhere else in this method,
                ' so for every other code they keep the visibility they had before the call.
                mnuldNbfcPoaslipmast.Visibility = BarItemVisibility.Always
                mnuidbiexport.Visibility = BarItemVisibility.Always
            ElseIf gCompanyinfo(16) = "0002" Then
                ' Shows the UTI-named masters and reports and the user-administration group for
                ' "0002". That group survives the filter further down because "0002" is one of the
                ' allowed codes there.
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
                ' mnuutirpt8 is hidden even for "0002", unlike the other UTI-named report items in
                ' this branch.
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
                ' mnuBank, mnuPOAExport and mnurptutifatca are shown only in this branch, and no
                ' other branch hides them. Outside "0002", mnuBank stays at the baseline Never,
                ' and the other two keep their prior state.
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
                mnuPOAExport.Visibility = BarItemVisibility.Always
                mnuUserOracleAudit.Visibility = BarItemVisibility.Always
                mnuUserProfileAudit.Visibility = BarItemVisibility.Always
                mnuUtiProductPermission.Visibility = BarItemVisibility.Always
                mnuProfileMaster.Visibility = BarItemVisibility.Always
                mnuExpUtiNorkom.Visibility = BarItemVisibility.Always

                ' These CDD, risk and UID items are shown only here and hidden only by the
                ' catch-all Else. The "0001", "0009", "0016" and "-000" paths do not touch them,
                ' so for those codes they keep their prior state.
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
            ElseIf gCompanyinfo(16) = "0009" Or gCompanyinfo(16) = "0016" Then
                menuMasterSpecific.Visibility = BarItemVisibility.Always
                mnujrgJVTransfer.Visibility = BarItemVisibility.Always
                mnujrgschmmaster.Visibility = BarItemVisibility.Always
                mnuSource.Visibility = BarItemVisibility.Never
            Else
                ' For "-000", the JV items and the UTI-named reports are switched on together. The
                ' Norbeno and NORBENO-named items are not touched, so they stay at the Never
                ' baseline.
                If gCompanyinfo(16) = "-000" Then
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
                    ' Catch-all for every code not matched above, for example "0003", "0014",
                    ' "0022" or "0035". It hides the UTI, Norbeno, CDD and UID groups, but it does
                    ' not touch mnuEmployee or mnuEvlaliaWelcome, which therefore stay visible
                    ' from the second stage.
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
                    ' The checks that follow this branch can undo this write. For "0014", this
                    ' line sets mnuexpnsdlmodclpoa to Never and the "0014" test further down sets
                    ' it back to Always, so those checks must stay after this block.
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
            End If
            ' This must run after the branch above, because codes that fell into the catch-all are
            ' then adjusted here. For "0022", some of these items are decided again further down.
            ' mnuImpDalvezoXml is reset by the Select below, and the user-administration items
            ' are kept only because "0022" is in the allowed list at the filter.
            If gCompanyinfo(16) = "0022" Then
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
                ' The Dalvezo and PCR items shown here survive the reset further down, because
                ' that reset runs only for codes other than "0022". mnurptPCRRejectLet is not
                ' shown here, so for "0022" it keeps its prior state.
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
            Else
                ' These three codes went through the catch-all Else above. Each of them has one
                ' item re-enabled here, after the catch-all has run.
                If gCompanyinfo(16) = "0014" Then
                    mnuexpnsdlmodclpoa.Visibility = BarItemVisibility.Always
                ElseIf gCompanyinfo(16) = "0003" Then
                    ' For "0003", this repeats the Always from the second stage, so the item is
                    ' shown even if that stage threw before reaching it. The "0028" line below
                    ' works the same way for mnuutireport11.
                    mnuEvlaliaWelcome.Visibility = BarItemVisibility.Always
                ElseIf gCompanyinfo(16) = "0028" Then
                    mnuutireport11.Visibility = BarItemVisibility.Always
                End If

            End If

            ' This Select is the final word on mnuImpDalvezoXml for every code. It overrides the
            ' assignment in the "0022" block above.
            Select Case gCompanyinfo(16)
                ' For example, "0030" takes the catch-all Else, which leaves mnuImpDalvezoXml
                ' untouched, so this case is the only place where it is shown for that code.
                Case "0022", "0030", "0003", "0027", "0002", "0039", "0035", "0042"
                    mnuImpDalvezoXml.Visibility = BarItemVisibility.Always
                Case Else
                    mnuImpDalvezoXml.Visibility = BarItemVisibility.Never
            End Select
            ' mnuReEkycDataUpdateReport is written only by this Select, so the four listed codes
            ' fully decide it.
            Select Case gCompanyinfo(16)
                Case "0011", "0019", "0025", "0029"
                    mnuReEkycDataUpdateReport.Visibility = BarItemVisibility.Always
                Case Else
                    mnuReEkycDataUpdateReport.Visibility = BarItemVisibility.Never
            End Select
            ' mnuBrokSchemeMaster is likewise decided only here. It is visible for "0002" and
            ' "0035" and hidden for every other code.
            Select Case gCompanyinfo(16)
                Case "0002", "0035"
                    mnuBrokSchemeMaster.Visibility = BarItemVisibility.Always
                Case Else
                    mnuBrokSchemeMaster.Visibility = BarItemVisibility.Never
            End Select

            ' This Select sets mnuPcrScanUpdate, but the reset below overwrites that for every
            ' code except "0022". Trace for "0035": this case sets Always, the reset sets Never,
            ' and the "0035" block further down sets Always again.
            Select Case gCompanyinfo(16)
                Case "0035"
                    mnuclmastmodification.Visibility = BarItemVisibility.Always
                    mnuRecieptExport.Visibility = BarItemVisibility.Always
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                    ' This is the only line that hides mnuPANReconimport, so for every code except
                    ' "0035" it keeps the Always from the end of the baseline.
                    mnuPANReconimport.Visibility = BarItemVisibility.Never
                Case "0022"
                    mnuclmastmodification.Visibility = BarItemVisibility.Never
                    mnuRecieptExport.Visibility = BarItemVisibility.Never
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                Case Else
                    mnuclmastmodification.Visibility = BarItemVisibility.Never
                    mnuRecieptExport.Visibility = BarItemVisibility.Never
                    mnuPcrScanUpdate.Visibility = BarItemVisibility.Never
            End Select

            ' Hides the user-administration group for every code except "0002", "0022" and "0033".
            ' No branch above shows these items for "0033", so this method leaves them as they
            ' were for that code. Or evaluates every comparison, which is harmless here because
            ' each is a plain string test.
            If Not (gCompanyinfo(16) = "0002" Or gCompanyinfo(16) = "0022" Or gCompanyinfo(16) = "0033") Then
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
                ' mnuutiProfileVerify is hidden here, and no line in this method ever sets it to
                ' Always.
                mnuutiProfileVerify.Visibility = BarItemVisibility.Never
            End If
            ' Clears the Dalvezo and PCR group for every code except "0022". This is why the block
            ' just below has to re-enable mnuPcrScanUpdate for "0035".
            If gCompanyinfo(16) <> "0022" Then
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
                mnuDalvezoBulkImp.Visibility = BarItemVisibility.Never
            End If
            ' This must stay after the reset above, or "0035" loses the item.
            If gCompanyinfo(16) = "0035" Then
                mnuPcrScanUpdate.Visibility = BarItemVisibility.Always
                ' The caption is changed only for "0035", and no branch sets it back for other
                ' codes.
                mnuPcrScanUpdate.Caption = "Modified Direct Transfer"
            End If
            ' Only "N" (or "n") hides the JV scheme item, and that overrides the Always given for
            ' "0009", "0016" and "-000". Any other value, including empty, leaves it as the
            ' branches set it. mnujrgJVTransfer is not affected.
            If gcdisplayJV = "N" Then
                mnujrgschmmaster.Visibility = BarItemVisibility.Never
            End If
            ' The checker-maker flag fully decides these five items for every company code. "Y" or
            ' "y" shows them, and any other value hides them.
            If gcBrokslabcheckermaker = "Y" Then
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
            ' mnuRptInOutAudit is decided only here, and it is visible for just the five listed
            ' codes.
            If gCompanyinfo(16) = "0005" Or gCompanyinfo(16) = "0003" Or gCompanyinfo(16) = "0016" Or gCompanyinfo(16) = "0020" Or gCompanyinfo(16) = "0011" Then
                mnuRptInOutAudit.Visibility = BarItemVisibility.Always
            Else
                mnuRptInOutAudit.Visibility = BarItemVisibility.Never
            End If
            ' There is no Else, so this method can only hide mnuRptPanVerifyDetail. For any flag
            ' value other than "N", it keeps its prior visibility.
            If gcpanverifywithAPI = "N" Then
                mnuRptPanVerifyDetail.Visibility = BarItemVisibility.Never
            End If

        Catch ex As Exception
            ' An exception here skips every later write in this stage. For example, if it happens
            ' before the "0035" block, mnuPcrScanUpdate keeps whatever value was last written to
            ' it before the exception.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
