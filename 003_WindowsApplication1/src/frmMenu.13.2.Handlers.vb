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

    Private Sub mnuaccloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaccloseletter.ItemClick
        ' All closure letters run on one default instance of frmComRptLet, chosen by pnMenuIndex
        ' 18 to 21. That is why each letter handler disables the sibling letter items too, and not
        ' just itself. The letter handlers never call MainformDisplay.
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 18
        ' Index 18 and 19 disable the same five items. Index 20 also disables the segment item,
        ' and 21 adds the NSDL item as well. The items are disabled before Show.
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuDPcloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPcloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 19
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuSegmentCloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSegmentCloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        ' Besides the five items the first two letters disable, this also disables the segment
        ' letter item.
        frmComRptLet.pnMenuIndex = 20
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnunsdlcloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlcloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        ' This disables all seven letter items, the widest set of any letter handler.
        frmComRptLet.pnMenuIndex = 21
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        mnunsdlcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

End Class
