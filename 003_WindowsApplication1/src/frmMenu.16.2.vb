Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnurptUCCExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptUCCExport.ItemClick
        ' This report uses frmcomrpt rather than frmRptAll. A new instance is built on each click,
        ' so no item is disabled and several copies can be open together.
        Dim lfrmObj As New frmcomrpt
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 46
        lfrmObj.Show()
    End Sub

    Private Sub mnuAccCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccCategoryMaster.ItemClick
        frmAccCategoryMaster.MdiParent = Me
        frmAccCategoryMaster.Show()
        mnuAccCategoryMaster.Enabled = True
    End Sub

    Private Sub mnuRptutiCIP_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptutiCIP.ItemClick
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

    Private Sub mnuISICmaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuISICmaster.ItemClick
        ' Enabled is set to True here, so the item stays clickable and later clicks show the same
        ' default instance again.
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
        mnuProfileMaster.Enabled = False
    End Sub

    Private Sub mnurptTeleAuditor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptTeleAuditor.ItemClick
        ' Each click builds a fresh frmRptAll. pnMenuIndex is the only setting that differs
        ' between these report items, and it is set before Show.
        Dim lfrmObj As New frmRptAll
        MainformDisplay()
        lfrmObj.MdiParent = Me
        lfrmObj.pnMenuIndex = 47
        lfrmObj.Show()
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

    Private Sub mnuDeliveryDeviceBrok_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDeliveryDeviceBrok.ItemClick
        MainformDisplay()
        ' These flags are shared and cleared on each menu launch, so a True left by an earlier
        ' opening does not carry into this brokerage screen.
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDeliveryDeviceBrok.MdiParent = Me
        frmDeliveryDeviceBrok.Show()
        mnuDeliveryDeviceBrok.Enabled = False
    End Sub

    Private Sub mnuNormalDeviceBrok_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNormalDeviceBrok.ItemClick
        MainformDisplay()
        ' These are the same shared flags, cleared for the same reason before the normal brokerage
        ' screen opens.
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmNormalDeviceBrok.MdiParent = Me
        frmNormalDeviceBrok.Show()
        mnuNormalDeviceBrok.Enabled = False
    End Sub

    Private Sub RptClientWiseAudit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RptClientWiseAudit.ItemClick
        ' Reading members of the default instance creates the form if needed. The flag and the
        ' date panel's visibility are therefore set before the form is shown.
        frmauditqueryclient.MdiParent = Me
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

    Private Sub mnudpmodification_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudpmodification.ItemClick
        Dim lcMenuName As String = "DPMODIFY"
        Dim lcSpecname As String = ""

        If Not Checkrole(lcMenuName, lcSpecname) Then
            Exit Sub
        End If
        frmDpDetailsMaster.MdiParent = Me
        frmDpDetailsMaster.Show()
        mnudpmodification.Enabled = False
    End Sub

    Private Sub mnuPCRGroupMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPCRGroupMaster.ItemClick
        frmPcrGroupingMaster.MdiParent = Me
        frmPcrGroupingMaster.Show()
        mnuPCRGroupMaster.Enabled = False
    End Sub

    Private Sub mnuImportKRADetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportKRADetails.ItemClick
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

    Private Sub mnuDalvezoBulkImp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoBulkImp.ItemClick
        MainformDisplay()
        ' frmRgrBulkimpdata is opened without a role check. Its option is set before Show.
        frmRgrBulkimpdata.MdiParent = Me
        frmRgrBulkimpdata.pcImpexpOption = "Dalvezo Bulk Import"
        frmRgrBulkimpdata.Show()
        mnuDalvezoBulkImp.Enabled = False
    End Sub
End Class
