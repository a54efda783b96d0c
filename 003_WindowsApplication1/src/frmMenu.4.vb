' Menu-click handlers on the MDI parent form, each of which opens one master-maintenance child
' window inside this form. Nearly every handler follows the same steps: leave early when
' pMasterReturn equals the inquiry back-office constant, call FrmMasterMenu, attach the child form
' to this MDI parent, show it, then disable the clicked menu item. The client-update handler
' differs because it gates on IntrodCo and on a file under the startup path instead. The
' bank-import handler differs because it also checks menu access first. Option Compare Text makes
' any string comparison with = in this file ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports CCMDPBase
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraRichEdit
Imports System.IO
Imports DevExpress.XtraCharts
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the client-update master form; its guards differ from every other handler in this file
    ''' because it never reads pMasterReturn.
    ''' </summary>
    Private Sub MastInfo_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MastInfo.ItemClick
        ' The file check runs only when user-info slot 16 matches the programmer constant; any
        ' other user skips straight to the IntrodCo test.
        If GVariableModule.gUserInfo(16) = GConstantModule.gprogrammer Then
            If File.Exists(Application.StartupPath & GConstantModule.ClientUpdateMastertxt) = False Then
                ' The user is told why the form will not open, and the handler ends before any
                ' flag or menu state is touched.
                XtraMessageBox.Show(GConstantModule.CertainlyPleaseClickOnMountKYCandThenAccessTheMasterDetails, Me.Text)
                Exit Sub
            End If
        End If

        ' When IntrodCo does not match, the click does nothing at all, with no message shown.
        If Me.IntrodCo = GConstantModule.InQuiryBackOffice Then
            ' Both shared values are set before FrmMasterMenu is called and before the form is
            ' shown, so that call and the child form see them already set.
            pMasterReturnFlag = False
            pMastername = GConstantModule.ClientUpdateMaster
            FrmMasterMenu()
            ' Three menu items are disabled here, not only the clicked one, so the two retransmit
            ' and account-change entries are also unavailable while this form is open.
            MastInfo.Enabled = False
            Clientinfoforretransmit.Enabled = False
            ClientInfoforacchange.Enabled = False
            ' frmClientUpdateMaster is used through its Visual Basic default instance, so repeated
            ' clicks would reuse one form object rather than create a new one.
            frmClientUpdateMaster.MdiParent = Me
            frmClientUpdateMaster.Show()
        End If
    End Sub

    Private Sub mnuNorbenoDSA_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoDSA.ItemClick
        ' Same early exit as the handlers below: no child form opens and the menu item stays
        ' enabled.
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        ' Every handler calls FrmMasterMenu before assigning MdiParent and calling Show; keep that
        ' order when adding a new entry.
        FrmMasterMenu()
        frmBranchdsa.MdiParent = Me
        frmBranchdsa.Show()
        ' The item is disabled only after Show succeeds, so a second click cannot reach this
        ' handler while the item stays disabled.
        Me.mnuNorbenoDSA.Enabled = False
    End Sub

    Private Sub mnuNorbenoDST_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoDST.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmBranchdst.MdiParent = Me
        frmBranchdst.Show()
        Me.mnuNorbenoDST.Enabled = False
    End Sub

    Private Sub mnudocmaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudocmaster.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmDocMaster.MdiParent = Me
        frmDocMaster.Show()
        Me.mnudocmaster.Enabled = False
    End Sub

    Private Sub mnudocproofmaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudocproofmaster.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmDocproofMaster.MdiParent = Me
        frmDocproofMaster.Show()
        Me.mnudocproofmaster.Enabled = False
    End Sub

    Private Sub mnuidbisourcebankbranch_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbisourcebankbranch.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmSourceBankBranchMaster.MdiParent = Me
        frmSourceBankBranchMaster.Show()
        Me.mnuidbisourcebankbranch.Enabled = False
    End Sub

    Private Sub mnuidbisourcebank_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbisourcebank.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmNorbenoSourceBank.MdiParent = Me
        frmNorbenoSourceBank.Show()
        Me.mnuidbisourcebank.Enabled = False
    End Sub


    Private Sub mnuidbisourcebranch_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbisourcebranch.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmSourceBranchMaster.MdiParent = Me
        frmSourceBranchMaster.Show()
        Me.mnuidbisourcebranch.Enabled = False
    End Sub


    Private Sub mnunsdlfamily_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlfamily.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        ' Unlike the default-instance handlers, a new form object is built on each click, and the
        ' depository passed in its DpDetail selects NSDL.
        Dim objcdsl As New FrmCDSLFamilymaster(New DpDetail(Depository.NSDL))
        objcdsl.MdiParent = Me
        objcdsl.Show()
        mnunsdlfamily.Enabled = False
    End Sub

    Private Sub mnuCDSLFamily_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLFamily.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        ' The same family-master class serves both depositories; only the DpDetail argument
        ' differs from the NSDL handler above.
        Dim objcdsl As New FrmCDSLFamilymaster(New DpDetail(Depository.CDSL))
        objcdsl.MdiParent = Me
        objcdsl.Show()
        mnuCDSLFamily.Enabled = False
    End Sub

    Private Sub mnunsdlbranch_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlbranch.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        ' The branch master follows the family-master pattern: one class, with the depository
        ' chosen by the DpDetail passed to its constructor.
        Dim NSDLbRANCH As New FrmCDSLBranchMaster(New DpDetail(Depository.NSDL))
        NSDLbRANCH.MdiParent = Me
        NSDLbRANCH.Show()
        Me.mnunsdlbranch.Enabled = False
    End Sub

    Private Sub mnuCDSLBranch_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLBranch.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        ' A local reference only; once shown, the form is kept alive by the MDI parent, not by
        ' this variable.
        Dim CDSLBRANCH As New FrmCDSLBranchMaster(New DpDetail(Depository.CDSL))
        CDSLBRANCH.MdiParent = Me
        CDSLBRANCH.Show()
        Me.mnuCDSLBranch.Enabled = False
    End Sub

    Private Sub mIntroducer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mIntroducer.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmIntroducer.MdiParent = Me
        frmIntroducer.Show()
        Me.mIntroducer.Enabled = False
    End Sub


    Private Sub mnuNorbenoFranchisee_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoFranchisee.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmNORBENOFranchisee.MdiParent = Me
        frmNORBENOFranchisee.Show()
        Me.mnuNorbenoFranchisee.Enabled = False
    End Sub


    Private Sub mnuNorbenoProfile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoProfile.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmNORBENOProfileMaster.MdiParent = Me
        frmNORBENOProfileMaster.Show()
        Me.mnuNorbenoProfile.Enabled = False
    End Sub

    Private Sub mnureason_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnureason.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmReasonMaster.MdiParent = Me
        frmReasonMaster.Show()
        Me.mnureason.Enabled = False
    End Sub

    Private Sub mnuidbiagentcategory_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiagentcategory.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmAgentCategory.MdiParent = Me
        frmAgentCategory.Show()
        Me.mnuidbiagentcategory.Enabled = False
    End Sub

    ''' <summary>
    ''' This handler opens frmNorbenoCityMaster, a different form class from the FrmCityMaster
    ''' opened by mnuuticitymast below.
    ''' </summary>
    Private Sub mnuNorbenoCity_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoCity.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmNorbenoCityMaster.MdiParent = Me
        frmNorbenoCityMaster.Show()
        Me.mnuNorbenoCity.Enabled = False
    End Sub

    Private Sub mnuNorbenoICMSDst_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoICMSDst.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        frmNorbenoICicmsmaster.MdiParent = Me
        frmNorbenoICicmsmaster.Show()
        Me.mnuNorbenoICMSDst.Enabled = False
    End Sub

    Private Sub mnuNorbenoTeamLeaderAgent_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNorbenoTeamLeaderAgent.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        FrmNorbenoTeamLeaderAgent.MdiParent = Me
        FrmNorbenoTeamLeaderAgent.Show()
        Me.mnuNorbenoTeamLeaderAgent.Enabled = False
    End Sub

    ''' <summary>
    ''' The city, state and country handlers that follow each open their own default-instance form,
    ''' with the same guard and disable steps.
    ''' </summary>
    Private Sub mnuuticitymast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuticitymast.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        FrmCityMaster.MdiParent = Me
        FrmCityMaster.Show()
        Me.mnuuticitymast.Enabled = False
    End Sub

    Private Sub mnuutistatemaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutistatemaster.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        FrmStateMaster.MdiParent = Me
        FrmStateMaster.Show()
        Me.mnuutistatemaster.Enabled = False
    End Sub

    Private Sub mnuuticountrymaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuticountrymaster.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        FrmMasterMenu()
        FrmCountryMaster.MdiParent = Me
        FrmCountryMaster.Show()
        Me.mnuuticountrymaster.Enabled = False
    End Sub

    ''' <summary>
    ''' The only handler here that checks menu access before opening its form, and the only one that
    ''' configures the form before showing it.
    ''' </summary>
    Private Sub mnuBank_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBank.ItemClick
        If pMasterReturn = GConstantModule.InQuiryBackOffice Then Exit Sub
        ' The current heading and the internet path constant are copied into locals and passed to
        ' the access check.
        Dim Strheading As String = gstrHead
        Dim strintranetpath As String = GConstantModule.gstrinternet
        ' When access is refused, the handler leaves before FrmMasterMenu runs, so nothing opens
        ' and mnuBank stays enabled.
        If Not GVariableModule.CheckMenuAccess(Strheading, strintranetpath) Then Exit Sub
        FrmMasterMenu()
        FrmImportData.MdiParent = Me
        ' The import option is set before Show, so it is already Bank when the form's Load event
        ' runs on first display.
        FrmImportData.pcImpexpOption = PcImportExportOption.Bank
        FrmImportData.Show()
        Me.mnuBank.Enabled = False
    End Sub


End Class
