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

    Private Sub mnuldclbrokchangefile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBulkBrokUpdate.ItemClick
        MainformDisplay()
        frmLDBulkBrokUpdate.MdiParent = Me
        frmLDBulkBrokUpdate.Show()
        mnuldBulkBrokUpdate.Enabled = False
    End Sub

End Class
