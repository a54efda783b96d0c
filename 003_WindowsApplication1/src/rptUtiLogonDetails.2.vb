' Declares rptUtiLogonDetails with an empty body and imports the DevExpress XtraReports UI
' namespace.
Imports DevExpress.XtraReports.UI

Public Class rptUtiLogonDetails

End Class
