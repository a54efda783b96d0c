Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnurptPCRModifyLet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptPCRModifyLet.ItemClick

        ' pnMenuIndex is set on the default instance before it is shown. The related menu items
        ' are disabled first, so none of them can be used while the form opens.
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 22
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnurptPCRModifyLet.Enabled = False
        frmComRptLet.Show()
    End Sub

End Class
