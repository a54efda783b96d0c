Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    End Sub

    End Sub

    Private Sub mnuMailMergeMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailMergeMaster.ItemClick
        ' The item is not disabled, so repeated clicks call Show again on the one default
        ' instance.
        MainformDisplay()
        FrmMailMergeMaster.MdiParent = Me
        FrmMailMergeMaster.Show()
    End Sub

End Class
