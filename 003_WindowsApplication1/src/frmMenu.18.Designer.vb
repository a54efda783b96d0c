Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuRptuserLoginDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBSEUCCExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSEUCCExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuStampDutyExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDPRecoveryModule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSetDummyFields As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSSLSMSFileExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSIPclient As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpStampDutyDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSIPclientDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSSLClientDetailsExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptUTIBankStatus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpUTIRelIDBankFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptSSLMIS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuOmenesysPOAExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokerageRedem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokerageRedemconf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokFileGen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokreductionMain As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuRptBrokReduction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRecieptExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReEkycDataUpdateReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuKRAstatusUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUCCmismatch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptckycmodify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimpNSDLCorporateSign As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDomainname As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAutoSMSsetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptsmsemaillog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuinstclmastnew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptAccountSummary As DevExpress.XtraBars.BarButtonItem
End Class
