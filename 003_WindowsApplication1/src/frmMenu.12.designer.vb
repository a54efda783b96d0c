Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuInstrumentMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLPromotersMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLPromotersMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLRejectionMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLImpPin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuKRADetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpLDclosure As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnumainclosingletter As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuaccloseletter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDPcloseletter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSegmentCloseletter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTradingMemberDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnunsdlcloseletter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldNbfcPoaslipmast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldothermaster As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuLDRiskProfileMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldPrefixNumbermast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAMLMasterProfile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDISINMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDcustodianmast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdCategoryMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdPoaCategoryMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdEmployerMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNeatTerminalRegistration As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdInvestorGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDPledgeeMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldBulkBrokUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdFiiIcXlsFieldMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdChequeBookMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSlipBookDetails As DevExpress.XtraBars.BarButtonItem
End Class
