<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptstatusforbranch
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Sub New()
        InitializeComponent()
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents ctxtCityPinCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtReportRunDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtReportRunDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtAddress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrShape2 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrShape3 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrRptlbl15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents logoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrRptlbl12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportPageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportRunTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtReportRunTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportPageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrRptlbl5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ControlStyleEven As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents ControlStyleHeader As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents ControlStyleFooter As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents logoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ntxtPageRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPagePageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPagePageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents ctxtTotal As DevExpress.XtraReports.UI.XRLabel
End Class
