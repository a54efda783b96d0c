Option Compare Text

Imports DevExpress.Accessibility
Imports DevExpress.CodeParser
Imports DevExpress.Utils
Imports System.Windows.forms
Imports DevExpress.XtraReports.UI

Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnumodificationLet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumodificationLet.ItemClick
        ' MainformDisplay is not called here. All four letter menu items are disabled together
        ' while this shared instance is open. pnMenuIndex is set before Show.
        frmComRptLet.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.pnMenuIndex = 15
        frmComRptLet.Show()
    End Sub

End Class
