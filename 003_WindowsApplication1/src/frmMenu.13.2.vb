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


    Private Sub mnucdslpledgeemaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslpledgeemaster.ItemClick
        MainformDisplay()
        frmPledgePreference.MdiParent = Me
        ' The CDSL and NSDL pledgee items share the default instance of frmPledgePreference and
        ' pass 2 and 3. No handler in this file sets 1.
        frmPledgePreference.nPledgeindex = 2
        frmPledgePreference.Show()
        mnucdslpledgeemaster.Enabled = False
    End Sub

    Private Sub mnunsdlpledgeemaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlpledgeemaster.ItemClick
        MainformDisplay()
        frmPledgePreference.MdiParent = Me
        ' This shares the form object with the CDSL pledgee item, so whichever index was set last
        ' is the one the form holds.
        frmPledgePreference.nPledgeindex = 3
        frmPledgePreference.Show()
        mnunsdlpledgeemaster.Enabled = False
    End Sub
End Class
