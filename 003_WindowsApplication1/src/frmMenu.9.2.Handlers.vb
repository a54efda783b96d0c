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

    Private Sub mnuEditClCode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEditClCode.ItemClick
        Dim lsrolle As String = "EDITCLIENTCODE"
        Dim lsmenu As String = "Edit Client Code"
        Dim llret As Boolean
        ' The screen opens only when Checkrole returns True.
        llret = Checkrole(lsrolle, lsmenu)
        If llret = False Then
            Exit Sub
        End If
        MainformDisplay()
        frmEditClientcode.MdiParent = Me
        frmEditClientcode.Show()
        mnuEditClCode.Enabled = False
    End Sub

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
