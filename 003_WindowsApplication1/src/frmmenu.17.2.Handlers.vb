Imports System.IO
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuPOAmodification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPOAmodification.ItemClick
        Dim pnAction As String = "POAMODIFICATION"
        Dim pnReason As String = ""
        ' When Checkrole returns False the handler leaves before anything is attached, shown or
        ' disabled. The item therefore stays enabled and can be tried again. pnReason goes in as
        ' an empty string.
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmPOAmodification.MdiParent = Me
        frmPOAmodification.Show()
        mnuPOAmodification.Enabled = False
    End Sub

    Private Sub mnuCddModification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCddModification.ItemClick
        FrmCDDModification.MdiParent = Me
        FrmCDDModification.Show()
        mnuCddModification.Enabled = False
    End Sub

    Private Sub mnuAccountMerging_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccountMerging.ItemClick
        Dim pnAction As String = "modifyaccount"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        ' Access to the merging screen is gated by the modifyaccount action code, not a code named
        ' after merging.
        frmAccountMerging.MdiParent = Me
        frmAccountMerging.Show()
        mnuAccountMerging.Enabled = False
    End Sub

    Private Sub mnuBeneficiaryIDMapping_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBeneficiaryIDMapping.ItemClick
        Dim pnAction As String = "BENEIDMAPEDIT"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        FrmbeneficiaryIDmapping.MdiParent = Me
        FrmbeneficiaryIDmapping.Show()
        mnuBeneficiaryIDMapping.Enabled = False
    End Sub

    End Sub

    End Sub

    Private Sub mnuStockModifyLetter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuStockModifyLetter.ItemClick
        ' frmComRptLet is a default instance whose pnMenuIndex is set per item; 24 is the value
        ' this item assigns.
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 24
        ' Unlike the other handlers, this one disables three other letter items along with its
        ' own, so none of them can be used while this screen is open.
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuStockModifyLetter.Enabled = False
        ' Show comes last here, after all four items are disabled. Every other handler shows the
        ' form first.
        frmComRptLet.Show()
    End Sub

    Private Sub mnuDPRecoveryModule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPRecoveryModule.ItemClick
        Dim pnAction As String = "DPRECOVERY"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        MainformDisplay()
        frmDPRecovery.MdiParent = Me
        frmDPRecovery.Show()
        mnuDPRecoveryModule.Enabled = False
    End Sub

    End Sub

End Class
