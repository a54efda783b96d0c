Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuBulkTerminalUp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkTerminalUp.ItemClick
        Dim lcMenuName As String = "BULKTERMINALUP"
        Dim lcSpecname As String = ""

        ' A failed role check returns before anything is shown, so the menu item stays enabled for
        ' another try.
        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        ' frmImpData is the single default instance, reused by several import items. Only the
        ' pcImpexpOption text differs between them, and it is assigned before Show.
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Terminal Code Import"
        frmImpData.Show()
        ' Only this item is disabled. Other items that open frmImpData remain clickable and write
        ' pcImpexpOption on the same instance.
        mnuBulkTerminalUp.Enabled = False
    End Sub

    Private Sub mnuDPS9ClientImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPS9ClientImport.ItemClick
        Dim lcMenuName As String = "Importcdsldpb9"
        Dim lcSpecname As String = "DPS9 Client Import"

        ' Here lcSpecname is non-empty and is passed to Checkrole together with the menu name.
        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "DPS9 Client Import"
        frmImpData.Show()
        mnuDPS9ClientImport.Enabled = False
    End Sub

    Private Sub mnuimpcdslcd11_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpcdslcd11.ItemClick
        Dim lcMenuName As String = "IMPCDSLCD11"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "CDSL CM Details (CD 11)"
        frmImpData.Show()
        mnuimpcdslcd11.Enabled = False
    End Sub

    Private Sub mnuNSDLClientImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLClientImport.ItemClick
        Dim lcMenuName As String = "IMPNSDLCLIENT"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NSDL Client Import"
        frmImpData.Show()
        mnuNSDLClientImport.Enabled = False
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

    Private Sub mnuFatcaPoaGurImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFatcaPoaGurImport.ItemClick
        Dim lcMenuName As String = "ImportFatcaPoaGurdian"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import Fatca Poa Guardian"
        frmImpData.Show()
        mnuFatcaPoaGurImport.Enabled = False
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

    Private Sub mnubulkuserdefinedimport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubulkuserdefinedimport.ItemClick
        Dim lcMenuName As String = "IMPUSERREMARK"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Userdefined Data"
        frmImpData.Show()
        mnubulkuserdefinedimport.Enabled = False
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

    Private Sub mnuimputi90fieldsdata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputi90fieldsdata.ItemClick
        ' This item and the next two open frmImpData without a role check, unlike the other import
        ' items in this form.
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import 90 fields"
        frmImpData.Show()
        mnuimputi90fieldsdata.Enabled = False
    End Sub

    Private Sub mnuimputiAUMFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputiAUMFile.ItemClick
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import DP AUM File"
        frmImpData.Show()
        mnuimputiAUMFile.Enabled = False
    End Sub

    Private Sub mnuimputicdddata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputicdddata.ItemClick
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import CDD Details"
        frmImpData.Show()
        mnuimputicdddata.Enabled = False
    End Sub

    Private Sub mnuMailMergeMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailMergeMaster.ItemClick
        ' The item is not disabled, so repeated clicks call Show again on the one default
        ' instance.
        MainformDisplay()
        FrmMailMergeMaster.MdiParent = Me
        FrmMailMergeMaster.Show()
    End Sub

End Class
