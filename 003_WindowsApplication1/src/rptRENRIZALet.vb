Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Partial Public Class rptRENRIZALet
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Component Designer generated code "

#End Region

End Class
