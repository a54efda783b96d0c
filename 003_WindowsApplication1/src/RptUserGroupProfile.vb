Partial Public Class RptUserGroupProfile
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
