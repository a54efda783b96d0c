Partial Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents tblDpLog As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents trdp30 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tcdp30 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trdp31 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tcdp31 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trdpuser As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tcdpuser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trdppass As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tcdppass As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tblTrade As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents trtrade27 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tctrade27 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tctrade28 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell29 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trtradeuser As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tctradeuser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trtrade33 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tctrade33 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tblBackoff As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents trbackoff24 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tcbackoff24 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trbackoff25 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tcbackoff25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents trbouser As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellEmail As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable5 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow22 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellDOB As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rchtxtmatter As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents logoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrTable7 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow43 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable6 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow24 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label2 As DevExpress.XtraReports.UI.XRTableCell
End Class
