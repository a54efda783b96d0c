Partial Class RptUtiUserList
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
