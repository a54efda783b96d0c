Imports System.IO
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    End Sub

    End Sub

    End Sub

    Private Sub mnuStockModifyLetter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuStockModifyLetter.ItemClick
        ' frmComRptLet is a default instance whose pnMenuIndex is set per item; 24 is the value
        ' this item assigns.
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 24
        ' Unlike the other handlers, this one disables three other letter items along with its
        ' own, so none of them can be used while this screen is open.
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuStockModifyLetter.Enabled = False
        ' Show comes last here, after all four items are disabled. Every other handler shows the
        ' form first.
        frmComRptLet.Show()
    End Sub

    End Sub

End Class
