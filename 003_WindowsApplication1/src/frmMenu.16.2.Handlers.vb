Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnudpclientimport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudpclientimport.ItemClick
        Dim lcMenuName As String = "DPCLIENTIMPORT"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmDPClientImport.MdiParent = Me
        frmDPClientImport.Show()
        mnudpclientimport.Enabled = False
    End Sub

    Private Sub mnuFATCAdetailsExp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFATCAdetailsExp.ItemClick
        Dim lcMenuName As String = "FATCAEXPORT"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmFatcaDetailsExport.MdiParent = Me
        frmFatcaDetailsExport.Show()
        mnuFATCAdetailsExp.Enabled = False
    End Sub

    Private Sub mnuUtiProductPermission_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiProductPermission.ItemClick
        Dim lcMenuName As String = "UTIPRODUCTEXPORT"
        Dim lcSpecname As String = "Export Product Permission"

        ' With the single-line form, MainformDisplay and the export screen are reached only after
        ' the role check passes.
        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub

        MainformDisplay()
        ' frmexpdata is one default instance shared by several export items. Each one sets its own
        ' pcImpExpOption text just before Show.
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "UTI Product Permission"
        frmexpdata.Show()
        mnuUtiProductPermission.Enabled = False
    End Sub

    Private Sub mnuUploadDocuments_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUploadDocuments.ItemClick
        ' frmUploadDocuments is shared with the modification-document item. The option and the
        ' caption are both reassigned on every launch, so the title matches the item used last.
        frmUploadDocuments.MdiParent = Me
        frmUploadDocuments.pcImpexpOption = "Account Opening Document"
        frmUploadDocuments.Text = "Upload & View Documents"
        frmUploadDocuments.Show()
        mnuUploadDocuments.Enabled = False
    End Sub

    Private Sub mnuVerifyTransmit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuVerifyTransmit.ItemClick
        ' frmClientVerifyTransmit is shared with the re-verify item. Each item writes its own
        ' option text before Show.
        frmClientVerifyTransmit.MdiParent = Me
        frmClientVerifyTransmit.pcImpexpOption = "VerifyUnverifyTransmit"
        frmClientVerifyTransmit.Show()
        mnuVerifyTransmit.Enabled = False
    End Sub

    Private Sub mnuReVerifyReTransmit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReVerifyReTransmit.ItemClick
        ' This item writes the re-verify option on the same shared instance.
        frmClientVerifyTransmit.MdiParent = Me
        frmClientVerifyTransmit.pcImpexpOption = "ReVerifyReUnverifyReTransmit"
        frmClientVerifyTransmit.Show()
        mnuReVerifyReTransmit.Enabled = False
    End Sub

    Private Sub mnuEmailReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEmailReport.ItemClick
        FrmEmail_Entry.MdiParent = Me
        FrmEmail_Entry.Show()
        mnuEmailReport.Enabled = False
    End Sub

    Private Sub mnuRgDPModifiedExp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgDPModification.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "DP Modified Export"
        frmexpdata.Show()
        mnuRgDPModification.Enabled = False
    End Sub

    Private Sub mnuScanImportSign_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScanImportSign.ItemClick
        Dim lcMenuName As String = "ScanSignature"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub
        ' The form opens only when checkconnection returns "Y". Under Option Compare Text, "y"
        ' also matches. Any other reply returns silently, and this item is never disabled.
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            frmscansignatureNew.MdiParent = Me
            frmscansignatureNew.Show()
        End If
    End Sub

    Private Sub mnuModifyUploadDocuments_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuModifyUploadDocuments.ItemClick
        ' This item sets the "Modification Document" option and its own caption on the same shared
        ' upload form instance.
        frmUploadDocuments.MdiParent = Me
        frmUploadDocuments.pcImpexpOption = "Modification Document"
        frmUploadDocuments.Text = "Modify Upload & View Documents"
        frmUploadDocuments.Show()
        mnuUploadDocuments.Enabled = False
    End Sub

    Private Sub mnuTestEmailRecordsList_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTestEmailRecordsList.ItemClick
        Dim lcMenuName As String = "TestEmailRecordsList"
        Dim lcSpecname As String = "Test Email Records List"

        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub

        MainformDisplay()
        frmexpdata.MdiParent = Me
        ' The option text must match the name frmexpdata expects for this export. A role check and
        ' MainformDisplay run first.
        frmexpdata.pcImpExpOption = "Test Email Records"
        frmexpdata.Show()
        mnuTestEmailRecordsList.Enabled = False

    End Sub

    Private Sub mnucentralKYCexport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucentralKYCexport.ItemClick
        Dim lcMenuName As String = "CENTRALKYCEXP"
        Dim lcSpecname As String = "Export Central KYC"

        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub

        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Central KYC Export"
        frmexpdata.Show()
        mnucentralKYCexport.Enabled = False
    End Sub

    Private Sub mnuDalvezoBulkImp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoBulkImp.ItemClick
        MainformDisplay()
        ' frmRgrBulkimpdata is opened without a role check. Its option is set before Show.
        frmRgrBulkimpdata.MdiParent = Me
        frmRgrBulkimpdata.pcImpexpOption = "Dalvezo Bulk Import"
        frmRgrBulkimpdata.Show()
        mnuDalvezoBulkImp.Enabled = False
    End Sub

    Private Sub mnuExpUtiNorkom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExpUtiNorkom.ItemClick
        Dim lcMenuName As String = "EXPUTIFILES"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        MainformDisplay()
        frmutiExportNorkom.MdiParent = Me
        frmutiExportNorkom.Show()
        mnuExpUtiNorkom.Enabled = False
    End Sub

    Private Sub mnuCDDDocMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDDocMaster.ItemClick
        frmCDDDocMaster.MdiParent = Me
        frmCDDDocMaster.Show()
        mnuCDDDocMaster.Enabled = True
    End Sub

    Private Sub mnuFATCAModification_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFATCAModification.ItemClick
        Dim lcMenuName As String = "FATCADETAILUPDATION"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        FrmFatcaModification.MdiParent = Me
        FrmFatcaModification.Show()
        mnuFATCAModification.Enabled = False
    End Sub

    Private Sub mnuImportKRADetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportKRADetails.ItemClick
        frmImportKRADetails.MdiParent = Me
        frmImportKRADetails.Show()
        mnuImportKRADetails.Enabled = False
    End Sub

    Private Sub mnuMailMergeMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailMergeMaster.ItemClick
        ' The item is not disabled, so repeated clicks call Show again on the one default
        ' instance.
        MainformDisplay()
        FrmMailMergeMaster.MdiParent = Me
        FrmMailMergeMaster.Show()
    End Sub

End Class
