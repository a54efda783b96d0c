Partial Class rptModifyAddress
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
