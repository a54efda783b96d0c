Partial Class ReportComClient
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
