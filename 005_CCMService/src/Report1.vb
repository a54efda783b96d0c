' Declares Report1 with no members, using DevExpress XtraReports UI types.
Imports DevExpress.XtraReports.UI

Public Class Report1

End Class
