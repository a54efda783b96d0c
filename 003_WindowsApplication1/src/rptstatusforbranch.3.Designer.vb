Partial Class rptstatusforbranch
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
