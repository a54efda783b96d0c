Partial Class ReportUtirptII
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
