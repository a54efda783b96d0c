Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        '
        'mnuStampDutyExport
        '
        Me.mnuStampDutyExport.Caption = "Stamp Duty Export"
        Me.mnuStampDutyExport.CausesValidation = True
        Me.mnuStampDutyExport.Id = 693
        Me.mnuStampDutyExport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuStampDutyExport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuStampDutyExport.Name = "mnuStampDutyExport"
        '
        'mnuSSLSMSFileExport
        '
        Me.mnuSSLSMSFileExport.Caption = "SMS File Export"
        Me.mnuSSLSMSFileExport.Id = 696
        Me.mnuSSLSMSFileExport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSSLSMSFileExport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSSLSMSFileExport.Name = "mnuSSLSMSFileExport"
        '
        'mnuSIPclient
        '
        Me.mnuSIPclient.Caption = "SIP Client Details"
        Me.mnuSIPclient.Id = 697
        Me.mnuSIPclient.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuSIPclient.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSIPclient.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuSIPclient.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuSIPclient.Name = "mnuSIPclient"
        '
        'mnuSSLClientDetailsExport
        '
        Me.mnuSSLClientDetailsExport.Caption = "SSL Client Details Export"
        Me.mnuSSLClientDetailsExport.Id = 700
        Me.mnuSSLClientDetailsExport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuSSLClientDetailsExport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSSLClientDetailsExport.Name = "mnuSSLClientDetailsExport"
        '
        'mnuRptSSLMIS
        '
        Me.mnuRptSSLMIS.Caption = "MIS Reports"
        Me.mnuRptSSLMIS.Id = 703
        Me.mnuRptSSLMIS.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptSSLMIS.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptSSLMIS.Name = "mnuRptSSLMIS"
        '
        'mnuDishonorExport
        '
        Me.mnuDishonorExport.Caption = "Dishonor Entry Export"
        Me.mnuDishonorExport.Id = 724
        Me.mnuDishonorExport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDishonorExport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDishonorExport.Name = "mnuDishonorExport"
        '
        'mnuUTIExportUIDDetails
        '
        Me.mnuUTIExportUIDDetails.Caption = "Export Aadhar Deatils"
        Me.mnuUTIExportUIDDetails.Id = 665
        Me.mnuUTIExportUIDDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuUTIExportUIDDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUTIExportUIDDetails.Name = "mnuUTIExportUIDDetails"
        '
        'mnuUTIcdslmodification
        '
        Me.mnuUTIcdslmodification.Caption = "Export UTI CDSL Modification"
        Me.mnuUTIcdslmodification.Id = 681
        Me.mnuUTIcdslmodification.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuUTIcdslmodification.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUTIcdslmodification.Name = "mnuUTIcdslmodification"
        '
        'mnuUTInsdlmodification
        '
        Me.mnuUTInsdlmodification.Caption = "Export UTI  NSDL Modification"
        Me.mnuUTInsdlmodification.Id = 682
        Me.mnuUTInsdlmodification.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuUTInsdlmodification.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUTInsdlmodification.Name = "mnuUTInsdlmodification"
        '
        'mnuOmenesysPOAExport
        '
        Me.mnuOmenesysPOAExport.Caption = "Omenesys POA Export"
        Me.mnuOmenesysPOAExport.Id = 704
        Me.mnuOmenesysPOAExport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOmenesysPOAExport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuOmenesysPOAExport.Name = "mnuOmenesysPOAExport"
        '
        'mnuEstamping
        '
        Me.mnuEstamping.Caption = "Export E-Stamping"
        Me.mnuEstamping.Id = 725
        Me.mnuEstamping.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuEstamping.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuEstamping.Name = "mnuEstamping"
        '
        'mnuNachReport
        '
        Me.mnuNachReport.Caption = "NACH Export"
        Me.mnuNachReport.Id = 726
        Me.mnuNachReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNachReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNachReport.Name = "mnuNachReport"
        '
        'mnuextrabrokexport
        '
        Me.mnuextrabrokexport.Caption = "Export Extra Brokerage"
        Me.mnuextrabrokexport.Id = 733
        Me.mnuextrabrokexport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuextrabrokexport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuextrabrokexport.Name = "mnuextrabrokexport"
        '
        'FileImport
        '
        Me.FileImport.Caption = "&Import"
        Me.FileImport.Id = 6
        Me.FileImport.ImageOptions.Image = CType(resources.GetObject("FileImport.ImageOptions.Image"), System.Drawing.Image)
        Me.FileImport.ImageOptions.LargeImage = CType(resources.GetObject("FileImport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.FileImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileImport.ItemAppearance.Normal.Options.UseFont = True
        Me.FileImport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLImpBank), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnuexpCDSLMasPOA, False), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpBOMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPOALink), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNsdlImpMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBank), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIMPKRA), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLImpPin, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpLDclosure), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpDalvezoXml), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpDalvezoSign, True), New DevExpress.XtraBars.LinkPersistInfo(Me.MnuDebarredFileImport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImportDebarred), New DevExpress.XtraBars.LinkPersistInfo(Me.MnuCDSLChargesVar, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpNSDlChg), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBulkDealerCodeImport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUCCResponseImport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBulkCallconfirmation), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuClientImportView), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBulkTerminalUp, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnudpclientimport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimpcdslcd11), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLClientImport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFatcaPoaGurImport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnubulkuserdefinedimport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDalvezoBulkImp, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImportKRADetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimputifiles), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimpckycdata, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimpInstaBOID), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucvlkradetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpSSLoption, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuKRAstatusUpdate), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUCCmismatch), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimpNSDLCorporateSign, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNachImp), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdClientImport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPANReconimport)})
        Me.FileImport.Name = "FileImport"
        '
        'mnuCDSLImpBank
        '
        Me.mnuCDSLImpBank.Caption = "&CDSL Bank Master (CD 10)"
        Me.mnuCDSLImpBank.Id = 14
        Me.mnuCDSLImpBank.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLImpBank.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLImpBank.Name = "mnuCDSLImpBank"
        '
        'mnuexpCDSLMasPOA
        '
        Me.mnuexpCDSLMasPOA.Caption = "CDSL Master &POA (08 DPA5/DPE4)"
        Me.mnuexpCDSLMasPOA.Id = 15
        Me.mnuexpCDSLMasPOA.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuexpCDSLMasPOA.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuexpCDSLMasPOA.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnuMasterPOADPA5, False), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMasterPOADPE4)})
        Me.mnuexpCDSLMasPOA.Name = "mnuexpCDSLMasPOA"
        Me.mnuexpCDSLMasPOA.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuMasterPOADPA5
        '
        Me.mnuMasterPOADPA5.Caption = "O&ff Line DPA5"
        Me.mnuMasterPOADPA5.Id = 16
        Me.mnuMasterPOADPA5.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMasterPOADPA5.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuMasterPOADPA5.Name = "mnuMasterPOADPA5"
        '
        'mnuMasterPOADPE4
        '
        Me.mnuMasterPOADPE4.Caption = "O&n Line DPE4"
        Me.mnuMasterPOADPE4.Id = 17
        Me.mnuMasterPOADPE4.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMasterPOADPE4.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuMasterPOADPE4.Name = "mnuMasterPOADPE4"
        '
        'mnuImpBOMaster
        '
        Me.mnuImpBOMaster.Caption = "CDSL &BO Master (08 DPA5/DPE4)"
        Me.mnuImpBOMaster.Id = 18
        Me.mnuImpBOMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpBOMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpBOMaster.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpDPA5), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImoDPE4), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpdpb9), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDPS9ClientImport, True)})
        Me.mnuImpBOMaster.Name = "mnuImpBOMaster"
        '
        'mnuImpDPA5
        '
        Me.mnuImpDPA5.Caption = "O&ff Line DPA5"
        Me.mnuImpDPA5.Id = 19
        Me.mnuImpDPA5.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpDPA5.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpDPA5.Name = "mnuImpDPA5"
        '
        'mnuImoDPE4
        '
        Me.mnuImoDPE4.Caption = "O&n Line DPE4"
        Me.mnuImoDPE4.Id = 20
        Me.mnuImoDPE4.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImoDPE4.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImoDPE4.Name = "mnuImoDPE4"
        '
        'mnuImpdpb9
        '
        Me.mnuImpdpb9.Caption = "On Line DPS9"
        Me.mnuImpdpb9.Id = 332
        Me.mnuImpdpb9.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpdpb9.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpdpb9.Name = "mnuImpdpb9"
        '
        'mnuDPS9ClientImport
        '
        Me.mnuDPS9ClientImport.Caption = "DPS9 Client Import"
        Me.mnuDPS9ClientImport.Id = 586
        Me.mnuDPS9ClientImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDPS9ClientImport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDPS9ClientImport.Name = "mnuDPS9ClientImport"
        '
        'mnuPOALink
        '
        Me.mnuPOALink.Caption = "CDSL POA &Link Master"
        Me.mnuPOALink.Id = 21
        Me.mnuPOALink.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuPOALink.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuPOALink.Name = "mnuPOALink"
        '
        'mnuNsdlImpMaster
        '
        Me.mnuNsdlImpMaster.Caption = "&NSDL BO Response"
        Me.mnuNsdlImpMaster.Id = 22
        Me.mnuNsdlImpMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNsdlImpMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNsdlImpMaster.Name = "mnuNsdlImpMaster"
        '
        'mnuBank
        '
        Me.mnuBank.Caption = "&Import Bank MICR Details"
        Me.mnuBank.Id = 23
        Me.mnuBank.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuBank.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBank.Name = "mnuBank"
        '
        'mnuIMPKRA
        '
        Me.mnuIMPKRA.Caption = "&KRA Response"
        Me.mnuIMPKRA.Id = 324
        Me.mnuIMPKRA.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIMPKRA.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuIMPKRA.Name = "mnuIMPKRA"
        '
        'mnuCDSLImpPin
        '
        Me.mnuCDSLImpPin.Caption = "C&DSL PIN Master (CD 12)"
        Me.mnuCDSLImpPin.Id = 416
        Me.mnuCDSLImpPin.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLImpPin.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLImpPin.Name = "mnuCDSLImpPin"
        '
        'mnuImpLDclosure
        '
        Me.mnuImpLDclosure.Caption = "LD Closure Date"
        Me.mnuImpLDclosure.Id = 418
        Me.mnuImpLDclosure.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImpLDclosure.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpLDclosure.Name = "mnuImpLDclosure"
        '
        'mnuImpDalvezoXml
        '
        Me.mnuImpDalvezoXml.Caption = "Client Import"
        Me.mnuImpDalvezoXml.Id = 555
        Me.mnuImpDalvezoXml.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImpDalvezoXml.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpDalvezoXml.Name = "mnuImpDalvezoXml"
        Me.mnuImpDalvezoXml.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuImpDalvezoSign
        '
        Me.mnuImpDalvezoSign.Caption = "Client Signature Import"
        Me.mnuImpDalvezoSign.Id = 561
        Me.mnuImpDalvezoSign.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImpDalvezoSign.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpDalvezoSign.Name = "mnuImpDalvezoSign"
        Me.mnuImpDalvezoSign.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'MnuDebarredFileImport
        '
        Me.MnuDebarredFileImport.Caption = "Import UN sanctioned list "
        Me.MnuDebarredFileImport.Id = 573
        Me.MnuDebarredFileImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MnuDebarredFileImport.ItemAppearance.Normal.Options.UseFont = True
        Me.MnuDebarredFileImport.Name = "MnuDebarredFileImport"
        '
        'mnuImportDebarred
        '
        Me.mnuImportDebarred.Caption = "Import Debarred Master"
        Me.mnuImportDebarred.Id = 575
        Me.mnuImportDebarred.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImportDebarred.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImportDebarred.Name = "mnuImportDebarred"
        '
        'MnuCDSLChargesVar
        '
        Me.MnuCDSLChargesVar.Caption = "CDSL Charges Updation"
        Me.MnuCDSLChargesVar.Id = 576
        Me.MnuCDSLChargesVar.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MnuCDSLChargesVar.ItemAppearance.Normal.Options.UseFont = True
        Me.MnuCDSLChargesVar.Name = "MnuCDSLChargesVar"
        '
        'mnuImpNSDlChg
        '
        Me.mnuImpNSDlChg.Caption = "NSDL Charges Updation"
        Me.mnuImpNSDlChg.Id = 577
        Me.mnuImpNSDlChg.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImpNSDlChg.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpNSDlChg.Name = "mnuImpNSDlChg"
        '
        'mnuBulkDealerCodeImport
        '
        Me.mnuBulkDealerCodeImport.Caption = "Bulk Dealer Updation"
        Me.mnuBulkDealerCodeImport.Id = 579
        Me.mnuBulkDealerCodeImport.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBulkDealerCodeImport.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuBulkDealerCodeImport.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBulkDealerCodeImport.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuBulkDealerCodeImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBulkDealerCodeImport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBulkDealerCodeImport.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBulkDealerCodeImport.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuBulkDealerCodeImport.Name = "mnuBulkDealerCodeImport"
        '
        'mnuUCCResponseImport
        '
        Me.mnuUCCResponseImport.Caption = "UCC Response Import"
        Me.mnuUCCResponseImport.Id = 580
        Me.mnuUCCResponseImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUCCResponseImport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUCCResponseImport.Name = "mnuUCCResponseImport"
        '
        'mnuBulkCallconfirmation
        '
        Me.mnuBulkCallconfirmation.Caption = "Bulk Call Confirmation"
        Me.mnuBulkCallconfirmation.Id = 582
        Me.mnuBulkCallconfirmation.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuBulkCallconfirmation.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBulkCallconfirmation.Name = "mnuBulkCallconfirmation"
        '
        'mnuClientImportView
        '
        Me.mnuClientImportView.Caption = "Client Import from View"
        Me.mnuClientImportView.Id = 583
        Me.mnuClientImportView.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuClientImportView.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuClientImportView.Name = "mnuClientImportView"
        '
        'mnuBulkTerminalUp
        '
        Me.mnuBulkTerminalUp.Caption = "Bulk Terminal Id Update"
        Me.mnuBulkTerminalUp.Id = 584
        Me.mnuBulkTerminalUp.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBulkTerminalUp.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBulkTerminalUp.Name = "mnuBulkTerminalUp"
        '
        'mnudpclientimport
        '
        Me.mnudpclientimport.Caption = "DP Client Import"
        Me.mnudpclientimport.Id = 589
        Me.mnudpclientimport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnudpclientimport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnudpclientimport.Name = "mnudpclientimport"
        '
        'mnuimpcdslcd11
        '
        Me.mnuimpcdslcd11.Caption = "CDSL CM Details (CD 11)"
        Me.mnuimpcdslcd11.Id = 590
        Me.mnuimpcdslcd11.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuimpcdslcd11.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimpcdslcd11.Name = "mnuimpcdslcd11"
        '
        'mnuNSDLClientImport
        '
        Me.mnuNSDLClientImport.Caption = "NSDL Client Import"
        Me.mnuNSDLClientImport.Id = 591
        Me.mnuNSDLClientImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLClientImport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLClientImport.Name = "mnuNSDLClientImport"
        '
        'mnuFatcaPoaGurImport
        '
        Me.mnuFatcaPoaGurImport.Caption = "Import FATCA POA Guardian"
        Me.mnuFatcaPoaGurImport.Id = 598
        Me.mnuFatcaPoaGurImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFatcaPoaGurImport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuFatcaPoaGurImport.Name = "mnuFatcaPoaGurImport"
        '
        'mnubulkuserdefinedimport
        '
        Me.mnubulkuserdefinedimport.Caption = "Bulk UserDefined Remark"
        Me.mnubulkuserdefinedimport.Id = 609
        Me.mnubulkuserdefinedimport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnubulkuserdefinedimport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnubulkuserdefinedimport.Name = "mnubulkuserdefinedimport"
        '
        'mnuDalvezoBulkImp
        '
        Me.mnuDalvezoBulkImp.Caption = "Dalvezo Bulk Import"
        Me.mnuDalvezoBulkImp.Id = 616
        Me.mnuDalvezoBulkImp.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDalvezoBulkImp.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDalvezoBulkImp.Name = "mnuDalvezoBulkImp"
        '
        'mnuImportKRADetails
        '
        Me.mnuImportKRADetails.Caption = "Import KRA Details"
        Me.mnuImportKRADetails.Id = 628
        Me.mnuImportKRADetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuImportKRADetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImportKRADetails.Name = "mnuImportKRADetails"
        Me.mnuImportKRADetails.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuimputifiles
        '
        Me.mnuimputifiles.Caption = "Import UTI Files"
        Me.mnuimputifiles.Id = 632
        Me.mnuimputifiles.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuimputifiles.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuimputifiles.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuimputifiles.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimputifiles.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuimputifiles.ItemInMenuAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemInMenuAppearance.Disabled.Options.UseFont = True
        Me.mnuimputifiles.ItemInMenuAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemInMenuAppearance.Hovered.Options.UseFont = True
        Me.mnuimputifiles.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuimputifiles.ItemInMenuAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimputifiles.ItemInMenuAppearance.Pressed.Options.UseFont = True
        Me.mnuimputifiles.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimputi90fieldsdata), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimputiAUMFile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuimputicdddata), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpUTIBulkDematPOA, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImportBulkUID), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpUTIuidFile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpUTIRelIDBankFile, True)})
        Me.mnuimputifiles.Name = "mnuimputifiles"
        '
        'mnuimputi90fieldsdata
        '
        Me.mnuimputi90fieldsdata.Caption = "Import 90 Fields Data"
        Me.mnuimputi90fieldsdata.Id = 629
        Me.mnuimputi90fieldsdata.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputi90fieldsdata.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimputi90fieldsdata.Name = "mnuimputi90fieldsdata"
        '
        'mnuimputiAUMFile
        '
        Me.mnuimputiAUMFile.Caption = "Import DP AUM File"
        Me.mnuimputiAUMFile.Id = 633
        Me.mnuimputiAUMFile.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputiAUMFile.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuimputiAUMFile.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputiAUMFile.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuimputiAUMFile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputiAUMFile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimputiAUMFile.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputiAUMFile.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuimputiAUMFile.Name = "mnuimputiAUMFile"
        '
        'mnuimputicdddata
        '
        Me.mnuimputicdddata.Caption = "Import CDD Details"
        Me.mnuimputicdddata.Id = 634
        Me.mnuimputicdddata.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputicdddata.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuimputicdddata.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputicdddata.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuimputicdddata.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputicdddata.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimputicdddata.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuimputicdddata.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuimputicdddata.Name = "mnuimputicdddata"
        '
        'mnuImpUTIBulkDematPOA
        '
        Me.mnuImpUTIBulkDematPOA.Caption = "Import Bulk Demat POA"
        Me.mnuImpUTIBulkDematPOA.Id = 680
        Me.mnuImpUTIBulkDematPOA.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpUTIBulkDematPOA.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpUTIBulkDematPOA.Name = "mnuImpUTIBulkDematPOA"
        '
        'mnuImportBulkUID
        '
        Me.mnuImportBulkUID.Caption = "Import Bulk UID Details"
        Me.mnuImportBulkUID.Id = 661
        Me.mnuImportBulkUID.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImportBulkUID.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImportBulkUID.Name = "mnuImportBulkUID"
        '
        'mnuImpUTIuidFile
        '
        Me.mnuImpUTIuidFile.Caption = "Import UTI Aadhar File"
        Me.mnuImpUTIuidFile.Id = 666
        Me.mnuImpUTIuidFile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuImpUTIuidFile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpUTIuidFile.Name = "mnuImpUTIuidFile"
        '
        'mnuImpUTIRelIDBankFile
        '
        Me.mnuImpUTIRelIDBankFile.Caption = "Import REL ID/Bank Status File"
        Me.mnuImpUTIRelIDBankFile.Id = 702
        Me.mnuImpUTIRelIDBankFile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpUTIRelIDBankFile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpUTIRelIDBankFile.Name = "mnuImpUTIRelIDBankFile"
        '
        'mnuimpckycdata
        '
        Me.mnuimpckycdata.Caption = "Import CKYC Data"
        Me.mnuimpckycdata.Id = 644
        Me.mnuimpckycdata.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimpckycdata.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuimpckycdata.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimpckycdata.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuimpckycdata.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimpckycdata.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimpckycdata.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimpckycdata.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuimpckycdata.Name = "mnuimpckycdata"
        '
        'mnuimpInstaBOID
        '
        Me.mnuimpInstaBOID.Caption = "Import Insta BO ID"
        Me.mnuimpInstaBOID.Id = 651
        Me.mnuimpInstaBOID.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuimpInstaBOID.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuimpInstaBOID.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimpInstaBOID.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimpInstaBOID.Name = "mnuimpInstaBOID"
        '
        'mnucvlkradetails
        '
        Me.mnucvlkradetails.Caption = "Import CVL KRA Details"
        Me.mnucvlkradetails.Id = 653
        Me.mnucvlkradetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucvlkradetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucvlkradetails.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucvlkradetails.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnucvlkradetails.Name = "mnucvlkradetails"
        '
        'mnuImpSSLoption
        '
        Me.mnuImpSSLoption.Caption = "Import SSL Files"
        Me.mnuImpSSLoption.Id = 678
        Me.mnuImpSSLoption.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpSSLoption.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpSSLoption.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPANReconciliation), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpNACHResponse), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDPSchemeDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpStampDutyDetails, True)})
        Me.mnuImpSSLoption.MenuAppearance.HeaderItemAppearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpSSLoption.MenuAppearance.HeaderItemAppearance.Options.UseFont = True
        Me.mnuImpSSLoption.Name = "mnuImpSSLoption"
        '
        'mnuPANReconciliation
        '
        Me.mnuPANReconciliation.Caption = "PAN Reconciliation"
        Me.mnuPANReconciliation.Id = 679
        Me.mnuPANReconciliation.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuPANReconciliation.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuPANReconciliation.Name = "mnuPANReconciliation"
        '
        'mnuImpNACHResponse
        '
        Me.mnuImpNACHResponse.Caption = "NACH Import Response"
        Me.mnuImpNACHResponse.Id = 684
        Me.mnuImpNACHResponse.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImpNACHResponse.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpNACHResponse.Name = "mnuImpNACHResponse"
        '
        'mnuDPSchemeDetails
        '
        Me.mnuDPSchemeDetails.Caption = "Import DP Scheme Details"
        Me.mnuDPSchemeDetails.Id = 687
        Me.mnuDPSchemeDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDPSchemeDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDPSchemeDetails.Name = "mnuDPSchemeDetails"
        '
        'mnuImpStampDutyDetails
        '
        Me.mnuImpStampDutyDetails.Caption = "Import Stamp Duty Details"
        Me.mnuImpStampDutyDetails.Id = 698
        Me.mnuImpStampDutyDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuImpStampDutyDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuImpStampDutyDetails.Name = "mnuImpStampDutyDetails"
        '
        'mnuKRAstatusUpdate
        '
        Me.mnuKRAstatusUpdate.Caption = "KRA Status Import"
        Me.mnuKRAstatusUpdate.Id = 713
        Me.mnuKRAstatusUpdate.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuKRAstatusUpdate.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuKRAstatusUpdate.Name = "mnuKRAstatusUpdate"
        '
        'mnuUCCmismatch
        '
        Me.mnuUCCmismatch.Caption = "Import UCC Mismatch Details"
        Me.mnuUCCmismatch.Id = 714
        Me.mnuUCCmismatch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuUCCmismatch.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUCCmismatch.Name = "mnuUCCmismatch"
        '
        'mnuimpNSDLCorporateSign
        '
        Me.mnuimpNSDLCorporateSign.Caption = "NSDL Corporate Signatory Import"
        Me.mnuimpNSDLCorporateSign.Id = 716
        Me.mnuimpNSDLCorporateSign.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuimpNSDLCorporateSign.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuimpNSDLCorporateSign.Name = "mnuimpNSDLCorporateSign"
        '
        'mnuNachImp
        '
        Me.mnuNachImp.Caption = "NACH Import"
        Me.mnuNachImp.Id = 727
        Me.mnuNachImp.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)

    End Sub


End Class
