Partial Class rptRENRIZALet
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
