Partial Public Class ReportComClient
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Component Designer generated code "

#End Region

End Class
