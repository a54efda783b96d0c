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

    Private Sub mnuCTCLTermMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCTCLTermMast.ItemClick
        MainformDisplay()
        ' A form cannot be both an MDI container and an MDI child. Setting MdiParent while
        ' IsMdiContainer is True throws ArgumentException, so IsMdiContainer has to be cleared
        ' first.
        FrmLDGCTCLTerminalMast.IsMdiContainer = False
        FrmLDGCTCLTerminalMast.MdiParent = Me
        FrmLDGCTCLTerminalMast.Show()
        mnuCTCLTermMast.Enabled = False

    End Sub

    Private Sub mnuNeatTerminalRegistration_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNeatTerminalRegistration.ItemClick
        MainformDisplay()
        FrmNeatTerminalRegistration.MdiParent = Me
        FrmNeatTerminalRegistration.Show()
        mnuNeatTerminalRegistration.Enabled = False
    End Sub

End Class
