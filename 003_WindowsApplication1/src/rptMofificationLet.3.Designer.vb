Partial Public Class rptMofificationLet
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
