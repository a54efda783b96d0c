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

    Private Sub mnuclientmasternew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclientmasternew.ItemClick
        If gCompanyinfo(16) = "0035" Then
            ' For company code "0035" only, LdSchil.dll must be present in the startup folder. A
            ' missing file ends the click here with a message, so the client master is never
            ' opened.
            If Not (System.IO.File.Exists(Application.StartupPath & "\LdSchil.dll")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("LdSchil dll Not Found,Please update ", Me.Text)
                Exit Sub
            End If
        End If
        ' Both values live outside this method and are reset on every launch. The client master
        ' therefore does not inherit values left by an earlier opening.
        pCalledFromQuickSearch = False
        gcClmastOption = "MasterInfo"
        MainformDisplay()
        ' Two other menu items are turned off here. This item itself stays enabled and has no role
        ' check.
        MastInfo.Enabled = False
        Clientinfoforretransmit.Enabled = False

        FrmClientMaster_New.MdiParent = Me
        FrmClientMaster_New.Show()
    End Sub

    Private Sub mnuViewNSDLMultiDPRec_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuViewNSDLMultiDPRec.ItemClick
        MainformDisplay()
        frmShowMultiDPNSDL.MdiParent = Me
        frmShowMultiDPNSDL.Show()
        mnuViewNSDLMultiDPRec.Enabled = False
    End Sub

End Class
