Partial Class RptKsSpecialBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents ctxtOptJobMinBrokperOrdund5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtOptBadMinBrokperOrdund5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtOptBadBrokperlotund5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtOptJobBrokperlotund5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtOptBadBrokperlotDealAstund5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtOptJobBrokperlotDealAstund5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtOptJobBrokperlotExunder5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblscriptfnoOptUnder5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents grpcashdetails As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents grpfnodetails As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents grpfnounderdetails As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents LayoutConverter1 As DevExpress.XtraLayout.Converter.LayoutConverter
    Friend WithEvents XtraTabbedMdiManager1 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents XtraTabbedMdiManager2 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents XtraTabbedMdiManager3 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents XtraTabbedMdiManager4 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents XrSubreport2 As DevExpress.XtraReports.UI.XRSubreport
    Public WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrSubreport3 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents grpfnonote As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel208 As DevExpress.XtraReports.UI.XRLabel
End Class
