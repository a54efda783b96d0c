' The opening balance print-out that FrmLDOpeningBalPrint fills and previews; no file held it. Its company and
' year labels head the report, each branch and exchange heads its group, the detail prints one account a line
' (code, name, debit, credit) and the footer the totals' cells, with the members the print screen sets.
Public Class ReportOpeningBalance
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend cTxtReportComapnyName As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptAdress123 As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptPinCity As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptState As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptFinancialYear As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtPageComapnyName As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptHFinancialYear As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptBranch As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptHBranch As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptExchange As New DevExpress.XtraReports.UI.XRLabel
    Friend cTxtRptHExchange As New DevExpress.XtraReports.UI.XRLabel
    Friend XrTblCellCode As New DevExpress.XtraReports.UI.XRTableCell
    Friend XrTblCellACName As New DevExpress.XtraReports.UI.XRTableCell
    Friend XrTblCellOpDebit As New DevExpress.XtraReports.UI.XRTableCell
    Friend XrTblCellOpCredit As New DevExpress.XtraReports.UI.XRTableCell
    Friend XrTblDebitTotal As New DevExpress.XtraReports.UI.XRTableCell
    Friend XrTblCreditTotal As New DevExpress.XtraReports.UI.XRTableCell
    Friend GrpHeaderBranch As New DevExpress.XtraReports.UI.GroupHeaderBand
    Friend GrpHeaderExchange As New DevExpress.XtraReports.UI.GroupHeaderBand

    Public Sub New()
        Dim header As New DevExpress.XtraReports.UI.ReportHeaderBand
        Dim pageHeader As New DevExpress.XtraReports.UI.PageHeaderBand
        Dim detail As New DevExpress.XtraReports.UI.DetailBand
        Dim footer As New DevExpress.XtraReports.UI.ReportFooterBand
        Lines(header, {cTxtReportComapnyName}, {cTxtRptAdress123}, {cTxtRptPinCity}, {cTxtRptState}, {cTxtRptFinancialYear})
        Lines(pageHeader, {cTxtPageComapnyName, cTxtRptHFinancialYear})
        Lines(GrpHeaderBranch, {cTxtRptBranch, cTxtRptHBranch})
        Lines(GrpHeaderExchange, {cTxtRptExchange, cTxtRptHExchange})
        Lines(detail, {XrTblCellCode, XrTblCellACName, XrTblCellOpDebit, XrTblCellOpCredit})
        Lines(footer, {XrTblDebitTotal, XrTblCreditTotal})
        Bands.AddRange({header, pageHeader, GrpHeaderBranch, GrpHeaderExchange, detail, footer})
    End Sub

    ''' <summary>Places each group of controls on its own line of the band, side by side.</summary>
    Private Shared Sub Lines(band As DevExpress.XtraReports.UI.Band, ParamArray rows As DevExpress.XtraReports.UI.XRControl()())
        For y = 0 To rows.Length - 1
            For x = 0 To rows(y).Length - 1
                rows(y)(x).LocationF = New System.Drawing.PointF(x * 150, y * 25)
                band.Controls.Add(rows(y)(x))
            Next
        Next
    End Sub
End Class
