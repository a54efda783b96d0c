Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuAccCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccCategoryMaster.ItemClick
        frmAccCategoryMaster.MdiParent = Me
        frmAccCategoryMaster.Show()
        mnuAccCategoryMaster.Enabled = True
    End Sub

    Private Sub mnuBillCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBillCategoryMaster.ItemClick
        frmBillCategoryMaster.MdiParent = Me
        frmBillCategoryMaster.Show()
        mnuBillCategoryMaster.Enabled = False
    End Sub

    Private Sub mnuISICmaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuISICmaster.ItemClick
        ' Enabled is set to True here, so the item stays clickable and later clicks show the same
        ' default instance again.
        frmISICmaster.MdiParent = Me
        frmISICmaster.Show()
        mnuISICmaster.Enabled = True
    End Sub

    Private Sub mnuProfileMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuProfileMaster.ItemClick
        MainformDisplay()
        frmProfileMaster.MdiParent = Me
        frmProfileMaster.Show()
        mnuProfileMaster.Enabled = False
    End Sub

    Private Sub mnuRiskReasonMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRiskReasonMaster.ItemClick
        ' As with the ISIC master, the item stays enabled after the form is shown.
        frmRiskReasonMaster.MdiParent = Me
        frmRiskReasonMaster.Show()
        mnuRiskReasonMaster.Enabled = True
    End Sub

    Private Sub mnuDeliveryDeviceBrok_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDeliveryDeviceBrok.ItemClick
        MainformDisplay()
        ' These flags are shared and cleared on each menu launch, so a True left by an earlier
        ' opening does not carry into this brokerage screen.
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDeliveryDeviceBrok.MdiParent = Me
        frmDeliveryDeviceBrok.Show()
        mnuDeliveryDeviceBrok.Enabled = False
    End Sub

End Class
