Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The part of InitializeComponent that parts 3 to 11 leave out: the bar manager's item list (SetMenu
    ''' walks it), the main menu bar with the top menus, and the File menu with Export and its sub-menus,
    ''' which hold the items that no other sub-menu links.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'BarMgr1
        '
        Me.BarMgr1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.comFile, Me.FileExport, Me.mnuExpCDSLFront, Me.mnuexpCDSLBack, Me.mnuexpNSDLFront, Me.mnuexpNSDLClientPoaMapping, Me.mnuexpnsdlmodclpoa, Me.mnuutiexport, Me.mnuexptokra, Me.mnukraexportincdslformat, Me.mnukraexportinnsdlformat, Me.mnukraexportindotexformat, Me.mnucentralKYCexport, Me.mnulduccregistration, Me.mnuPOAExport, Me.mnuidbiexport, Me.mnuRgClResponse, Me.mnuRgDPThirdPartyExp, Me.mnuFATCAdetailsExp, Me.mnuUtiProductPermission, Me.mnuRgDPModification, Me.mnuTestEmailRecordsList, Me.mnuExpUtiNorkom, Me.mnuExportSHCILfiles, Me.mnuJVfileExport, Me.mnuRecieptExport, Me.mnuNACHExportDetails, Me.mnuBSEUCCExport, Me.mnuNSEUCCExport, Me.mnuStampDutyExport, Me.mnuSSLSMSFileExport, Me.mnuSIPclient, Me.mnuSSLClientDetailsExport, Me.mnuRptSSLMIS, Me.mnuDishonorExport, Me.mnuUTIExportUIDDetails, Me.mnuUTIcdslmodification, Me.mnuUTInsdlmodification, Me.mnuOmenesysPOAExport, Me.mnuEstamping, Me.mnuNachReport, Me.mnuextrabrokexport, Me.FileImport, Me.mnuCDSLImpBank, Me.mnuexpCDSLMasPOA, Me.mnuMasterPOADPA5, Me.mnuMasterPOADPE4, Me.mnuImpBOMaster, Me.mnuImpDPA5, Me.mnuImoDPE4, Me.mnuImpdpb9, Me.mnuDPS9ClientImport, Me.mnuPOALink, Me.mnuNsdlImpMaster, Me.mnuBank, Me.mnuIMPKRA, Me.mnuCDSLImpPin, Me.mnuImpLDclosure, Me.mnuImpDalvezoXml, Me.mnuImpDalvezoSign, Me.MnuDebarredFileImport, Me.mnuImportDebarred, Me.MnuCDSLChargesVar, Me.mnuImpNSDlChg, Me.mnuBulkDealerCodeImport, Me.mnuUCCResponseImport, Me.mnuBulkCallconfirmation, Me.mnuClientImportView, Me.mnuBulkTerminalUp, Me.mnudpclientimport, Me.mnuimpcdslcd11, Me.mnuNSDLClientImport, Me.mnuFatcaPoaGurImport, Me.mnubulkuserdefinedimport, Me.mnuDalvezoBulkImp, Me.mnuImportKRADetails, Me.mnuimputifiles, Me.mnuimputi90fieldsdata, Me.mnuimputiAUMFile, Me.mnuimputicdddata, Me.mnuImpUTIBulkDematPOA, Me.mnuImportBulkUID, Me.mnuImpUTIuidFile, Me.mnuImpUTIRelIDBankFile, Me.mnuimpckycdata, Me.mnuimpInstaBOID, Me.mnucvlkradetails, Me.mnuImpSSLoption, Me.mnuPANReconciliation, Me.mnuImpNACHResponse, Me.mnuDPSchemeDetails, Me.mnuImpStampDutyDetails, Me.mnuKRAstatusUpdate, Me.mnuUCCmismatch, Me.mnuimpNSDLCorporateSign, Me.mnuNachImp, Me.mnuLdClientImport, Me.Master, Me.settings, Me.ProfileInfo, Me.DisplayInfo, Me.poasetup, Me.cdslpoa, Me.nsdlpoa, Me.clientsetting, Me.mnuforminventory, Me.mnuInOutMaster, Me.MastInfo, Me.Clientinfoforretransmit, Me.ClientInfoforacchange, Me.VerifyInfi, Me.clverifyforretransm, Me.mnuClientUnverify, Me.mnuClientUnverifyRetransmit, Me.mnuclverifyforbrokmodification, Me.Transmit, Me.mnuClientRetransmit, Me.mnucltransmitbrokmodification, Me.menuclquery, Me.mnuAuditDetails, Me.mnuBrokslabverify, Me.mnuBrokslabtransmit, Me.mnuVerifyTransmit, Me.mnuReVerifyReTransmit, Me.mnuViewNSDLMultiDPRec, Me.mnuinstclmastnew, Me.scanning, Me.mnuScan, Me.mnuScandoc, Me.mnuUploadDocuments, Me.mnuScanImportSign, Me.mnuModifyUploadDocuments, Me.OtherMaster, Me.mIntroducer, Me.mnureason, Me.verifyMaster, Me.mnecommbrmaster, Me.mnuCouriermast, Me.Franking, Me.mnuSendFranking, Me.mnuReceiveFranking, Me.mnuUnFranking, Me.mnuformtracker, Me.mnuFormtrackerfordispatch, Me.mnuFormtrackerforreceipt, Me.menuMasterSpecific, Me.mnuUtiDoc, Me.mnudocmaster, Me.mnudocproofmaster, Me.mnuProduct, Me.mnuproductmast, Me.mnusubproduct, Me.mnulocation, Me.mnuNorbenoCity, Me.mnuNorbenoRegion, Me.mnuNorbenoState, Me.mnuuticitymast, Me.mnuutistatemaster, Me.mnuuticountrymaster, Me.mnuSource, Me.mnuidbisourcebank, Me.mnuidbisourcebankbranch, Me.mnuidbisourcebranch, Me.mnuutibank, Me.mnuutisubbrok, Me.mnuutitaxsubstatus, Me.mnuagent, Me.mnuEmployee, Me.mnuNorbenoProfile, Me.mnuNorbenoDSA, Me.mnuNorbenoDST, Me.mnuNorbenoAgent, Me.mnuNorbenoDealer, Me.mnuNorbenoTeamleaderdst, Me.mnuNorbenoFranchisee, Me.mnuutioccupation, Me.mnuNorbenoICMSDst, Me.mnuNorbenoTeamLeaderAgent, Me.mnuidbiagentcategory, Me.mnujrgschmmaster, Me.mnuProfileMaster, Me.mnuRiskReasonMaster, Me.mnuAccCategoryMaster, Me.mnuCDDDocMaster, Me.mnuUTISuspensionMaster, Me.mnuBillCategoryMaster, Me.mnuPortfolioMaster, Me.mnuUTIRMMaster, Me.mnuCIPScoreBranchMaster, Me.mnuCALTENEXSpecificMast, Me.MnuNACHRegEntry, Me.mnuRemisierDetails, Me.mnuSIPclientDetails, Me.mnuDalvezoPCR, Me.mnuDalvezoSeriesBlock, Me.mnuPcrScanUpdate, Me.mnuPCRRequestMaster, Me.mnuDalvezoBulkSearch, Me.mnuldmodification, Me.mnuldglobalmodification, Me.mnuAddressMast, Me.mnuldBankModification, Me.mnuClientFeesMidification, Me.mnuKRADetails, Me.mnudpmodification, Me.mnuSubBrokVariation, Me.mnuBrokVariation, Me.mnuClientBrokUpdation, Me.mnuFATCAModification, Me.mnuSTCIwmsReport, Me.mnuPOAmodification, Me.mnuInstitutionalClient, Me.mnuCddModification, Me.mnuAccountMerging, Me.mnuBeneficiaryIDMapping, Me.mnuNSDLPOAmod, Me.mnuNomineeDetails, Me.mnuDPRecoveryModule, Me.mnuBrokreductionMain, Me.mnuBrokerageRedem, Me.mnuBrokerageRedemconf, Me.mnuBrokFileGen, Me.mnuRptBrokReduction, Me.mnuCKYCDataReconcile, Me.mnuCKYCConsentsetting, Me.mnuCommDetailsMod, Me.mnuISICmaster, Me.mnuPCRGroupMaster, Me.mnuclientmasternew, Me.mnuclmastmodification, Me.mnuDomainname, Me.mnuldmasters, Me.mnulddefaultfamilysetting, Me.mnucytevo, Me.mnuJobBrok, Me.mnuclscripbrok, Me.mnuConScripBrok, Me.mnuDelBrok, Me.mnucarryBrok, Me.mnuTurnoverBrok, Me.mnuOptWriterBrok, Me.mnuTerminalBrok, Me.mnuNormalDeviceBrok, Me.mnuDeliveryDeviceBrok, Me.mnuExtraChargeMast, Me.mnuldgeneralmasters, Me.mnuldrefmast, Me.mnuldzonal, Me.mnuldregion, Me.mnuldteamleader, Me.mnulddealer, Me.mnuldfamily, Me.mnuldbankmaster, Me.mnuldproduct, Me.mnuldsubgrpmaster, Me.mnuLDCourier, Me.mnuLDIntroducer, Me.mnuLDAutomateEmail, Me.mnuLDNarrationMaster, Me.mnuldrelation, Me.mnuLdAnalystMast, Me.mnuldDepositoryMast, Me.mnuldDebarredEntityMast, Me.mnuldBenefiaryMaster, Me.mnuCTCLTermMast, Me.mnuLDHolidayMaster, Me.mnuDerivativesMVMMargin, Me.mnuDirectClient, Me.mnuInstrumentMaster, Me.mnuTradingMemberDetails, Me.mnuldNbfcPoaslipmast, Me.mnuldothermaster, Me.mnuLDRiskProfileMaster, Me.mnuldPrefixNumbermast, Me.mnuAMLMasterProfile, Me.mnuLDISINMaster, Me.mnuLdCategoryMaster, Me.mnuLdPoaCategoryMaster, Me.mnuLdEmployerMaster, Me.mnuNeatTerminalRegistration, Me.mnuLDcustodianmast, Me.mnuLdInvestorGroup, Me.mnuLDPledgeeMast, Me.mnuLdFiiIcXlsFieldMaster, Me.mnuLdChequeBookMaster, Me.mnuSlipBookDetails, Me.mnuProspectiveClientMast, Me.mnuOpeningBalance, Me.mnuCommoditymaster, Me.mnuSetupAccounts, Me.mnuldclbrokchange, Me.mnuldBulkBrokUpdate, Me.mnubooktypesetup, Me.mnuexchangecreation, Me.mnuAccountGroup, Me.mnuldcompanymast, Me.mnuldcompany, Me.mnubravaNixsMaster, Me.mnuldHOBranch, Me.mnuldbranchmaster, Me.mnubranchctclmaster, Me.mnuIpMaster, Me.mnuctclbranchcode, Me.mnuIpandBranchMaster, Me.mnuLdTerminal, Me.mnuLdBackOfficeTerminal, Me.mnuLdCTCLTerminal, Me.mnuProductschememaster, Me.mnuBrokSchemeMaster, Me.mnucdslmasters, Me.mnuCDSLComp, Me.mnuCDSLBranch, Me.mnuCDSLFamily, Me.mnuCDSLCharges, Me.mnuCDSLSubFamily, Me.mnucdslothermaster, Me.mnucdslzonal, Me.mnucdslregion, Me.mnuCDSLRemissier, Me.mnuCDSLCourierMaster, Me.mnuCDSLGroupMaster, Me.mnuCDSLHolidayMaster, Me.mnucdslpledgeemaster, Me.MnuCDSLRejectioMaster, Me.mnuCDSLPromotersMast, Me.mnuCDSLSMSMessageDetails, Me.mnuCDSLGeneralAccount, Me.mnuCDSLDepositoryMaster, Me.mnuCDSLDebarredEntityMaster, Me.mnuCDSLSmsProvider, Me.mnuCDSLVoucherSeries, Me.mnuCDSLAutomateEmail, Me.mnunsdlmasters, Me.mnunsdlcomp, Me.mnunsdlbranch, Me.mnunsdlfamily, Me.mnunsdlcharges, Me.mnuNSDLSMSMessageDetails, Me.mnuNSDLRemissier, Me.mnuNSDLRegionMaster, Me.mnuNSDLGeneralAccount, Me.mnuNSDLCourierMaster, Me.mnuNSDLDebarredMaster, Me.mnuNSDLVoucherSeries, Me.mnuNSDLGroupMaster, Me.mnuNSDLAutomateEmail, Me.mnuNSDLHolidayMaster, Me.mnunsdlpledgeemaster, Me.mnuNSDLRejectionMast, Me.mnuNSDLPromotersMaster, Me.menuReports, Me.menuReportsclient, Me.mnurptclient, Me.mnurptverify, Me.mnurptnverify, Me.mnurptClmast, Me.RptClientMasterAudittrail, Me.mnucytevoaudit, Me.mnuldclbrokaudittrailrpt, Me.mnuldclbrokreport, Me.mnuRptInventory, Me.mnurptTeleAuditor, Me.RptClientWiseAudit, Me.mnurptInwardDetails, Me.mnuCDDClientDetilsRpt, Me.mnuCDDClientAuditRpt, Me.mnuRptutiCIP, Me.mnuDatamissmatchReport, Me.mnuRptUtiUIDAuth, Me.mnuRptUTIBankStatus, Me.mnuReEkycDataUpdateReport, Me.mnurptckycmodify, Me.mnuRptAccountSummary, Me.mnuDocumentDetails, Me.mnurptClientBankDetails, Me.mnuRptBeneficiaryDetails, Me.mnuRptStateChargesReport, Me.mnuRptPanVerifyDetail, Me.mnuletters, Me.mnuEvlaliaWelcome, Me.mnumodificationLet, Me.mnuaddmodifylet, Me.mnuRptRENRIZALet, Me.mnumainclosingletter, Me.mnuaccloseletter, Me.mnuDPcloseletter, Me.mnuSegmentCloseletter, Me.mnunsdlcloseletter, Me.mnurptPCRModifyLet, Me.mnurptPCRRejectLet, Me.mnuMainMailMerge, Me.mnuMailMergeMaster, Me.mnuMailmerge, Me.mnuStockModifyLetter, Me.mnuutireport1, Me.mnuutireport2, Me.mnuutireport3, Me.mnuutireport4, Me.mnuutirpt12, Me.mnuutireport6, Me.mnuutirpt11, Me.mnuutirpt10, Me.mnuutirpt9, Me.mnuutirpt8, Me.mnuutireport11, Me.mnuutireport13, Me.mnuutirpt7, Me.mnuexportidbi, Me.mnuidbiclientdetails, Me.mnurptduplicateentry, Me.mnurptduplicatemobile, Me.mnurptduplicateemail, Me.mnurptutipoa, Me.mnurptutisa, Me.mnurptkra, Me.mnurptageing, Me.mnurptutifatca, Me.mnuutiuserreports, Me.mnuUserlistReport, Me.mnurptutiuserlogon, Me.mnuRptUserGroupProfile, Me.mnuAuditUserlistReport, Me.mnuRptAuditUserGroupProfileR, Me.mnuUserOracleAudit, Me.mnuUserProfileAudit, Me.mnurptactionaudit, Me.mnuRptInOutAudit, Me.mnuPCRReports, Me.mnurptUCCExport, Me.mnuEmailReport, Me.mnurptFATCA, Me.mnurptStockHolding, Me.mnuRptCALTENEXUcc, Me.mnuRptuserLoginDetails, Me.mnurptsmsemaillog, Me.mnUtility, Me.mnuutilityadmin, Me.mnCompany, Me.mnucompparameter, Me.mnUser, Me.mnuuserrole, Me.mnuChgPassword, Me.mnusetmenulevel, Me.mnuUserMenuSetting, Me.mnubractivation, Me.mnudailyDataVerify, Me.mnuUtiUserGroupMast, Me.mnuUtiuserlevel, Me.mnuUtiuserprofile, Me.mnuutiGroupVerify, Me.mnuutiUserlevelVerify, Me.mnuutiProfileVerify, Me.mnulabel, Me.mnumandatory, Me.mnuResetDisplay, Me.mnuprofile, Me.mnuInitBatch, Me.mnuEditClCode, Me.mnujrgJVTransfer, Me.mnuRelogin, Me.mnuErrorLog, Me.mnuwatermark, Me.mnuSMSSetting, Me.mnuSendSMS, Me.mnuMyExcel, Me.mnuDailyEmailDetails, Me.mnuSetDummyFields, Me.mnuAutoSMSsetting, Me.mnuhelp, Me.mnuhelpupdates, Me.mnucheckupdates, Me.mnuUpdateLicense, Me.mnulookandfeel2, Me.menuexitt, Me.staticitm_UserId, Me.baritemutilastlogin, Me.ButSuccLogin, Me.ButSuccLogOff, Me.ButUnSuccLogIn, Me.ButUnSuccLogInAttempt, Me.BarStaticItem5, Me.BarStaticItem6, Me.men, Me.menuMasterPOASetup, Me.menuMasterPOASetupCDSL, Me.menuMasterPOASetupNSDL, Me.menuMasterPOASetupMaster, Me.menuMasterClInfo, Me.menuMasterClInfoSetup, Me.menuMasterClVerify, Me.menuMasterClUnverify, Me.menuMasterClTransmit, Me.menuMasterScanning, Me.menuMasterScanningSign, Me.menuMasterScanningDocs, Me.menuMasterBranch, Me.menuMasterBranchCDSL, Me.menuMasterBranchNSDL, Me.menuMasterBranchLD, Me.menuMasterFamily, Me.menuMasterFamilyCDSL, Me.menuMasterFamilyNSDL, Me.menuMasterFranking, Me.menuMasterFrankingSend, Me.menuMasterFrankingRecd, Me.menuMasterFrankingRevoke, Me.menuMasterOther, Me.menuMasterIntroducer, Me.menuMasterReason, Me.menuMasterVerifyer, Me.menuMasterCompSpecDet, Me.menuMasterDocument, Me.menuMasterDocumentproof, Me.menuMasterDocumentList, Me.menuMasterProduct, Me.menuMasterProdDet, Me.menuMasterSubProduct, Me.menuMasterLocation, Me.menumasterUtiCity, Me.menuMasterCityNORBENO, Me.menuMasterNORBENORegion, Me.menuMasterUtiState, Me.menuMasteridbiState, Me.menuMasterUticountry, Me.menuMasterSource, Me.menuMasterSourceBank, Me.menuMasterSourceBranch, Me.menuMasterSourceBankbr, Me.menuMasterAgentUti, Me.menuMasterEmployee, Me.menuMasterProfile, Me.menuMasterDSA, Me.menuMasterDST, Me.menuMasterAgentidbi, Me.menuMasterDealer, Me.menuMastertldst, Me.menuMasterfranchisee, Me.menuMasteroccupation, Me.menuMasterICMCDST, Me.menuMastertlagent, Me.menuMastersubbroker, Me.menuMastertaxstatus, Me.menuMasterbank, Me.menuMasterAgentcat, Me.menuExit, Me.mnuExpLD, Me.mnuExpPOAToCDSLFront, Me.menuMasterAgent, Me.BarButtonItem7, Me.mnuutirpt20, Me.BarButtonItem1, Me.unVerify, Me.mnuLdBranch, Me.mnuexptokra5, Me.BarButtonItem39, Me.btndocumentproofmaster, Me.tbOptions, Me.BarButtonItem2, Me.brStItemDevelopedBy, Me.BarStaticItem1, Me.stBarAddress, Me.stBarCurDate, Me.stBarCurTime, Me.stBarCaps, Me.stBarNum, Me.BarStaticItem2, Me.stBarVerCaption, Me.stBarCurVersion, Me.BarStaticItem3, Me.mnulddefaultsetting, Me.BarButtonItem3, Me.BarButtonItem4, Me.mnulookandfeel, Me.mnulookandfeel1, Me.mnuclcrossverify, Me.BarButtonItem5, Me.mnuCDSLDebarredEntityMast, Me.BarButtonItem6, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonItem15, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarDockingMenuItem1, Me.Statubr_LoginDetails, Me.statusbr_ButSuccLogin, Me.statusbr_ButSuccLogOff, Me.statusbr_ButUnSuccLogIn, Me.statusbr_ButUnSuccLogInAttempt, Me.BarStaticItem4, Me.BarButtonItem14, Me.BarButtonItem18, Me.BarStaticItem7, Me.BarSubItem1, Me.mnuClientUpdateRequest, Me.BarSubItem2, Me.BarButtonItem19, Me.mnuStockHoldingMast, Me.mnuCALTENEXSpecificMast1, Me.BarButtonItem20, Me.BarButtonItem21, Me.BarButtonItem22, Me.mnuPANReconimport})
        Me.BarMgr1.MainMenu = Me.mainmenubar
        Me.BarMgr1.MaxItemId = 769
        '
        'mainmenubar
        '
        Me.mainmenubar.BarName = "Main menu"
        Me.mainmenubar.DockCol = 0
        Me.mainmenubar.DockRow = 0
        Me.mainmenubar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.mainmenubar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.comFile), New DevExpress.XtraBars.LinkPersistInfo(Me.Master), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldmasters), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucdslmasters), New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlmasters), New DevExpress.XtraBars.LinkPersistInfo(Me.menuReports), New DevExpress.XtraBars.LinkPersistInfo(Me.mnUtility), New DevExpress.XtraBars.LinkPersistInfo(Me.mnulookandfeel2), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuhelp), New DevExpress.XtraBars.LinkPersistInfo(Me.baritemutilastlogin)})
        Me.mainmenubar.OptionsBar.MultiLine = True
        Me.mainmenubar.OptionsBar.UseWholeRow = True
        Me.mainmenubar.Text = "Main menu"
        '
        'comFile
        '
        Me.comFile.Caption = "&File"
        Me.comFile.Id = 740
        Me.comFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FileExport), New DevExpress.XtraBars.LinkPersistInfo(Me.FileImport), New DevExpress.XtraBars.LinkPersistInfo(Me.menuexitt, True)})
        Me.comFile.Name = "comFile"
        '
        'FileExport
        '
        Me.FileExport.Caption = "&Export"
        Me.FileExport.Id = 741
        Me.FileExport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuExpCDSLFront), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexpCDSLBack), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexpNSDLFront), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexpNSDLClientPoaMapping), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexpnsdlmodclpoa), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutiexport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexptokra, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucentralKYCexport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnulduccregistration), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPOAExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuidbiexport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRgClResponse), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRgDPThirdPartyExp), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFATCAdetailsExp), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUtiProductPermission), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRgDPModification), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTestEmailRecordsList), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuExpUtiNorkom), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUTIExportUIDDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUTIcdslmodification), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUTInsdlmodification), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuOmenesysPOAExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEstamping), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNachReport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuextrabrokexport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuExportSHCILfiles, True)})
        Me.FileExport.Name = "FileExport"
        '
        'mnuExpCDSLFront
        '
        Me.mnuExpCDSLFront.Caption = "BO Details for CDSL Front-Office"
        Me.mnuExpCDSLFront.Id = 742
        Me.mnuExpCDSLFront.Name = "mnuExpCDSLFront"
        '
        'mnuexpCDSLBack
        '
        Me.mnuexpCDSLBack.Caption = "BO Details for CDSL Back-Office"
        Me.mnuexpCDSLBack.Id = 743
        Me.mnuexpCDSLBack.Name = "mnuexpCDSLBack"
        '
        'mnuexpNSDLFront
        '
        Me.mnuexpNSDLFront.Caption = "BO Details for NSDL Front-Office"
        Me.mnuexpNSDLFront.Id = 744
        Me.mnuexpNSDLFront.Name = "mnuexpNSDLFront"
        '
        'mnuexpNSDLClientPoaMapping
        '
        Me.mnuexpNSDLClientPoaMapping.Caption = "NSDL Client Poa Mapping Front-Office"
        Me.mnuexpNSDLClientPoaMapping.Id = 745
        Me.mnuexpNSDLClientPoaMapping.Name = "mnuexpNSDLClientPoaMapping"
        '
        'mnuexpnsdlmodclpoa
        '
        Me.mnuexpnsdlmodclpoa.Caption = "NSDL POA Modification"
        Me.mnuexpnsdlmodclpoa.Id = 746
        Me.mnuexpnsdlmodclpoa.Name = "mnuexpnsdlmodclpoa"
        '
        'mnuutiexport
        '
        Me.mnuutiexport.Caption = "Asian CERC Export File"
        Me.mnuutiexport.Id = 747
        Me.mnuutiexport.Name = "mnuutiexport"
        '
        'mnuexptokra
        '
        Me.mnuexptokra.Caption = "Export to &KRA"
        Me.mnuexptokra.Id = 748
        Me.mnuexptokra.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnukraexportincdslformat), New DevExpress.XtraBars.LinkPersistInfo(Me.mnukraexportinnsdlformat), New DevExpress.XtraBars.LinkPersistInfo(Me.mnukraexportindotexformat)})
        Me.mnuexptokra.Name = "mnuexptokra"
        '
        'mnukraexportincdslformat
        '
        Me.mnukraexportincdslformat.Caption = "KRA Export in CDSL Format"
        Me.mnukraexportincdslformat.Id = 749
        Me.mnukraexportincdslformat.Name = "mnukraexportincdslformat"
        '
        'mnukraexportinnsdlformat
        '
        Me.mnukraexportinnsdlformat.Caption = "KRA Export in NSDL Format"
        Me.mnukraexportinnsdlformat.Id = 750
        Me.mnukraexportinnsdlformat.Name = "mnukraexportinnsdlformat"
        '
        'mnukraexportindotexformat
        '
        Me.mnukraexportindotexformat.Caption = "KRA Export in DOTEX Format"
        Me.mnukraexportindotexformat.Id = 751
        Me.mnukraexportindotexformat.Name = "mnukraexportindotexformat"
        '
        'mnucentralKYCexport
        '
        Me.mnucentralKYCexport.Caption = "Central KYC Export"
        Me.mnucentralKYCexport.Id = 752
        Me.mnucentralKYCexport.Name = "mnucentralKYCexport"
        '
        'mnulduccregistration
        '
        Me.mnulduccregistration.Caption = "LD UCC Registration"
        Me.mnulduccregistration.Id = 753
        Me.mnulduccregistration.Name = "mnulduccregistration"
        '
        'mnuPOAExport
        '
        Me.mnuPOAExport.Caption = "Export POA"
        Me.mnuPOAExport.Id = 754
        Me.mnuPOAExport.Name = "mnuPOAExport"
        '
        'mnuidbiexport
        '
        Me.mnuidbiexport.Caption = "NORBENO Export"
        Me.mnuidbiexport.Id = 755
        Me.mnuidbiexport.Name = "mnuidbiexport"
        '
        'mnuRgClResponse
        '
        Me.mnuRgClResponse.Caption = "Client Import Response"
        Me.mnuRgClResponse.Id = 756
        Me.mnuRgClResponse.Name = "mnuRgClResponse"
        '
        'mnuRgDPThirdPartyExp
        '
        Me.mnuRgDPThirdPartyExp.Caption = "DP Third Party Export"
        Me.mnuRgDPThirdPartyExp.Id = 757
        Me.mnuRgDPThirdPartyExp.Name = "mnuRgDPThirdPartyExp"
        '
        'mnuFATCAdetailsExp
        '
        Me.mnuFATCAdetailsExp.Caption = "FATCA Details Export"
        Me.mnuFATCAdetailsExp.Id = 758
        Me.mnuFATCAdetailsExp.Name = "mnuFATCAdetailsExp"
        '
        'mnuUtiProductPermission
        '
        Me.mnuUtiProductPermission.Caption = "UTI Product Permission"
        Me.mnuUtiProductPermission.Id = 759
        Me.mnuUtiProductPermission.Name = "mnuUtiProductPermission"
        '
        'mnuRgDPModification
        '
        Me.mnuRgDPModification.Caption = "DP Modified Export"
        Me.mnuRgDPModification.Id = 760
        Me.mnuRgDPModification.Name = "mnuRgDPModification"
        '
        'mnuTestEmailRecordsList
        '
        Me.mnuTestEmailRecordsList.Caption = "Test Email Records"
        Me.mnuTestEmailRecordsList.Id = 761
        Me.mnuTestEmailRecordsList.Name = "mnuTestEmailRecordsList"
        '
        'mnuExpUtiNorkom
        '
        Me.mnuExpUtiNorkom.Caption = "Export UTI Files"
        Me.mnuExpUtiNorkom.Id = 762
        Me.mnuExpUtiNorkom.Name = "mnuExpUtiNorkom"
        '
        'mnuExportSHCILfiles
        '
        Me.mnuExportSHCILfiles.Caption = "&SSL Files"
        Me.mnuExportSHCILfiles.Id = 763
        Me.mnuExportSHCILfiles.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuJVfileExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRecieptExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNACHExportDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBSEUCCExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSEUCCExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuStampDutyExport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSSLSMSFileExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSIPclient), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSSLClientDetailsExport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptSSLMIS), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDishonorExport)})
        Me.mnuExportSHCILfiles.Name = "mnuExportSHCILfiles"
        '
        'mnuJVfileExport
        '
        Me.mnuJVfileExport.Caption = "JV File Export"
        Me.mnuJVfileExport.Id = 764
        Me.mnuJVfileExport.Name = "mnuJVfileExport"
        '
        'mnuRecieptExport
        '
        Me.mnuRecieptExport.Caption = "Receipt File Export"
        Me.mnuRecieptExport.Id = 765
        Me.mnuRecieptExport.Name = "mnuRecieptExport"
        '
        'mnuNACHExportDetails
        '
        Me.mnuNACHExportDetails.Caption = "NACH Export Details"
        Me.mnuNACHExportDetails.Id = 766
        Me.mnuNACHExportDetails.Name = "mnuNACHExportDetails"
        '
        'mnuBSEUCCExport
        '
        Me.mnuBSEUCCExport.Caption = "BSE UCC Export"
        Me.mnuBSEUCCExport.Id = 767
        Me.mnuBSEUCCExport.Name = "mnuBSEUCCExport"
        '
        'mnuNSEUCCExport
        '
        Me.mnuNSEUCCExport.Caption = "NSE UCC Export"
        Me.mnuNSEUCCExport.Id = 768
        Me.mnuNSEUCCExport.Name = "mnuNSEUCCExport"
        '
        'mnucdslmasters
        '
        Me.mnucdslmasters.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLDebarredEntityMast)})
        '
        'clientsetting
        '
        Me.clientsetting.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuclcrossverify)})
    End Sub

    ''' <summary>
    ''' Attaches (True, on Load) or detaches (False, on closing) the audit of menu clicks: every button
    ''' item clicked in this form's bar manager is recorded as an opened option.
    ''' </summary>
    Private Sub AddRemoveBarMgrHandler(ByVal pAdd As Boolean)
        If pAdd Then
            AddHandler BarMgr1.ItemClick, AddressOf ActionAudit.Instance.BarMgrMenuFrm_ItemClick
        Else
            RemoveHandler BarMgr1.ItemClick, AddressOf ActionAudit.Instance.BarMgrMenuFrm_ItemClick
        End If
    End Sub

End Class
