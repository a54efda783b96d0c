' Declares Report2 with no members, using DevExpress XtraReports UI types.
Imports DevExpress.XtraReports.UI
Public Class Report2

End Class
