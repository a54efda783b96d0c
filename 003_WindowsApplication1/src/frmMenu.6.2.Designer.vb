Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        '
        'mnuNSDLAutomateEmail
        '
        Me.mnuNSDLAutomateEmail.Id = 399
        Me.mnuNSDLAutomateEmail.ImageOptions.Image = CType(resources.GetObject("mnuNSDLAutomateEmail.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuNSDLAutomateEmail.ImageOptions.LargeImage = CType(resources.GetObject("mnuNSDLAutomateEmail.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuNSDLAutomateEmail.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLAutomateEmail.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLAutomateEmail.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLAutomateEmail.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLAutomateEmail.Name = "mnuNSDLAutomateEmail"
        '
        'mnuNSDLHolidayMaster
        '
        Me.mnuNSDLHolidayMaster.Caption = "Holida&y Master"
        Me.mnuNSDLHolidayMaster.Id = 405
        Me.mnuNSDLHolidayMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLHolidayMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLHolidayMaster.Name = "mnuNSDLHolidayMaster"
        '
        'mnunsdlpledgeemaster
        '
        Me.mnunsdlpledgeemaster.Caption = "P&ledgee Preference Master"
        Me.mnunsdlpledgeemaster.Id = 406
        Me.mnunsdlpledgeemaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnunsdlpledgeemaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnunsdlpledgeemaster.Name = "mnunsdlpledgeemaster"
        '
        'mnuNSDLRejectionMast
        '
        Me.mnuNSDLRejectionMast.Caption = "Re&jection Master"
        Me.mnuNSDLRejectionMast.Id = 415
        Me.mnuNSDLRejectionMast.ImageOptions.Image = CType(resources.GetObject("mnuNSDLRejectionMast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuNSDLRejectionMast.ImageOptions.LargeImage = CType(resources.GetObject("mnuNSDLRejectionMast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuNSDLRejectionMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLRejectionMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLRejectionMast.Name = "mnuNSDLRejectionMast"
        '
        'mnuNSDLPromotersMaster
        '
        Me.mnuNSDLPromotersMaster.Caption = "Promoters De&fination Master"
        Me.mnuNSDLPromotersMaster.Id = 414
        Me.mnuNSDLPromotersMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLPromotersMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLPromotersMaster.Name = "mnuNSDLPromotersMaster"
        '
        'menuReports
        '
        Me.menuReports.Caption = "&Reports"
        Me.menuReports.Id = 2
        Me.menuReports.ImageOptions.ImageIndex = 4
        Me.menuReports.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuReports.ItemAppearance.Normal.Options.UseFont = True
        Me.menuReports.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys))
        Me.menuReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuReportsclient), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuletters, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport1, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport2), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport3), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport4), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutirpt12, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport6), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutirpt11), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutirpt10), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutirpt9, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutirpt8), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport11), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutireport13), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutirpt7, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexportidbi), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuidbiclientdetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptduplicateentry, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptutipoa), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptutisa), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptkra, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptageing, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptutifatca), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutiuserreports, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptInOutAudit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPCRReports), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptUCCExport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEmailReport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptFATCA), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptStockHolding, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptuserLoginDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptsmsemaillog)})
        Me.menuReports.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuReports.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.menuReports.Name = "menuReports"
        '
        'menuReportsclient
        '
        Me.menuReportsclient.Caption = "&Client Information Reports"
        Me.menuReportsclient.Id = 89
        Me.menuReportsclient.ImageOptions.Image = CType(resources.GetObject("menuReportsclient.ImageOptions.Image"), System.Drawing.Image)
        Me.menuReportsclient.ImageOptions.LargeImage = CType(resources.GetObject("menuReportsclient.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.menuReportsclient.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.menuReportsclient.ItemAppearance.Normal.Options.UseFont = True
        Me.menuReportsclient.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptclient), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptverify), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptnverify), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptClmast, True), New DevExpress.XtraBars.LinkPersistInfo(Me.RptClientMasterAudittrail, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucytevoaudit, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldclbrokaudittrailrpt), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldclbrokreport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptInventory, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptTeleAuditor), New DevExpress.XtraBars.LinkPersistInfo(Me.RptClientWiseAudit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptInwardDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDDClientDetilsRpt, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDDClientAuditRpt), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptutiCIP), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDatamissmatchReport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptUtiUIDAuth), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptUTIBankStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReEkycDataUpdateReport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptckycmodify), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptAccountSummary), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDocumentDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptClientBankDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptBeneficiaryDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptStateChargesReport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptPanVerifyDetail)})
        Me.menuReportsclient.Name = "menuReportsclient"
        '
        'mnurptclient
        '
        Me.mnurptclient.Caption = "&Transmitted Client Information"
        Me.mnurptclient.Id = 90
        Me.mnurptclient.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptclient.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptclient.Name = "mnurptclient"
        '
        'mnurptverify
        '
        Me.mnurptverify.Caption = "Client &Verify"
        Me.mnurptverify.Id = 91
        Me.mnurptverify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptverify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptverify.Name = "mnurptverify"
        '
        'mnurptnverify
        '
        Me.mnurptnverify.Caption = "Client &Unverify"
        Me.mnurptnverify.Id = 92
        Me.mnurptnverify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptnverify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptnverify.Name = "mnurptnverify"
        '
        'mnurptClmast
        '
        Me.mnurptClmast.Caption = "&Client Master Report"
        Me.mnurptClmast.Id = 93
        Me.mnurptClmast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptClmast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptClmast.Name = "mnurptClmast"
        '
        'RptClientMasterAudittrail
        '
        Me.RptClientMasterAudittrail.Caption = "Client Master &Audit Trail Report"
        Me.RptClientMasterAudittrail.Id = 224
        Me.RptClientMasterAudittrail.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptClientMasterAudittrail.ItemAppearance.Normal.Options.UseFont = True
        Me.RptClientMasterAudittrail.Name = "RptClientMasterAudittrail"
        '
        'mnucytevoaudit
        '
        Me.mnucytevoaudit.Caption = "Client LD &Brokerage Audit Report"
        Me.mnucytevoaudit.Id = 287
        Me.mnucytevoaudit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucytevoaudit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucytevoaudit.Name = "mnucytevoaudit"
        '
        'mnuldclbrokaudittrailrpt
        '
        Me.mnuldclbrokaudittrailrpt.Caption = "LD Client Brokerage Report for Transmitted Record"
        Me.mnuldclbrokaudittrailrpt.Id = 343
        Me.mnuldclbrokaudittrailrpt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldclbrokaudittrailrpt.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldclbrokaudittrailrpt.Name = "mnuldclbrokaudittrailrpt"
        '
        'mnuldclbrokreport
        '
        Me.mnuldclbrokreport.Caption = "LD Client Brokerage Report"
        Me.mnuldclbrokreport.Id = 345
        Me.mnuldclbrokreport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldclbrokreport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldclbrokreport.Name = "mnuldclbrokreport"
        '
        'mnuRptInventory
        '
        Me.mnuRptInventory.Caption = "&Inventory Report"
        Me.mnuRptInventory.Id = 298
        Me.mnuRptInventory.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptInventory.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptInventory.Name = "mnuRptInventory"
        '
        'mnurptTeleAuditor
        '
        Me.mnurptTeleAuditor.Caption = "Telecaller Auditor Report"
        Me.mnurptTeleAuditor.Id = 597
        Me.mnurptTeleAuditor.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptTeleAuditor.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptTeleAuditor.Name = "mnurptTeleAuditor"
        '
        'RptClientWiseAudit
        '
        Me.RptClientWiseAudit.Caption = "Client Wise Audit Report"
        Me.RptClientWiseAudit.Id = 608
        Me.RptClientWiseAudit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptClientWiseAudit.ItemAppearance.Normal.Options.UseFont = True
        Me.RptClientWiseAudit.Name = "RptClientWiseAudit"
        '
        'mnurptInwardDetails
        '
        Me.mnurptInwardDetails.Caption = "Inward Details Report"
        Me.mnurptInwardDetails.Id = 610
        Me.mnurptInwardDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptInwardDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptInwardDetails.Name = "mnurptInwardDetails"
        '
        'mnuCDDClientDetilsRpt
        '
        Me.mnuCDDClientDetilsRpt.Caption = "CDD Client Details Report"
        Me.mnuCDDClientDetilsRpt.Id = 621
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientDetilsRpt.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuCDDClientDetilsRpt.Name = "mnuCDDClientDetilsRpt"
        '
        'mnuCDDClientAuditRpt
        '
        Me.mnuCDDClientAuditRpt.Caption = "CDD Client Audit Report"
        Me.mnuCDDClientAuditRpt.Id = 622
        Me.mnuCDDClientAuditRpt.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientAuditRpt.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuCDDClientAuditRpt.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientAuditRpt.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuCDDClientAuditRpt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientAuditRpt.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDDClientAuditRpt.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuCDDClientAuditRpt.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuCDDClientAuditRpt.Name = "mnuCDDClientAuditRpt"
        '
        'mnuRptutiCIP
        '
        Me.mnuRptutiCIP.Caption = "CIP Reports"
        Me.mnuRptutiCIP.Id = 638
        Me.mnuRptutiCIP.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuRptutiCIP.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuRptutiCIP.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuRptutiCIP.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuRptutiCIP.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuRptutiCIP.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptutiCIP.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuRptutiCIP.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuRptutiCIP.Name = "mnuRptutiCIP"
        '
        'mnuDatamissmatchReport
        '
        Me.mnuDatamissmatchReport.Caption = "Data Mismatch Report"
        Me.mnuDatamissmatchReport.Id = 649
        Me.mnuDatamissmatchReport.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDatamissmatchReport.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuDatamissmatchReport.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDatamissmatchReport.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuDatamissmatchReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDatamissmatchReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDatamissmatchReport.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDatamissmatchReport.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuDatamissmatchReport.Name = "mnuDatamissmatchReport"
        '
        'mnuRptUtiUIDAuth
        '
        Me.mnuRptUtiUIDAuth.Caption = "UID Auth Status Report"
        Me.mnuRptUtiUIDAuth.Id = 672
        Me.mnuRptUtiUIDAuth.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptUtiUIDAuth.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptUtiUIDAuth.Name = "mnuRptUtiUIDAuth"
        '
        'mnuRptUTIBankStatus
        '
        Me.mnuRptUTIBankStatus.Caption = "Bank Status Report"
        Me.mnuRptUTIBankStatus.Id = 701
        Me.mnuRptUTIBankStatus.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptUTIBankStatus.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptUTIBankStatus.Name = "mnuRptUTIBankStatus"
        '
        'mnuReEkycDataUpdateReport
        '
        Me.mnuReEkycDataUpdateReport.Caption = "Re-Ekyc Report"
        Me.mnuReEkycDataUpdateReport.Id = 712
        Me.mnuReEkycDataUpdateReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuReEkycDataUpdateReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuReEkycDataUpdateReport.Name = "mnuReEkycDataUpdateReport"
        '
        'mnurptckycmodify
        '
        Me.mnurptckycmodify.Caption = "Ckyc Modification Report"
        Me.mnurptckycmodify.Id = 715
        Me.mnurptckycmodify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptckycmodify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptckycmodify.Name = "mnurptckycmodify"
        '
        'mnuRptAccountSummary
        '
        Me.mnuRptAccountSummary.Caption = "Account Summary Report"
        Me.mnuRptAccountSummary.Id = 721
        Me.mnuRptAccountSummary.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptAccountSummary.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptAccountSummary.Name = "mnuRptAccountSummary"
        '
        'mnuDocumentDetails
        '
        Me.mnuDocumentDetails.Caption = "Document Details"
        Me.mnuDocumentDetails.Id = 728
        Me.mnuDocumentDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDocumentDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDocumentDetails.Name = "mnuDocumentDetails"
        '
        'mnurptClientBankDetails
        '
        Me.mnurptClientBankDetails.Caption = "Client Bank Details"
        Me.mnurptClientBankDetails.Id = 729
        Me.mnurptClientBankDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptClientBankDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptClientBankDetails.Name = "mnurptClientBankDetails"
        '
        'mnuRptBeneficiaryDetails
        '
        Me.mnuRptBeneficiaryDetails.Caption = "Beneficiary Details"
        Me.mnuRptBeneficiaryDetails.Id = 730
        Me.mnuRptBeneficiaryDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptBeneficiaryDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptBeneficiaryDetails.Name = "mnuRptBeneficiaryDetails"
        '
        'mnuRptStateChargesReport
        '
        Me.mnuRptStateChargesReport.Caption = "State Charges Report"
        Me.mnuRptStateChargesReport.Id = 731
        Me.mnuRptStateChargesReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptStateChargesReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptStateChargesReport.Name = "mnuRptStateChargesReport"
        '
        'mnuRptPanVerifyDetail
        '
        Me.mnuRptPanVerifyDetail.Caption = "Pan Verify Details"
        Me.mnuRptPanVerifyDetail.Id = 735
        Me.mnuRptPanVerifyDetail.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptPanVerifyDetail.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptPanVerifyDetail.Name = "mnuRptPanVerifyDetail"
        '
        'mnuletters
        '
        Me.mnuletters.Caption = "&Letters"
        Me.mnuletters.Id = 275
        Me.mnuletters.ImageOptions.Image = CType(resources.GetObject("mnuletters.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuletters.ImageOptions.LargeImage = CType(resources.GetObject("mnuletters.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuletters.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuletters.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuletters.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEvlaliaWelcome), New DevExpress.XtraBars.LinkPersistInfo(Me.mnumodificationLet, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuaddmodifylet), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptRENRIZALet, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnumainclosingletter), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptPCRModifyLet, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptPCRRejectLet), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMainMailMerge), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuStockModifyLetter, True)})
        Me.mnuletters.Name = "mnuletters"
        '
        'mnuEvlaliaWelcome
        '
        Me.mnuEvlaliaWelcome.Caption = "&Welcome Letter"
        Me.mnuEvlaliaWelcome.Id = 221
        Me.mnuEvlaliaWelcome.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEvlaliaWelcome.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuEvlaliaWelcome.Name = "mnuEvlaliaWelcome"
        '
        'mnumodificationLet
        '
        Me.mnumodificationLet.Caption = "&Bank Modification Letter"
        Me.mnumodificationLet.Id = 276
        Me.mnumodificationLet.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnumodificationLet.ItemAppearance.Normal.Options.UseFont = True
        Me.mnumodificationLet.Name = "mnumodificationLet"
        '
        'mnuaddmodifylet
        '
        Me.mnuaddmodifylet.Caption = "&Address Modification Letter"
        Me.mnuaddmodifylet.Id = 290
        Me.mnuaddmodifylet.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuaddmodifylet.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuaddmodifylet.Name = "mnuaddmodifylet"
        '
        'mnuRptRENRIZALet
        '
        Me.mnuRptRENRIZALet.Caption = "&LD Branch Shifting Letter"
        Me.mnuRptRENRIZALet.Id = 300
        Me.mnuRptRENRIZALet.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptRENRIZALet.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptRENRIZALet.Name = "mnuRptRENRIZALet"
        '
        'mnumainclosingletter
        '
        Me.mnumainclosingletter.Caption = "&Closing Letters"
        Me.mnumainclosingletter.Id = 420
        Me.mnumainclosingletter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnumainclosingletter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnumainclosingletter.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuaccloseletter, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDPcloseletter), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSegmentCloseletter), New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlcloseletter, True)})
        Me.mnumainclosingletter.Name = "mnumainclosingletter"
        '
        'mnuaccloseletter
        '
        Me.mnuaccloseletter.Caption = "&A/c Closing Letter"
        Me.mnuaccloseletter.Id = 421
        Me.mnuaccloseletter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuaccloseletter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuaccloseletter.Name = "mnuaccloseletter"
        '
        'mnuDPcloseletter
        '
        Me.mnuDPcloseletter.Caption = "&DP Closing Letter"
        Me.mnuDPcloseletter.Id = 422
        Me.mnuDPcloseletter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDPcloseletter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDPcloseletter.Name = "mnuDPcloseletter"
        '
        'mnuSegmentCloseletter
        '
        Me.mnuSegmentCloseletter.Caption = "&Segment Closing Letter"
        Me.mnuSegmentCloseletter.Id = 423
        Me.mnuSegmentCloseletter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSegmentCloseletter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSegmentCloseletter.Name = "mnuSegmentCloseletter"
        '
        'mnunsdlcloseletter
        '
        Me.mnunsdlcloseletter.Caption = "&NSDL Closing Letter"
        Me.mnunsdlcloseletter.Id = 425
        Me.mnunsdlcloseletter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnunsdlcloseletter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnunsdlcloseletter.Name = "mnunsdlcloseletter"
        '
        'mnurptPCRModifyLet
        '
        Me.mnurptPCRModifyLet.Caption = "&PCR Modification Letter"
        Me.mnurptPCRModifyLet.Id = 567
        Me.mnurptPCRModifyLet.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptPCRModifyLet.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptPCRModifyLet.Name = "mnurptPCRModifyLet"
        '
        'mnurptPCRRejectLet
        '
        Me.mnurptPCRRejectLet.Caption = "PCR Rejection Letter"
        Me.mnurptPCRRejectLet.Id = 570
        Me.mnurptPCRRejectLet.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptPCRRejectLet.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptPCRRejectLet.Name = "mnurptPCRRejectLet"
        '
        'mnuMainMailMerge
        '
        Me.mnuMainMailMerge.Caption = "Mail Merge"
        Me.mnuMainMailMerge.Id = 636
        Me.mnuMainMailMerge.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMainMailMerge.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuMainMailMerge.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMailMergeMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMailmerge)})
        Me.mnuMainMailMerge.Name = "mnuMainMailMerge"
        '
        'mnuMailMergeMaster
        '
        Me.mnuMailMergeMaster.Caption = "Mail Merge Master"
        Me.mnuMailMergeMaster.Id = 637
        Me.mnuMailMergeMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuMailMergeMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuMailMergeMaster.Name = "mnuMailMergeMaster"
        '
        'mnuMailmerge
        '
        Me.mnuMailmerge.Caption = "&Mail Merge Letter"
        Me.mnuMailmerge.Id = 329
        Me.mnuMailmerge.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMailmerge.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuMailmerge.Name = "mnuMailmerge"
        '
        'mnuStockModifyLetter
        '
        Me.mnuStockModifyLetter.Caption = "Client Modification Letter"
        Me.mnuStockModifyLetter.Id = 688
        Me.mnuStockModifyLetter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuStockModifyLetter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuStockModifyLetter.Name = "mnuStockModifyLetter"
        '
        'mnuutireport1
        '
        Me.mnuutireport1.Caption = "&Account Accepted"
        Me.mnuutireport1.Id = 94
        Me.mnuutireport1.ImageOptions.Image = CType(resources.GetObject("mnuutireport1.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuutireport1.ImageOptions.LargeImage = CType(resources.GetObject("mnuutireport1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuutireport1.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport1.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport1.Name = "mnuutireport1"
        '
        'mnuutireport2
        '
        Me.mnuutireport2.Caption = "&Inward"
        Me.mnuutireport2.Id = 95
        Me.mnuutireport2.ImageOptions.Image = CType(resources.GetObject("mnuutireport2.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuutireport2.ImageOptions.LargeImage = CType(resources.GetObject("mnuutireport2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuutireport2.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport2.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport2.Name = "mnuutireport2"
        '
        'mnuutireport3
        '
        Me.mnuutireport3.Caption = "&Reject"
        Me.mnuutireport3.Id = 96
        Me.mnuutireport3.ImageOptions.Image = CType(resources.GetObject("mnuutireport3.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuutireport3.ImageOptions.LargeImage = CType(resources.GetObject("mnuutireport3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuutireport3.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport3.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport3.Name = "mnuutireport3"
        '
        'mnuutireport4
        '
        Me.mnuutireport4.Caption = "&Franking Received / Send"
        Me.mnuutireport4.Id = 97
        Me.mnuutireport4.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport4.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport4.Name = "mnuutireport4"
        '
        'mnuutirpt12
        '
        Me.mnuutirpt12.Caption = "F&orm Flow"
        Me.mnuutirpt12.Id = 98
        Me.mnuutirpt12.ImageOptions.Image = CType(resources.GetObject("mnuutirpt12.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuutirpt12.ImageOptions.LargeImage = CType(resources.GetObject("mnuutirpt12.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuutirpt12.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutirpt12.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt12.Name = "mnuutirpt12"
        '
        'mnuutireport6
        '
        Me.mnuutireport6.Caption = "&Status for Branch"
        Me.mnuutireport6.Id = 100
        Me.mnuutireport6.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport6.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport6.Name = "mnuutireport6"
        '
        'mnuutirpt11
        '
        Me.mnuutirpt11.Caption = "&Turn Around Time (TAT)"
        Me.mnuutirpt11.Id = 101
        Me.mnuutirpt11.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutirpt11.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt11.Name = "mnuutirpt11"
        '
        'mnuutirpt10
        '
        Me.mnuutirpt10.Caption = "Ret&urn Rejection (RR)"
        Me.mnuutirpt10.Id = 102
        Me.mnuutirpt10.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutirpt10.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt10.Name = "mnuutirpt10"
        '
        'mnuutirpt9
        '
        Me.mnuutirpt9.Caption = "&HOLD"
        Me.mnuutirpt9.Id = 103
        Me.mnuutirpt9.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutirpt9.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt9.Name = "mnuutirpt9"
        '
        'mnuutirpt8
        '
        Me.mnuutirpt8.Caption = "A&pplication MIS"
        Me.mnuutirpt8.Id = 104
        Me.mnuutirpt8.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutirpt8.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt8.Name = "mnuutirpt8"
        '
        'mnuutireport11
        '
        Me.mnuutireport11.Caption = "Client &Details "
        Me.mnuutireport11.Id = 105
        Me.mnuutireport11.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport11.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport11.Name = "mnuutireport11"
        '
        'mnuutireport13
        '
        Me.mnuutireport13.Caption = "Sche&me Details (Advance Brokerage)"
        Me.mnuutireport13.Id = 106
        Me.mnuutireport13.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutireport13.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutireport13.Name = "mnuutireport13"
        '
        'mnuutirpt7
        '
        Me.mnuutirpt7.Caption = "SCB MIS"
        Me.mnuutirpt7.Id = 323
        Me.mnuutirpt7.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuutirpt7.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt7.Name = "mnuutirpt7"
        '
        'mnuexportidbi
        '
        Me.mnuexportidbi.Caption = "ID&BI Export File"
        Me.mnuexportidbi.Id = 108
        Me.mnuexportidbi.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuexportidbi.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuexportidbi.Name = "mnuexportidbi"
        '
        'mnuidbiclientdetails
        '
        Me.mnuidbiclientdetails.Caption = "Client &Details"
        Me.mnuidbiclientdetails.Id = 110
        Me.mnuidbiclientdetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuidbiclientdetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuidbiclientdetails.Name = "mnuidbiclientdetails"
        '
        'mnurptduplicateentry
        '
        Me.mnurptduplicateentry.Caption = "Duplicate &Entry Report"
        Me.mnurptduplicateentry.Id = 294
        Me.mnurptduplicateentry.ImageOptions.Image = CType(resources.GetObject("mnurptduplicateentry.ImageOptions.Image"), System.Drawing.Image)
        Me.mnurptduplicateentry.ImageOptions.LargeImage = CType(resources.GetObject("mnurptduplicateentry.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnurptduplicateentry.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptduplicateentry.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptduplicateentry.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptduplicatemobile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptduplicateemail)})
        Me.mnurptduplicateentry.Name = "mnurptduplicateentry"
    End Sub

End Class
