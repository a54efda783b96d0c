' Declares the public class with no members or behavior in this declaration.
Imports DevExpress.XtraReports.UI

Public Class RptQueryClient

End Class
