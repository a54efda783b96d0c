Partial Class ReportUtirptX
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
