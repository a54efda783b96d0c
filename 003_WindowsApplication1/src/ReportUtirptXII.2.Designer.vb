Partial Class ReportUtirptXII
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
