Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuldclbrokaudittrailrpt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulduccregistration As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldclbrokreport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPOAExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldsubgrpmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclcrossverify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexpnsdlmodclpoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDCourier As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDIntroducer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDAutomateEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDNarrationMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldrelation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdAnalystMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientUnverifyRetransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptutifatca As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldDepositoryMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldDebarredEntityMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldBenefiaryMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClientInfoforacchange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLSubFamily As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucdslothermaster As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnucdslzonal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucdslregion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLRemissier As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnukraexportindotexformat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldcompanymast As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnubravaNixsMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdTerminal As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuLdBackOfficeTerminal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdCTCLTerminal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudailyDataVerify As DevExpress.XtraBars.BarButtonItem
End Class
