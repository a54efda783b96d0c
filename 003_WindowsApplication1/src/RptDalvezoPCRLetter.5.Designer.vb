Partial Class RptDalvezoPCRLetter
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
