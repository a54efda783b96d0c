' Menu click handlers on the main MDI form, each opening a child form inside it. Under Option
' Compare Text every string comparison here ignores case, so the GC.UserId = "Admin" guards also
' return early for "admin" or "ADMIN", and the scan-status test matches the same way. Most
' handlers run the same sequence: return at once for the Admin user id, optionally ask
' CanProceedGlobal with a title and MacId, optionally call CloseAllForms, set MdiParent to this
' form plus any mode option on the child, call Show, then disable the clicked menu item. Several
' menu items open one shared child form and differ only in the option string they set before Show.
Option Compare Text
Imports DevExpress.XtraBars.Helpers
Imports CCMService.Authentication.UserAuthClient
Imports TORVEDOR.DBOperations
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.Pdf
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The early Exit Sub means the Admin user id cannot open this form from the menu; the same
    ''' guard repeats in most handlers below.
    ''' </summary>
    Private Sub mnudpclientimport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudpclientimport.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "D Mat Client Import"
        Dim MacId As String = ""
        ' The form opens and the item is disabled only when CanProceedGlobal returns True for this
        ' title and MacId; on False the click changes nothing.
        If CanProceedGlobal(Title, MacId) Then
            sesstransaction.FrmObj.frmdpclientimport.MdiParent = Me
            sesstransaction.FrmObj.frmdpclientimport.Show()
            ' Disabling the item stops a second click from running this handler again; nothing in
            ' this file enables it again.
            mnudpclientimport.Enabled = False
        End If
    End Sub
    Private Sub mnuimpcdslcd11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpcdslcd11.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "CDSL Form Import"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then
            sesstransaction.FrmObj.frmimpcdslcd11.MdiParent = Me
            ' frmimpcdslcd11 is opened by the CDSL, NSDL, FATCA and user-defined import items, and
            ' the pcImpexpOption string set before Show is the only thing that differs between
            ' them: here CDSL_CD02.
            sesstransaction.FrmObj.frmimpcdslcd11.pcImpexpOption = "CDSL_CD02"
            sesstransaction.FrmObj.frmimpcdslcd11.Show()
            ' Only this item is disabled, so the other items that open frmimpcdslcd11 stay
            ' clickable and can assign a different pcImpexpOption to the same form.
            mnuimpcdslcd11.Enabled = False
        End If
    End Sub
    Private Sub mnuNSDLClientImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLClientImport.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "NSDL Form Import"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then
            sesstransaction.FrmObj.frmimpcdslcd11.MdiParent = Me
            ' Same shared import form as the CDSL item, given the NSDL_C08_NEW option instead.
            sesstransaction.FrmObj.frmimpcdslcd11.pcImpexpOption = "NSDL_C08_NEW"
            sesstransaction.FrmObj.frmimpcdslcd11.Show()
            mnuNSDLClientImport.Enabled = False
        End If
    End Sub
    Private Sub mnuFATCAdetailsExp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFATCAdetailsExp.ItemClick

        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "FATCA Details"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then
            sesstransaction.FrmObj.frmFATCAdetailsExp.MdiParent = Me
            sesstransaction.FrmObj.frmFATCAdetailsExp.Show()
            mnuFATCAdetailsExp.Enabled = False
        End If

    End Sub
    Private Sub mnuUtiProductPermission_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiProductPermission.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "UTI Product Permission"
        ' A fixed MacId literal is passed here, where the other handlers in this file pass an
        ' empty string.
        Dim MacId As String = "1E-9D-97-19-B9-47"
        If CanProceedGlobal(Title, MacId) Then
            ' CloseAllForms runs only after the check passes, so a refused request leaves the open
            ' child forms in place.
            CloseAllForms()
            sesstransaction.FrmObj.frmUtiProductPermission.MdiParent = Me
            sesstransaction.FrmObj.frmUtiProductPermission.pcImpExpOption = "UTI_PERMISSION"
            sesstransaction.FrmObj.frmUtiProductPermission.Show()
            mnuUtiProductPermission.Enabled = False

        End If
    End Sub
    Private Sub mnuProfileMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuProfileMaster.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        ' There is no CanProceedGlobal check, so any user id other than Admin closes the open
        ' child forms and opens the profile master.
        CloseAllForms()
        sesstransaction.FrmObj.frmProfileMaster.MdiParent = Me
        sesstransaction.FrmObj.frmProfileMaster.Show()
        mnuProfileMaster.Enabled = False
    End Sub
    Private Sub mnuDeliveryDeviceBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDeliveryDeviceBrok.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        CloseAllForms()
        ' Both flags are set to False before the form is shown, in this handler and in the
        ' normal-device handler alike, so neither value from an earlier choice remains.
        GC.DeviceDeliveryMode = False
        GC.DeviceNormalMode = False
        sesstransaction.FrmObj.frmDeliveryDeviceModificationBrok.MdiParent = Me
        sesstransaction.FrmObj.frmDeliveryDeviceModificationBrok.Show()
        mnuDeliveryDeviceBrok.Enabled = False

    End Sub
    Private Sub mnuNormalDeviceBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNormalDeviceBrok.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        CloseAllForms()
        GC.DeviceDeliveryMode = False
        GC.DeviceNormalMode = False
        sesstransaction.FrmObj.frmNormalDeviceModificationBrok.MdiParent = Me
        sesstransaction.FrmObj.frmNormalDeviceModificationBrok.Show()
        mnuNormalDeviceBrok.Enabled = False

    End Sub
    Private Sub mnurptTeleAuditor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptTeleAuditor.ItemClick
        ' A new frmRptAll is created on each click and the menu item is never disabled, so
        ' repeated clicks open further report windows; there is no Admin guard here.
        Dim frmReportAll As New frmRptAll
        CloseAllForms()
        frmReportAll.MdiParent = Me
        frmReportAll.pnMenuIndex = 47
        frmReportAll.Show()
    End Sub
    Private Sub mnuFatcaPoaGurImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFatcaPoaGurImport.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If

        Dim Title As String = "Fatca Details Import"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then

            sesstransaction.FrmObj.frmimpcdslcd11.MdiParent = Me
            ' Third option on the shared import form, set before Show like the CDSL and NSDL
            ' variants.
            sesstransaction.FrmObj.frmimpcdslcd11.pcImpexpOption = "FATCA_POA_GUARD_CLIENT_DETAILS"
            sesstransaction.FrmObj.frmimpcdslcd11.Show()
            mnuFatcaPoaGurImport.Enabled = False
        End If
    End Sub
    Private Sub mnuSubBrokVariation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSubBrokVariation.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "Sub Broker Variation"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then
            CloseAllForms()

            sesstransaction.FrmObj.frmSubBrokVariation.MdiParent = Me
            sesstransaction.FrmObj.frmSubBrokVariation.Show()
            mnuSubBrokVariation.Enabled = False
        End If
    End Sub
    Private Sub mnuUploadDocuments_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUploadDocuments.ItemClick

        ' Neither the Admin guard nor CanProceedGlobal applies, so every user reaches this form.
        sesstransaction.FrmObj.frmImpExpScanDocuments.MdiParent = Me
        sesstransaction.FrmObj.frmImpExpScanDocuments.pcImpexpOption = "UPLOAD_SCANNED_DOCUMENTS"
        ' The caption is set per mode because the upload and modify items open the same
        ' frmImpExpScanDocuments.
        sesstransaction.FrmObj.frmImpExpScanDocuments.Text = "Upload Document"
        sesstransaction.FrmObj.frmImpExpScanDocuments.Show()
        mnuUploadDocuments.Enabled = False
    End Sub
    Private Sub mnuVerifyTransmit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuVerifyTransmit.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If

        sesstransaction.FrmObj.frmverifytransmitmenu.MdiParent = Me
        ' Verify and re-verify share frmverifytransmitmenu and differ only in this option; each
        ' disables only its own item.
        sesstransaction.FrmObj.frmverifytransmitmenu.pcImpexpOption = "VERIFY_TRANSMIT_FORMS"
        sesstransaction.FrmObj.frmverifytransmitmenu.Show()
        mnuVerifyTransmit.Enabled = False
    End Sub
    Private Sub mnuReVerifyReTransmit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReVerifyReTransmit.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If

        sesstransaction.FrmObj.frmverifytransmitmenu.MdiParent = Me
        ' Re-verify variant of the same form, skipping CanProceedGlobal like the verify item.
        sesstransaction.FrmObj.frmverifytransmitmenu.pcImpexpOption = "REVERIFY_RETRANSMIT_FORMS"
        sesstransaction.FrmObj.frmverifytransmitmenu.Show()
        mnuReVerifyReTransmit.Enabled = False
    End Sub
    Private Sub mnuEmailReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEmailReport.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        sesstransaction.FrmObj.frmemailreport.MdiParent = Me
        sesstransaction.FrmObj.frmemailreport.Show()
        mnuEmailReport.Enabled = False
    End Sub
    Private Sub mnuRgDPModification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgDPModification.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        CloseAllForms()
        sesstransaction.FrmObj.frmUtiProductPermission.MdiParent = Me
        ' Reuses the UTI product permission form in another mode without the CanProceedGlobal
        ' check that mnuUtiProductPermission applies; only this item is disabled.
        sesstransaction.FrmObj.frmUtiProductPermission.pcImpExpOption = "RG_DP_TYPE_MODIFICATION"
        sesstransaction.FrmObj.frmUtiProductPermission.Show()
        mnuRgDPModification.Enabled = False
    End Sub
    Private Sub mnuScanImportSign_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScanImportSign.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "scan import sign"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then
            ' The GetScanStatus result is kept in msScanResult, and the image import form opens
            ' only when it equals Admin under case-insensitive comparison; otherwise the click
            ' shows nothing, and this item is never disabled.
            msScanResult = GetScanStatus()
            If msScanResult = "Admin" Then
                sesstransaction.FrmObj.frmImageImport.MdiParent = Me
                sesstransaction.FrmObj.frmImageImport.Show()
            End If
        End If
    End Sub
    Private Sub mnuModifyUploadDocuments_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuModifyUploadDocuments.ItemClick

        sesstransaction.FrmObj.frmImpExpScanDocuments.MdiParent = Me
        sesstransaction.FrmObj.frmImpExpScanDocuments.pcImpexpOption = "MODIFY_UPLOAD_SCANNED_DOCUMENTS"
        sesstransaction.FrmObj.frmImpExpScanDocuments.Text = "Modify Upload Documents"
        sesstransaction.FrmObj.frmImpExpScanDocuments.Show()
        ' Both upload items are disabled because either one would reassign pcImpexpOption and Text
        ' on the same frmImpExpScanDocuments.
        mnuUploadDocuments.Enabled = False
        mnuModifyUploadDocuments.Enabled = False
    End Sub

    Private Sub mnuISICmaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuISICmaster.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        sesstransaction.FrmObj.frmISICmaster.MdiParent = Me
        sesstransaction.FrmObj.frmISICmaster.Show()
        mnuISICmaster.Enabled = False
    End Sub

    Private Sub RptClientWiseAudit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RptClientWiseAudit.ItemClick
        sesstransaction.FrmObj.frmRptClientWiseAudit.MdiParent = Me
        ' The flag is set to True before Show; this handler has neither the Admin guard nor a
        ' CanProceedGlobal check.
        sesstransaction.FrmObj.frmRptClientWiseAudit.calledfrmseparatemenu = True
        sesstransaction.FrmObj.frmRptClientWiseAudit.Show()
        RptClientWiseAudit.Enabled = False
    End Sub
    Private Sub mnubulkuserdefinedimport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubulkuserdefinedimport.ItemClick
        If GC.UserId = "Admin" Then
            Exit Sub
        End If
        Dim Title As String = "Success"
        Dim MacId As String = ""
        If CanProceedGlobal(Title, MacId) Then
            sesstransaction.FrmObj.frmimpcdslcd11.MdiParent = Me
            ' Fourth option on the shared import form; as with the others, only the clicked item
            ' is disabled.
            sesstransaction.FrmObj.frmimpcdslcd11.pcImpexpOption = "UPLOAD_USER_DEFINED"
            sesstransaction.FrmObj.frmimpcdslcd11.Show()
            mnubulkuserdefinedimport.Enabled = False
        End If
    End Sub

End Class
