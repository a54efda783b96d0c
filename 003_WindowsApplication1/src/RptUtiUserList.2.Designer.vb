Partial Class RptUtiUserList
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTblCellApprovedUser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTblCellApprvedDate As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTblCellApproved As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptPagePinCity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptPageAdress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel39 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel40 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCellDepartment As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellGroupId As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellLocked As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellBranch As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellEmailID As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellBankID As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel41 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel42 As DevExpress.XtraReports.UI.XRLabel
End Class
