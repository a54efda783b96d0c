Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    End Sub

    Private Sub mnuEmailReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEmailReport.ItemClick
        FrmEmail_Entry.MdiParent = Me
        FrmEmail_Entry.Show()
        mnuEmailReport.Enabled = False
    End Sub

    End Sub

End Class
