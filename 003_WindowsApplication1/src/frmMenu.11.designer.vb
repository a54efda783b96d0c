Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuNSDLSMSMessageDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLSMSMessageDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLRemissier As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLRegionMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLGeneralAccount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLGeneralAccount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLCourierMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLCourierMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientFeesMidification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCTCLTermMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLDebarredEntityMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLDepositoryMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLDebarredMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLDebarredEntityMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLSmsProvider As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLDHolidayMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLGroupMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLVoucherSeries As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLAutomateEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLVoucherSeries As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLGroupMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLAutomateEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucdslpledgeemaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLHolidayMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLHolidayMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnunsdlpledgeemaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MnuCDSLRejectioMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDerivativesMVMMargin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDirectClient As DevExpress.XtraBars.BarButtonItem
End Class
