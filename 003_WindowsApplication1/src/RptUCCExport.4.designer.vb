Partial Public Class RptUCCExport
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
