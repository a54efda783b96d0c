' Handles menu clicks on the main MDI form, and each handler opens one child window inside it.
' Most handlers first return at once for the user ID "TEST". Some then ask
' clsGeneral.FormPriviledgeMenu for permission, call closechildForm, attach the target with
' MdiParent = Me, set any mode property it needs and call Show. Report items create a new
' frmRptAll and pick the report through pnMenuIndex, while the other items use VB default form
' instances, so repeated clicks reach the same form object. With Option Compare Text, every string
' comparison here ignores case, so "test" also matches "TEST".
Option Compare Text
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

#Region " MasterPages "
    Private Sub mnurptInwardDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptInwardDetails.ItemClick
        ' A new frmRptAll is created on each click, so the pnMenuIndex set below belongs to this
        ' window only.
        Dim oRpt As New frmRptAll
        closechildForm()
        oRpt.MdiParent = Me
        ' pnMenuIndex chooses the report frmRptAll works with. It is set before Show, so it is
        ' already in place when the form's Load event runs.
        oRpt.pnMenuIndex = 49
        oRpt.Show()
    End Sub

    Private Sub mnuTestEmailRecordsList_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTestEmailRecordsList.ItemClick
        ' Because of Option Compare Text, any casing of TEST exits here before any check runs or
        ' any window opens.
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        Dim ReptName As String = "rptIrregularityInformation"
        ' When the privilege check returns False, nothing is closed or opened and the menu item
        ' stays enabled. mnucentralKYCexport passes the same ReptName and differs only in the
        ' second argument.
        If clsGeneral.FormPriviledgeMenu(ReptName, "TestEmailRecordsList") = False Then Exit Sub
        closechildForm()
        frmImpExp.MdiParent = Me
        ' frmImpExp is a default instance shared with mnucentralKYCexport. pcImpExpOption is set
        ' before Show to choose its mode, here "PPTRLOG".
        frmImpExp.pcImpExpOption = "PPTRLOG"
        frmImpExp.Show()
        ' The item is disabled only after Show, so an early exit above leaves it clickable.
        mnuTestEmailRecordsList.Enabled = False
    End Sub

    Private Sub mnucentralKYCexport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucentralKYCexport.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        Dim ReptName As String = "rptIrregularityInformation"
        If clsGeneral.FormPriviledgeMenu(ReptName, "centralKYCRATexport") = False Then Exit Sub
        closechildForm()
        frmImpExp.MdiParent = Me
        ' This uses the same default frmImpExp instance as the test-email handler, switched to the
        ' "centralKYCRATexport" mode before Show.
        frmImpExp.pcImpExpOption = "centralKYCRATexport"
        frmImpExp.Show()
        mnucentralKYCexport.Enabled = False
    End Sub
    ''' <summary>
    ''' This handler is Public, unlike the others, so code outside this class can call it directly.
    ''' It still passes through the TEST and privilege checks.
    ''' </summary>
    Public Sub mnuBrokVariation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokVariation.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        Dim ReptName As String = "BrokVariationUpdation"
        ' An empty second argument is passed here, while the frmImpExp handlers pass their own
        ' option names.
        If clsGeneral.FormPriviledgeMenu(ReptName, "") = False Then Exit Sub
        closechildForm()
        BrokVariationUpdation.MdiParent = Me
        BrokVariationUpdation.Show()
        mnuBrokVariation.Enabled = False
    End Sub
#End Region 'Masters

    Private Sub mnuFATCAMasters_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptFATCA.ItemClick
        Dim oRpt As New frmRptAll
        closechildForm()
        oRpt.MdiParent = Me
        ' Report index 48 is used here. The handler's name differs from the item it handles,
        ' mnurptFATCA.
        oRpt.pnMenuIndex = 48
        oRpt.Show()
    End Sub
#Region " Client Management "
    Private Sub mnuPCRGroupMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPCRGroupMaster.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        ' No closechildForm call or privilege check runs here, so the form opens beside any child
        ' windows already open.
        PCRGroupMaster.MdiParent = Me
        PCRGroupMaster.Show()
        mnuPCRGroupMaster.Enabled = False
    End Sub
    Private Sub mnuDalvezoBulkImp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoBulkImp.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        closechildForm()
        frmWorkLfw_historyBulkImp.MdiParent = Me
        ' pcImpexpOption is assigned before Show, as in the frmImpExp handlers, here with
        ' "LfWorkflow".
        frmWorkLfw_historyBulkImp.pcImpexpOption = "LfWorkflow"
        frmWorkLfw_historyBulkImp.Show()
        mnuDalvezoBulkImp.Enabled = False
    End Sub
    Private Sub mnuClientBrokUpdation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientBrokUpdation.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        Dim ReptName As String = "Clientbrokupdation"
        If clsGeneral.FormPriviledgeMenu(ReptName, "") = False Then Exit Sub
        closechildForm()
        Clientbrokupdation.MdiParent = Me
        Clientbrokupdation.Show()
        mnuClientBrokUpdation.Enabled = False
    End Sub
    Private Sub mnuclientmasternew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclientmasternew.ItemClick
        ' ClientMasterSetup.xml must exist in the startup folder only when company setting 16 is
        ' "Y", in any case because of Option Compare Text. Otherwise the file check is skipped.
        If gblCompanySettings(16) = "Y" Then
            If Not System.IO.File.Exists(Application.StartupPath & "\ClientMasterSetup.xml") Then
                ' The message box uses this form's Text as its caption. The handler then returns
                ' before any global or menu state changes.
                DevExpress.XtraEditors.XtraMessageBox.Show("Client master setup file not found.", Text)
                Exit Sub
            End If
        End If
        ' These globals are set before ClientMasterNew is shown, so the form already sees the
        ' writable "NEW" mode when it loads.
        gblClientMasterReadOnly = False
        gblClientMasterMode = "NEW"
        closechildForm()
        ' MastInfo and Clientinfoforretransmit are disabled here and are not re-enabled by this
        ' handler. This handler runs no TEST or privilege check.
        MastInfo.Enabled = False
        Clientinfoforretransmit.Enabled = False
        ClientMasterNew.MdiParent = Me
        ClientMasterNew.Show()
    End Sub
