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

    Private Sub MnuDebarredFileImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuDebarredFileImport.ItemClick
        FrmDalvezoImpDebarred.MdiParent = Me
        FrmDalvezoImpDebarred.Show()
        MnuDebarredFileImport.Enabled = False

    End Sub

    Private Sub mnuClientImportView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientImportView.ItemClick
        frmClientViewImport.MdiParent = Me
        frmClientViewImport.Show()
        mnuClientImportView.Enabled = False
    End Sub

End Class
