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
