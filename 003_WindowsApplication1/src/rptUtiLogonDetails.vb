' Declares the class rptUtiLogonDetails, whose body here holds no members.
Imports DevExpress.XtraReports.UI

Public Class rptUtiLogonDetails

End Class
