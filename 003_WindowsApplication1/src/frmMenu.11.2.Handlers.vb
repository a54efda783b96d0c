Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList
Imports System.ServiceModel
Imports DevExpress.XtraEditors.ButtonEdit
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuMailmerge_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailmerge.ItemClick
        Call MainformDisplay()
        FrmMailMergeNewRichedit.MdiParent = Me
        FrmMailMergeNewRichedit.Show()
    End Sub


End Class