#End Region

#Region " Statutory Reports "
    Private Sub mnuExpUtiNorkom_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExpUtiNorkom.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        Dim ReptName As String = "CustomerMaster"
        ' Privilege is checked under the name "CustomerMaster", although the form opened is
        ' frmUTINork_Msts.
        If clsGeneral.FormPriviledgeMenu(ReptName, "") = False Then Exit Sub
        closechildForm()
        frmUTINork_Msts.MdiParent = Me
        frmUTINork_Msts.Show()
        mnuExpUtiNorkom.Enabled = False
    End Sub
    Private Sub mnuCDDClientDetilsRpt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDClientDetilsRpt.ItemClick
        Dim oRpt As New frmRptAll
        closechildForm()
        oRpt.MdiParent = Me
        ' Indexes 51 here and 52 in the next handler select two reports through the same frmRptAll
        ' path.
        oRpt.pnMenuIndex = 51
        oRpt.Show()
    End Sub
    Private Sub mnuCDDClientAuditRpt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDClientAuditRpt.ItemClick
        Dim oRpt As New frmRptAll
        closechildForm()
        oRpt.MdiParent = Me
        oRpt.pnMenuIndex = 52
        oRpt.Show()
    End Sub
#End Region ' Statutory Reports 

#Region " OnlineModules "
    Private Sub mnuViewNSDLMultiDPRec_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuViewNSDLMultiDPRec.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        closechildForm()
        NSDLMultiDPRecMaintenance.MdiParent = Me
        NSDLMultiDPRecMaintenance.Show()
        mnuViewNSDLMultiDPRec.Enabled = False
    End Sub
#End Region ' OnlineModules

#Region " Risk Management "
    Private Sub mnuRiskReasonMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRiskReasonMaster.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        frmRiskReasonMaster.MdiParent = Me
        frmRiskReasonMaster.Show()
        mnuRiskReasonMaster.Enabled = True
    End Sub
    Private Sub mnuAccCategoryMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccCategoryMaster.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        AccCategoryMaster.MdiParent = Me
        AccCategoryMaster.Show()
        mnuAccCategoryMaster.Enabled = True
    End Sub

    Private Sub mnuCDDDocMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDDDocMaster.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        CDDDocMaster.MdiParent = Me
        CDDDocMaster.Show()
        mnuCDDDocMaster.Enabled = True
    End Sub
#End Region ' Risk Management 

#Region " FATCA Management "
    Private Sub mnuFATCAModification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFATCAModification.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        Dim ReptName As String = "FATCA_Modification"
        If clsGeneral.FormPriviledgeMenu(ReptName, "") = False Then Exit Sub

        ' No closechildForm call comes between the privilege check and Show, so existing child
        ' windows stay open.
        FATCA_Modification.MdiParent = Me
        FATCA_Modification.Show()
        mnuFATCAModification.Enabled = False
    End Sub
#End Region ' FATCA Management 

#Region " KRA Management"
    Private Sub mnuImportKRADetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportKRADetails.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        frmImportKRADtls.MdiParent = Me
        frmImportKRADtls.Show()
        mnuImportKRADetails.Enabled = False
    End Sub
#End Region

#Region " SAPIN Migration Changes "
    Private Sub mnuimputi90fieldsdata_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputi90fieldsdata.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        ' The three import items in this region share the default frmUTIImpExp instance and differ
        ' only in the pcImpexpOption set before Show. Each disables only its own menu item.
        frmUTIImpExp.MdiParent = Me
        frmUTIImpExp.pcImpexpOption = "UTI90fields"
        frmUTIImpExp.Show()
        mnuimputi90fieldsdata.Enabled = False
    End Sub
    Private Sub mnuimputiAUMFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputiAUMFile.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        frmUTIImpExp.MdiParent = Me
        frmUTIImpExp.pcImpexpOption = "UTIAUMFile"
        frmUTIImpExp.Show()
        mnuimputiAUMFile.Enabled = False
    End Sub
    Private Sub mnuimputicdddata_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimputicdddata.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        frmUTIImpExp.MdiParent = Me
        frmUTIImpExp.pcImpexpOption = "UTICDDDetails"
        frmUTIImpExp.Show()
        mnuimputicdddata.Enabled = False
    End Sub
#End Region

    Private Sub mnuMailMergeMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailMergeMaster.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        closechildForm()
        MailMergeMaster.MdiParent = Me
        ' This handler leaves mnuMailMergeMaster enabled after Show, unlike most handlers here.
        MailMergeMaster.Show()
    End Sub
    Private Sub mnuRptutiCIP_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptutiCIP.ItemClick
        Dim oRpt As New frmRptAll
        closechildForm()
        oRpt.MdiParent = Me
        ' Index 53 selects this item's report, following the same new-instance pattern as the
        ' other report handlers.
        oRpt.pnMenuIndex = 53
        oRpt.Show()
    End Sub
    'UTI Suspension/Activation Uploads
    Private Sub mnuUTISuspensionMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTISuspensionMaster.ItemClick
        If gblUserID = "TEST" Then
            Exit Sub
        End If
        ' No closechildForm call or privilege check runs here, only the TEST exit before the
        ' default instance is shown.
        UTISuspensionMaster.MdiParent = Me
        UTISuspensionMaster.Show()
        mnuUTISuspensionMaster.Enabled = False
    End Sub
End Class
