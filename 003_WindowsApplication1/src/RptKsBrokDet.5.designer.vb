Partial Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents XrLabel343 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCash As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel339 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDeriCommodity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerComSTT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerComTranCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCashTranCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtComStampCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtComGSTCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDeriCurrency As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerCurSTT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCurTranCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCurSEBIturnover As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCurStampCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCurGSTCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblderiEquity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerSTT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerTranCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerSEBIturnover As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerStampCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtDerGSTCharges As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCashSEBIturnover As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblnote2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtComFCarrybrokperc As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtComOptJobBrokperlotEx As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Xrlblnote As DevExpress.XtraReports.UI.XRLabel
End Class
