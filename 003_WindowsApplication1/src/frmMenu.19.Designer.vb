Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuCKYCDataReconcile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCKYCConsentsetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDishonorExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEstamping As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNachReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNachImp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDocumentDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptClientBankDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptBeneficiaryDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptStateChargesReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUpdateLicense As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuextrabrokexport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdClientImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptPanVerifyDetail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCommDetailsMod As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCommoditymaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem22 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPANReconimport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCombranchchange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WindowsUIButtonPanel1 As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel
    Friend WithEvents mnuInPersonVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuActionAuditReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuInwardRejectionLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuREkyc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCKYCModifiedfata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCKYCDataMod As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLFessExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClosingStage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAutoProcess As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuAutoprocessaccount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAutoProcessSetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuREKYCReport As DevExpress.XtraBars.BarButtonItem
End Class
