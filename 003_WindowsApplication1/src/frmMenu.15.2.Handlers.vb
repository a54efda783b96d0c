Option Compare Text

Imports System.IO
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnurptPCRRejectLet_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptPCRRejectLet.ItemClick
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 23
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnurptPCRModifyLet.Enabled = False
        frmComRptLet.Show()
    End Sub

    End Sub

End Class
