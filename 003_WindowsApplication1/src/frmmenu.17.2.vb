' Wires the bar menu items of the main window to the child windows of an MDI application. Each
' handler follows one of a few shapes. It may first ask Checkrole about an action code and leave
' if the answer is False. It may call MainformDisplay. It then attaches a form as an MDI child of
' this window, shows it and disables its own menu item. Import and export items share two default
' form instances (frmImpData and frmexpdata), which are steered by an option string assigned
' before Show, while report items build a fresh frmRptAll per click that differs only by
' pnMenuIndex.
Imports System.IO
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' frmPortfolioMaster names the Visual Basic default form instance, not a new object, so every
    ''' click reaches the same window. Setting MdiParent before Show makes the form open inside this
    ''' menu form's client area from the start, rather than as a separate top-level window.
    ''' </summary>
    Private Sub mnuPortfolioMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPortfolioMaster.ItemClick
        frmPortfolioMaster.MdiParent = Me
        frmPortfolioMaster.Show()
        ' The item is disabled only after Show returns, so a second click cannot re-show the same
        ' instance. No handler in this class turns the item back on, so it stays off until some
        ' other code re-enables it.
        mnuPortfolioMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' This is the role-gated variant. The action code goes to Checkrole, and a False result ends
    ''' the handler before the form is attached, shown or its item disabled, so a refused click
    ''' leaves the menu exactly as it was.
    ''' </summary>
    Private Sub mnuPOAmodification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPOAmodification.ItemClick
        Dim pnAction As String = "POAMODIFICATION"
        ' pnReason starts empty and is passed along with the action code; none of these handlers
        ' reads it after the call.
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmPOAmodification.MdiParent = Me
        frmPOAmodification.Show()
        mnuPOAmodification.Enabled = False
    End Sub

    Private Sub mnuSTCIwmsReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSTCIwmsReport.ItemClick
        frmSTCIwmsReport.MdiParent = Me
        frmSTCIwmsReport.Show()
        mnuSTCIwmsReport.Enabled = False
    End Sub

    Private Sub mnuInstitutionalClient_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInstitutionalClient.ItemClick
        frmInstitutionalClient.MdiParent = Me
        frmInstitutionalClient.Show()
        mnuInstitutionalClient.Enabled = False
    End Sub

    ''' <summary>
    ''' This is the report variant. Each click builds a new frmRptAll instead of using a default
    ''' instance, so several report windows can be open at once and the menu item is never disabled.
    ''' pnMenuIndex is the only value these handlers vary, here 54.
    ''' </summary>
    Private Sub mnuRptUtiUIDAuth_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptUtiUIDAuth.ItemClick
        Dim ofrm As New frmRptAll
        MainformDisplay()
        ofrm.MdiParent = Me
        ' The index is assigned before Show, so it is already in place when the form is displayed.
        ' The same class serves indices 34, 54, 55 and 56 across the four report handlers in this
        ' class.
        ofrm.pnMenuIndex = 54
        ofrm.Show()
    End Sub

    ''' <summary>
    ''' frmComRptLet is one default instance shared by the letter items, so all four of them are
    ''' switched off together, since any of them would reach the same open form. Unlike most
    ''' handlers here, the items are disabled before Show is called.
    ''' </summary>
    Private Sub mnuStockModifyLetter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuStockModifyLetter.ItemClick
        frmComRptLet.MdiParent = Me
        ' Index 24 is set before the items are disabled and before Show, so the form already
        ' carries it when it appears.
        frmComRptLet.pnMenuIndex = 24
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuStockModifyLetter.Enabled = False
        frmComRptLet.Show()
    End Sub

    ''' <summary>
    ''' Unlike the other three frmRptAll handlers, this one does not call MainformDisplay before
    ''' opening its report (index 34).
    ''' </summary>
    Private Sub mnuRptuserLoginDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptuserLoginDetails.ItemClick
        Dim ofrm As New frmRptAll
        ofrm.MdiParent = Me
        ofrm.pnMenuIndex = 34
        ofrm.Show()
    End Sub

    ''' <summary>
    ''' This is the same new-instance report path as the others, with index 56 and MainformDisplay
    ''' called first.
    ''' </summary>
    Private Sub mnuRptUTIBankStatus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptUTIBankStatus.ItemClick
        Dim ofrm As New frmRptAll
        MainformDisplay()
        ofrm.MdiParent = Me
        ofrm.pnMenuIndex = 56
        ofrm.Show()
    End Sub
    Private Sub mnuBrokSchemeMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokSchemeMaster.ItemClick
        frmBrokschemeMaster.MdiParent = Me
        frmBrokschemeMaster.Show()
        mnuBrokSchemeMaster.Enabled = False
    End Sub


    Private Sub mnuRptSSLMIS_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptSSLMIS.ItemClick
        frmSSLMISReport.MdiParent = Me
        frmSSLMISReport.Show()
        mnuRptSSLMIS.Enabled = False
    End Sub

    ''' <summary>
    ''' This is the modal path. ShowDialog(Me) blocks this handler until the spreadsheet window
    ''' closes, with this form as owner. A form shown with ShowDialog is hidden rather than disposed
    ''' when closed, so Dispose is called explicitly afterwards. A new FrmSpreadSheet is built on
    ''' every click, and no item is disabled.
    ''' </summary>
    Private Sub mnuMyExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMyExcel.ItemClick
        Dim oExcel As FrmSpreadSheet
        oExcel = New FrmSpreadSheet
        oExcel.Text = "My Excel"
        oExcel.ShowDialog(Me)
        oExcel.Dispose()
    End Sub

    Private Sub mnuNSDLPOAmod_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLPOAmod.ItemClick
        Dim pnAction As String = "NSDLPOAmod"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        ' The role check passed, so the NSDL POA form is attached and shown, and only this item is
        ' disabled.
        frmNSDLPOAModification.MdiParent = Me
        frmNSDLPOAModification.Show()
        mnuNSDLPOAmod.Enabled = False
    End Sub

    Private Sub mnuclmastmodification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclmastmodification.ItemClick
        frmClmastModification.MdiParent = Me
        frmClmastModification.Show()
        mnuclmastmodification.Enabled = False
    End Sub

    Private Sub mnuSetDummyFields_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSetDummyFields.ItemClick
        ' MainformDisplay runs before the form is attached. Every frmexpdata handler in this class
        ' calls it, and wherever a role check is also present, the check comes first.
        MainformDisplay()
        frmSSLDummydisable.MdiParent = Me
        frmSSLDummydisable.Show()
        mnuSetDummyFields.Enabled = False
    End Sub
    Private Sub mnuCIPScoreBranchMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCIPScoreBranchMaster.ItemClick
        frmcipscorebranchmaster.MdiParent = Me
        frmcipscorebranchmaster.Show()
        mnuCIPScoreBranchMaster.Enabled = False
    End Sub


    Private Sub mnuDailyEmailDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDailyEmailDetails.ItemClick
        MainformDisplay()
        FrmEmailSending.MdiParent = Me
        FrmEmailSending.Show()
        mnuDailyEmailDetails.Enabled = False
    End Sub

    Private Sub mnuRemisierDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRemisierDetails.ItemClick
        Dim pnAction As String = "REMISSIERBRANCH"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmRemisierDetails.MdiParent = Me
        frmRemisierDetails.Show()
        mnuRemisierDetails.Enabled = False
    End Sub

    Private Sub mnuSIPclientDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSIPclientDetails.ItemClick
        frmSIPclientDetails.MdiParent = Me
        frmSIPclientDetails.Show()
        mnuSIPclientDetails.Enabled = False
    End Sub

    Private Sub mnuUTIRMMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTIRMMaster.ItemClick
        FrmutiRmmaster.MdiParent = Me
        FrmutiRmmaster.Show()
        mnuUTIRMMaster.Enabled = False
    End Sub

    Private Sub MnuNachRegEntry_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuNACHRegEntry.ItemClick
        Dim pnAction As String = "NACHREGENTRY"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmNachRegistrationEntry.MdiParent = Me
        frmNachRegistrationEntry.Show()
        MnuNACHRegEntry.Enabled = False
    End Sub

    Private Sub mnuDatamissmatchReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDatamissmatchReport.ItemClick
        FrmDatamismatchReport.MdiParent = Me
        FrmDatamismatchReport.Show()
        mnuDatamissmatchReport.Enabled = False

    End Sub

    Private Sub mnuAccountMerging_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccountMerging.ItemClick
        ' Action codes are not uniform in case (compare "modifyaccount" with "ImpCVLKRADetEdit"
        ' and "NSDLPOAmod"). Each is handed to Checkrole exactly as written, so editing one
        ' changes the exact string Checkrole receives.
        Dim pnAction As String = "modifyaccount"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmAccountMerging.MdiParent = Me
        frmAccountMerging.Show()
        mnuAccountMerging.Enabled = False
    End Sub

    Private Sub mnuRptSHCILUcc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptCALTENEXUcc.ItemClick
        ' New report instance per click, told apart only by its pnMenuIndex. The designer names this item
        ' (Common Report under SSL Reports) mnuRptCALTENEXUcc.
        Dim ofrm As New frmRptAll
        MainformDisplay()
        ofrm.MdiParent = Me
        ' Index 55 is the only difference between this report and the other frmRptAll items, so
        ' each handler's index has to stay distinct from the others for their reports to differ.
        ofrm.pnMenuIndex = 55
        ofrm.Show()
    End Sub

    Private Sub mnuNomineeDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNomineeDetails.ItemClick
        Dim pnAction As String = "NOMINEEDETAILUPDATION"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmNomineeDetails.MdiParent = Me
        frmNomineeDetails.Show()
        mnuNomineeDetails.Enabled = False
    End Sub

    ''' <summary>
    ''' This is the import variant. frmImpData is a single default instance shared by every import
    ''' item, and the string in pcImpexpOption is the only thing that differs between them. Only the
    ''' clicked item is disabled, so the other import items stay enabled while it is open, and each
    ''' addresses that same instance.
    ''' </summary>
    Private Sub mnuimpInstaBOID_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpInstaBOID.ItemClick
        Dim pnAction As String = "IMPINSTABOID"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        ' For example, a permitted click leaves frmImpData with MdiParent = Me and pcImpexpOption
        ' = "Import Insta BO ID", then shows it and disables only mnuimpInstaBOID.
        frmImpData.pcImpexpOption = "Import Insta BO ID"
        frmImpData.Show()
        mnuimpInstaBOID.Enabled = False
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

    Private Sub mnucvlkradetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucvlkradetails.ItemClick
        Dim pnAction As String = "ImpCVLKRADetEdit"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        ' This is the same shared frmImpData instance as the Insta BO ID import, with different
        ' option text. Because the role check runs first, the option is never overwritten for a
        ' refused click.
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import CVL KRA Details"
        frmImpData.Show()
        mnucvlkradetails.Enabled = False
    End Sub

    Private Sub mnuImportBulkUID_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportBulkUID.ItemClick
        Dim pnAction As String = "ImpBulkUIDDetails"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import Bulk UID Details"
        frmImpData.Show()
        mnuImportBulkUID.Enabled = False
    End Sub

    Private Sub mnuImpUTIuidFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpUTIuidFile.ItemClick
        Dim pnAction As String = "IMPUTIUIDFILE"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import UTI Aadhar File"
        frmImpData.Show()
        mnuImpUTIuidFile.Enabled = False
    End Sub

    Private Sub mnuPANReconciliation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPANReconciliation.ItemClick
        Dim pnAction As String = "PANRECONCILIATION"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "PAN Reconciliation Import"
        frmImpData.Show()
        mnuPANReconciliation.Enabled = False
    End Sub

    Private Sub mnuImpUTIBulkDematPOA_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpUTIBulkDematPOA.ItemClick
        Dim pnAction As String = "IMPBULKDEMATPOA"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Bulk Demat POA Import"
        frmImpData.Show()
        mnuImpUTIBulkDematPOA.Enabled = False
    End Sub

    Private Sub mnuImpNACHResponse_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpNACHResponse.ItemClick
        Dim pnAction As String = "IMPNACHRESPONSE"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        ' The NACH response import reuses frmImpData. Its option is assigned before Show, the same
        ' as every other import item.
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NACH Import Response"
        frmImpData.Show()
        mnuImpNACHResponse.Enabled = False
    End Sub

    Private Sub mnuDPSchemeDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPSchemeDetails.ItemClick
        Dim pnAction As String = "IMPDPSCHEMEDET"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import DP Scheme Details"
        frmImpData.Show()
        mnuDPSchemeDetails.Enabled = False
    End Sub

    Private Sub mnuImpStampDutyDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpStampDutyDetails.ItemClick
        Dim pnAction As String = "IMPSTAMPDUTY"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Stamp Duty Details Import"
        frmImpData.Show()
        mnuImpStampDutyDetails.Enabled = False
    End Sub

    Private Sub mnuImpUTIRelIDBankFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpUTIRelIDBankFile.ItemClick
        Dim pnAction As String = "IMPRELBANKFILE"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "Import REL ID/Bank Status File"
        frmImpData.Show()
        mnuImpUTIRelIDBankFile.Enabled = False
    End Sub
    ''' <summary>
    ''' The export variant mirrors the import one, using the shared frmexpdata instance and its
    ''' pcImpExpOption property. BSE UCC, NACH details, NSE UCC and Stamp Duty exports have no role
    ''' check, while the other frmexpdata items call Checkrole first.
    ''' </summary>
    Private Sub mnuBSEUCCExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBSEUCCExport.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BSE UCC Export"
        frmexpdata.Show()
        mnuBSEUCCExport.Enabled = False
    End Sub

    Private Sub mnuNACHExportDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNACHExportDetails.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "NACH Export Details"
        frmexpdata.Show()
        mnuNACHExportDetails.Enabled = False
    End Sub

    Private Sub mnuNSEUCCExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSEUCCExport.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "NSE UCC Export"
        frmexpdata.Show()
        mnuNSEUCCExport.Enabled = False
    End Sub

    Private Sub mnuSIPclient_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSIPclient.ItemClick
        Dim pnAction As String = "EXPORTSIPCLIENT"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        ' For role-gated exports, MainformDisplay runs only after Checkrole has passed, so a
        ' refused click never reaches it.
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "SIP Client Details"
        frmexpdata.Show()
        mnuSIPclient.Enabled = False
    End Sub

    Private Sub mnuSSLClientDetailsExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSSLClientDetailsExport.ItemClick
        Dim pnAction As String = "SSLCLIENTEXPORT"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "SSL Client Details Export"
        frmexpdata.Show()
        mnuSSLClientDetailsExport.Enabled = False
    End Sub

    Private Sub mnuSSLSMSFileExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSSLSMSFileExport.ItemClick
        Dim pnAction As String = "SSLSMSEXPORT"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "SMS File Export"
        frmexpdata.Show()
        mnuSSLSMSFileExport.Enabled = False
    End Sub

    Private Sub mnuStampDutyExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuStampDutyExport.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Stamp Duty Export"
        frmexpdata.Show()
        mnuStampDutyExport.Enabled = False
    End Sub

    ''' <summary>
    ''' DP recovery uses its own default form rather than frmexpdata, but keeps the same order: role
    ''' check, MainformDisplay, attach, show, disable.
    ''' </summary>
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

    Private Sub mnuUTIExportUIDDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTIExportUIDDetails.ItemClick
        Dim pnAction As String = "EXPUTIUIDDETAILS"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "UTI Aadhar Details"
        frmexpdata.Show()
        mnuUTIExportUIDDetails.Enabled = False
    End Sub

    Private Sub mnuUTIcdslmodification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTIcdslmodification.ItemClick
        Dim pnAction As String = "UTICDSLMODIEXP"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "UTI CDSL Modification"
        frmexpdata.Show()
        mnuUTIcdslmodification.Enabled = False
    End Sub

    Private Sub mnuUTInsdlmodification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTInsdlmodification.ItemClick
        Dim pnAction As String = "UTINSDLMODIEXP"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "UTI NSDL Modification"
        frmexpdata.Show()
        mnuUTInsdlmodification.Enabled = False
    End Sub


    Private Sub mnuimpckycdata_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpckycdata.ItemClick
        Dim pnAction As String = "IMPCKYCDATA"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If
        ' CKYC import has a dedicated form instead of the shared frmImpData, so no option string
        ' is set before Show.
        frmImportCkycData.MdiParent = Me
        frmImportCkycData.Show()
        mnuimpckycdata.Enabled = False

    End Sub

    Private Sub mnuJVfileExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuJVfileExport.ItemClick
        Dim pnAction As String = "JVFileExport"
        Dim pnReason As String = ""
        If (Checkrole(pnAction, pnReason) = False) Then
            Exit Sub
        End If

        ' JV file export likewise has a dedicated form and, unlike the frmexpdata items, does not
        ' call MainformDisplay.
        frmJVFileExport.MdiParent = Me
        frmJVFileExport.Show()
        mnuJVfileExport.Enabled = False
    End Sub

    Private Sub mnuCddModification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCddModification.ItemClick
        ' This is the ungated default-instance path again: attach as an MDI child, show, then
        ' disable only this item.
        FrmCDDModification.MdiParent = Me
        FrmCDDModification.Show()
        mnuCddModification.Enabled = False
    End Sub
End Class
