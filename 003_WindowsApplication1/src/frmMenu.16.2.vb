' Menu click handlers for the main MDI window, each of which opens a child form inside this form
' by setting its MdiParent and calling Show. Report items build a fresh frmRptAll or frmcomrpt on
' each click and pass a numeric pnMenuIndex, while the other items reuse a form's default
' instance, often after a Checkrole gate that ends the handler without opening anything when it
' returns False. Several items share one default instance (frmImpData, frmexpdata,
' frmUploadDocuments, frmClientVerifyTransmit) and differ only in the option string they write to
' it before Show. After showing, most handlers disable their own menu item, though a few set it to
' Enabled = True and leave it clickable. Option Compare Text makes each = string comparison here
' case-insensitive, including the "Y" connection test and the company code test.
Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each click builds a new frmcomrpt, so repeated clicks open separate windows; pnMenuIndex 46
    ''' is assigned after MdiParent and before Show, so the value is already set when the form is
    ''' displayed.
    ''' </summary>
    Private Sub mnurptUCCExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptUCCExport.ItemClick
        Dim lfrmObj As New frmcomrpt
        ' MainformDisplay runs after the report object is created but before it is parented; some
        ' default-instance handlers below also call it, while others open their form without it.
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 46
        lfrmObj.Show()
    End Sub

    Private Sub mnuAccCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccCategoryMaster.ItemClick
        frmAccCategoryMaster.MdiParent = Me
        frmAccCategoryMaster.Show()
        ' Setting Enabled to True after Show leaves this item clickable, so a second click calls
        ' Show again on the form's default instance instead of opening another window.
        mnuAccCategoryMaster.Enabled = True
    End Sub

    Private Sub mnuMailMergeMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailMergeMaster.ItemClick
        MainformDisplay()
        FrmMailMergeMaster.MdiParent = Me
        FrmMailMergeMaster.Show()
    End Sub
    Private Sub mnuRptutiCIP_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptutiCIP.ItemClick
        ' This uses the same new-instance pattern through frmRptAll; the index (53 here, and 47 to
        ' 52 for the other frmRptAll items in this file) is the only value that differs between
        ' the frmRptAll handlers.
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 53
        lfrmObj.Show()
    End Sub

    Private Sub mnuBillCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBillCategoryMaster.ItemClick
        frmBillCategoryMaster.MdiParent = Me
        frmBillCategoryMaster.Show()
        mnuBillCategoryMaster.Enabled = False
    End Sub

    Private Sub mnuScanImportSign_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScanImportSign.ItemClick
        Dim lcMenuName As String = "ScanSignature"
        Dim lcSpecname As String = ""

        ' Checkrole receives the menu name and an empty spec name, and a False result ends the
        ' handler before the connection check runs.
        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub
        ' lcCheckConnect is not declared in this method, so checkconnection's result is stored in
        ' a variable that lives outside it; the form opens only when that value equals "Y", and
        ' any other value ends the click with no message from this handler.
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            frmscansignatureNew.MdiParent = Me
            frmscansignatureNew.Show()
        End If
    End Sub

    Private Sub mnuModifyUploadDocuments_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuModifyUploadDocuments.ItemClick
        ' This item sets the "Modification Document" option and its own caption on the same shared
        ' upload form instance, so both upload items are disabled while it is open.
        frmUploadDocuments.MdiParent = Me
        ' The option and caption are written before Show, so whichever upload item ran last
        ' decides both on the one shared instance.
        frmUploadDocuments.pcImpexpOption = "Modification Document"
        frmUploadDocuments.Text = "Modify Upload & View Documents"
        frmUploadDocuments.Show()
        mnuUploadDocuments.Enabled = False
        mnuModifyUploadDocuments.Enabled = False
    End Sub

    Private Sub mnuISICmaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuISICmaster.ItemClick
        frmISICmaster.MdiParent = Me
        frmISICmaster.Show()
        mnuISICmaster.Enabled = True
    End Sub

    Private Sub mnurptInwardDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptInwardDetails.ItemClick
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 49
        lfrmObj.Show()
    End Sub

    Private Sub mnurptFATCA_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptFATCA.ItemClick
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 48
        lfrmObj.Show()
    End Sub

    Private Sub mnuCDDClientDetilsRpt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDClientDetilsRpt.ItemClick
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 51
        lfrmObj.Show()
    End Sub

    Private Sub mnuCDDClientAuditRpt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDClientAuditRpt.ItemClick
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 52
        lfrmObj.Show()
    End Sub

    Private Sub mnuProfileMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuProfileMaster.ItemClick
        MainformDisplay()
        frmProfileMaster.MdiParent = Me
        frmProfileMaster.Show()
        ' The profile master item is disabled only after MainformDisplay has run and the form has
        ' been shown.
        mnuProfileMaster.Enabled = False
    End Sub

    Private Sub mnurptTeleAuditor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptTeleAuditor.ItemClick
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 47
        lfrmObj.Show()
    End Sub

    Private Sub mnuRiskReasonMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRiskReasonMaster.ItemClick
        frmRiskReasonMaster.MdiParent = Me
        frmRiskReasonMaster.Show()
        mnuRiskReasonMaster.Enabled = True
    End Sub

    Private Sub mnuclientmasternew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclientmasternew.ItemClick
        ' The LdSchil.dll check runs only when company info entry 16 equals "0035"; other values
        ' go straight on to opening the client master.
        If gCompanyinfo(16) = "0035" Then
            ' The dll is looked for in the application startup folder; if it is absent, a message
            ' is shown and the handler exits before any global flag or menu item is changed.
            If Not (System.IO.File.Exists(Application.StartupPath & "\LdSchil.dll")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("LdSchil dll Not Found,Please update ", Me.Text)
                Exit Sub
            End If
        End If
        ' Both globals are set before Show, so the client master opens in master-info mode and not
        ' as a quick-search call, whatever an earlier caller left in them.
        pCalledFromQuickSearch = False
        gcClmastOption = "MasterInfo"
        MainformDisplay()
        ' MastInfo and Clientinfoforretransmit are disabled here, while this item itself stays
        ' enabled.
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

    Private Sub mnuDeliveryDeviceBrok_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDeliveryDeviceBrok.ItemClick
        MainformDisplay()
        ' Both caller flags are cleared before Show so values left by another caller are not
        ' carried into this opening; the normal brokerage handler below resets the same two flags.
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDeliveryDeviceBrok.MdiParent = Me
        frmDeliveryDeviceBrok.Show()
        mnuDeliveryDeviceBrok.Enabled = False
    End Sub

    Private Sub mnuNormalDeviceBrok_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNormalDeviceBrok.ItemClick
        MainformDisplay()
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmNormalDeviceBrok.MdiParent = Me
        frmNormalDeviceBrok.Show()
        mnuNormalDeviceBrok.Enabled = False
    End Sub

    Private Sub RptClientWiseAudit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RptClientWiseAudit.ItemClick
        frmauditqueryclient.MdiParent = Me
        ' The separate-menu flag and the date panel visibility are set on the default instance
        ' before Show, so both are in place when the form appears.
        frmauditqueryclient.calledfrmseparatemenu = True
        frmauditqueryclient.Pnldate.Visible = True
        frmauditqueryclient.Show()
        RptClientWiseAudit.Enabled = False
    End Sub

    Private Sub mnuUTISuspensionMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTISuspensionMaster.ItemClick
        frmUTISuspensionMaster.MdiParent = Me
        frmUTISuspensionMaster.Show()
        mnuUTISuspensionMaster.Enabled = False
    End Sub

    Private Sub mnuClientBrokUpdation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientBrokUpdation.ItemClick
        Dim lcMenuName As String = "CLIENTBROKUPDATION"
        Dim lcSpecname As String = ""

        ' On a False result nothing is displayed, MainformDisplay is not called, and the item
        ' stays enabled.
        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        MainformDisplay()
        frmClientBrokUpdation.MdiParent = Me
        frmClientBrokUpdation.Show()
        mnuClientBrokUpdation.Enabled = False
    End Sub

    Private Sub mnuBrokVariation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokVariation.ItemClick
        Dim lcMenuName As String = "BROKVARIATION"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        MainformDisplay()
        frmBrokVariation.MdiParent = Me
        frmBrokVariation.Show()
        mnuBrokVariation.Enabled = False
    End Sub

    Private Sub mnuSubBrokVariation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSubBrokVariation.ItemClick
        Dim lcMenuName As String = "SUBBROKVARIATION"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        MainformDisplay()
        frmBulkSubBrokerage.MdiParent = Me
        frmBulkSubBrokerage.Show()
        mnuSubBrokVariation.Enabled = False
    End Sub

    ''' <summary>
    ''' frmClientVerifyTransmit is one default instance shared with the re-verify item; each item
    ''' writes its own option and disables only itself, so choosing the other item while the form is
    ''' open overwrites the option on the window already shown.
    ''' </summary>
    Private Sub mnuVerifyTransmit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuVerifyTransmit.ItemClick
        frmClientVerifyTransmit.MdiParent = Me
        frmClientVerifyTransmit.pcImpexpOption = "VerifyUnverifyTransmit"
        frmClientVerifyTransmit.Show()
        mnuVerifyTransmit.Enabled = False
    End Sub

    Private Sub mnuReVerifyReTransmit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReVerifyReTransmit.ItemClick
        frmClientVerifyTransmit.MdiParent = Me
        ' This is the same instance as the verify item, opened with the re-verify option.
        frmClientVerifyTransmit.pcImpexpOption = "ReVerifyReUnverifyReTransmit"
        frmClientVerifyTransmit.Show()
        mnuReVerifyReTransmit.Enabled = False
    End Sub

    Private Sub mnuEmailReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEmailReport.ItemClick
        FrmEmail_Entry.MdiParent = Me
        FrmEmail_Entry.Show()
        mnuEmailReport.Enabled = False
    End Sub

    Private Sub mnuUploadDocuments_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUploadDocuments.ItemClick
        frmUploadDocuments.MdiParent = Me
        frmUploadDocuments.pcImpexpOption = "Account Opening Document"
        frmUploadDocuments.Text = "Upload & View Documents"
        frmUploadDocuments.Show()
        ' Only this item is disabled here, whereas the modification item disables both, so opening
        ' modification afterwards rewrites the option and caption on the same window.
        mnuUploadDocuments.Enabled = False
    End Sub

    Private Sub mnudpmodification_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudpmodification.ItemClick
        Dim lcMenuName As String = "DPMODIFY"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        ' Once the DPMODIFY check passes, the form opens without a MainformDisplay call, unlike
        ' the brokerage handlers.
        frmDpDetailsMaster.MdiParent = Me
        frmDpDetailsMaster.Show()
        mnudpmodification.Enabled = False
    End Sub

    Private Sub mnuPCRGroupMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPCRGroupMaster.ItemClick
        frmPcrGroupingMaster.MdiParent = Me
        frmPcrGroupingMaster.Show()
        mnuPCRGroupMaster.Enabled = False
    End Sub


    Private Sub mnuBulkTerminalUp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkTerminalUp.ItemClick
        Dim lcMenuName As String = "BULKTERMINALUP"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        ' frmImpData is one default instance shared by every import item in this file, and the
        ' option string is its only input from here; each item disables just itself, so picking a
        ' second import while one is open rewrites the option of that same window.
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Terminal Code Import"
        frmImpData.Show()
        mnuBulkTerminalUp.Enabled = False
    End Sub

    Private Sub mnuDPS9ClientImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPS9ClientImport.ItemClick
        Dim lcMenuName As String = "Importcdsldpb9"
        ' Here the spec name is filled in and equals the option string passed to frmImpData, while
        ' most other role checks in this file pass an empty spec name.
        Dim lcSpecname As String = "DPS9 Client Import"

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

    Private Sub mnuimputi90fieldsdata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputi90fieldsdata.ItemClick
        ' The 90-field, AUM and CDD imports set the option and open frmImpData with no Checkrole
        ' call.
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
    Private Sub mnuTestEmailRecordsList_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTestEmailRecordsList.ItemClick
        Dim lcMenuName As String = "TestEmailRecordsList"
        Dim lcSpecname As String = "Test Email Records List"

        ' After this role check, which passes a spec name, MainformDisplay runs before the shared
        ' export form is configured.
        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub

        MainformDisplay()
        ' frmexpdata is another shared default instance; the test email, product permission,
        ' central KYC and DP modified export items differ only in the option string they write.
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Test Email Records"
        frmexpdata.Show()
        mnuTestEmailRecordsList.Enabled = False

    End Sub

    Private Sub mnuUtiProductPermission_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiProductPermission.ItemClick
        Dim lcMenuName As String = "UTIPRODUCTEXPORT"
        Dim lcSpecname As String = "Export Product Permission"

        If Not Checkrole(lcMenuName, lcSpecname) Then Exit Sub

        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "UTI Product Permission"
        frmexpdata.Show()
        mnuUtiProductPermission.Enabled = False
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

    ''' <summary>
    ''' The Handles clause ties this method to mnuRgDPModification, which is the item disabled
    ''' below; no role check comes before it.
    ''' </summary>
    Private Sub mnuRgDPModifiedExp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgDPModification.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "DP Modified Export"
        frmexpdata.Show()
        mnuRgDPModification.Enabled = False
    End Sub

    Private Sub mnuImportKRADetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportKRADetails.ItemClick
        ' The KRA import opens directly, with no role check and no MainformDisplay call.
        frmImportKRADetails.MdiParent = Me
        frmImportKRADetails.Show()
        mnuImportKRADetails.Enabled = False
    End Sub

    Private Sub mnuExpUtiNorkom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExpUtiNorkom.ItemClick
        Dim lcMenuName As String = "EXPUTIFILES"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        ' MainformDisplay runs only after the EXPUTIFILES role passes, so a refused click changes
        ' nothing in the main window.
        MainformDisplay()
        frmutiExportNorkom.MdiParent = Me
        frmutiExportNorkom.Show()
        mnuExpUtiNorkom.Enabled = False
    End Sub

    Private Sub mnudpclientimport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudpclientimport.ItemClick
        Dim lcMenuName As String = "DPCLIENTIMPORT"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        ' The DP client import, FATCA export and FATCA modification items follow the same pattern:
        ' a role check with an empty spec name, then Show without MainformDisplay, then disabling
        ' only their own item.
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

    Private Sub mnuDalvezoBulkImp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoBulkImp.ItemClick
        MainformDisplay()
        frmRgrBulkimpdata.MdiParent = Me
        ' frmRgrBulkimpdata also receives its mode through pcImpexpOption; here the option is set
        ' after MainformDisplay, and no role check is made.
        frmRgrBulkimpdata.pcImpexpOption = "Dalvezo Bulk Import"
        frmRgrBulkimpdata.Show()
        mnuDalvezoBulkImp.Enabled = False
    End Sub

    Private Sub mnuCDDDocMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDDocMaster.ItemClick
        frmCDDDocMaster.MdiParent = Me
        frmCDDDocMaster.Show()
        ' Like the account category, ISIC and risk reason masters, this item is set to enabled
        ' rather than disabled after Show.
        mnuCDDDocMaster.Enabled = True
    End Sub
End Class
