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

    Private Sub mnuImportDebarred_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportDebarred.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        ' frmImpData serves several menu items. pcImpexpOption is set before Show to pick which
        ' import it runs.
        frmImpData.pcImpexpOption = "Debarred"
        frmImpData.Show()
        mnuImportDebarred.Enabled = False
    End Sub

    Private Sub MnuCDSLChargesVar_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuCDSLChargesVar.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "CdslCharges"
        frmImpData.Show()
        MnuCDSLChargesVar.Enabled = False
    End Sub

    Private Sub mnuImpNSDlChg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpNSDlChg.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NsdlCharges"
        frmImpData.Show()
        MnuCDSLChargesVar.Enabled = False
    End Sub

    Private Sub mnuBulkDealerCodeImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkDealerCodeImport.ItemClick
        ' When Checkrole returns False, no form opens and the item stays enabled.
        If Not Checkrole("ImportBulkDealerCode", "Import Bulk Dealer Code") Then Exit Sub
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Dealer Code Import"
        frmImpData.Show()
        mnuBulkDealerCodeImport.Enabled = False
    End Sub

    Private Sub mnuUCCResponseImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUCCResponseImport.ItemClick
        MainformDisplay()

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "UCC Response"
        frmImpData.Show()
        mnuUCCResponseImport.Enabled = False
    End Sub

    Private Sub mnuBulkCallconfirmation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkCallconfirmation.ItemClick
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Call Confirmation"
        frmImpData.Show()
        mnuBulkCallconfirmation.Enabled = False
    End Sub

End Class
