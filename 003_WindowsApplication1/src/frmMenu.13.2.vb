Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraBars
Imports CCMDPBase

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

#Region "letter"
#End Region

    Private Sub mnuTradingMemberDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTradingMemberDetails.ItemClick
        MainformDisplay()
        FrmLdTradingMemberMaster.MdiParent = Me
        FrmLdTradingMemberMaster.Show()
        mnuTradingMemberDetails.Enabled = False
    End Sub

    Private Sub mnuLDRiskProfileMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDRiskProfileMaster.ItemClick
        MainformDisplay()
        frmLDRiskProfileMast.MdiParent = Me
        frmLDRiskProfileMast.Show()
        mnuLDRiskProfileMaster.Enabled = False
    End Sub

    Private Sub mnuldPrefixNumbermast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldPrefixNumbermast.ItemClick
        MainformDisplay()
        frmLDPrefixMast.MdiParent = Me
        frmLDPrefixMast.Show()
        mnuldPrefixNumbermast.Enabled = False
    End Sub

    Private Sub mnuLDcustodianmast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDcustodianmast.ItemClick
        MainformDisplay()
        frmLDCustodianMaster.MdiParent = Me
        frmLDCustodianMaster.Show()
        mnuLDcustodianmast.Enabled = False
    End Sub

    Private Sub mnuLdCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdCategoryMaster.ItemClick
        MainformDisplay()
        FrmLDCategoryMaster.MdiParent = Me
        FrmLDCategoryMaster.Show()
        mnuLdCategoryMaster.Enabled = False
    End Sub

    Private Sub mnuLdChequeBookMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdChequeBookMaster.ItemClick
        MainformDisplay()
        FrmLDChequeBookMast.MdiParent = Me
        FrmLDChequeBookMast.Show()
        mnuLdChequeBookMaster.Enabled = False
    End Sub

    Private Sub mnuAMLMasterProfile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAMLMasterProfile.ItemClick
        MainformDisplay()
        FrmLDAMLMasterProfile.MdiParent = Me
        FrmLDAMLMasterProfile.Show()
        mnuAMLMasterProfile.Enabled = False
    End Sub

    Private Sub mnuLdFiiIcXlsFieldMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdFiiIcXlsFieldMaster.ItemClick
        MainformDisplay()
        FrmLdFiiIcXlsFieldMaster.MdiParent = Me
        FrmLdFiiIcXlsFieldMaster.Show()
        mnuLdFiiIcXlsFieldMaster.Enabled = False
    End Sub

    Private Sub mnuOpeningBalance_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuOpeningBalance.ItemClick
        MainformDisplay()
        FrmLDOpeningBalance.MdiParent = Me
        FrmLDOpeningBalance.Show()
        mnuOpeningBalance.Enabled = False
    End Sub

    Private Sub mnuLdInvestorGroup_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdInvestorGroup.ItemClick
        MainformDisplay()
        frmLDInvestorGroupMast.MdiParent = Me
        frmLDInvestorGroupMast.Show()
        mnuLdInvestorGroup.Enabled = False
    End Sub

End Class
