' Declares the designer-maintained layout of a DevExpress XtraReports report, together with the
' private working state that the report's code keeps between calls. Its printable controls are
' tables built from rows and cells, free-standing labels and a group header band. It also holds an
' XtraGrid control, with its grid view and columns, that a WinControlContainer places on the
' report. The scalar, string and DataTable fields come after the controls and start out at their
' language defaults.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field holds one report control, so that methods can attach to its events
    ''' with Handles clauses. Friend scope lets other code in the same assembly set a control's text
    ''' or visibility directly. In the XtraReports table model, cells live inside rows and rows live
    ''' inside tables.
    ''' </summary>
    Friend WithEvents label17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow39 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable20 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRowAdd1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrlblcompanyadd1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRowAdd2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrlblcompanyadd2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRowAdd3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrlblcompanyadd3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow57 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents lblriskprofile As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' A GroupHeaderBand prints above the detail rows of each group that the band defines, rather
    ''' than once per data row.
    ''' </summary>
    Friend WithEvents GroupHeaderpure As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTable22 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow60 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel77 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel78 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel73 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel74 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblUsername As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblBckofficepassword As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel72 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel46 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel47 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel48 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel49 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTradingAcCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPassword As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel45 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel69 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel70 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel71 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel63 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel64 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel65 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblboid As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lbldpid As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lbldepository As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel62 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel59 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel60 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel61 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel53 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel54 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAccountNumber As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblbranchaddress As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblbankname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel52 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' These GridColumn fields are XtraGrid columns, not report controls. They are only displayed
    ''' through a grid view.
    ''' </summary>
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XrTable16 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow16 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellResno As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow17 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellPAN As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow18 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellOffice As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow58 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellRiskProfile As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' WinControlContainer embeds a Windows Forms control in the report layout, so that the
    ''' control's rendered image prints with the page.
    ''' </summary>
    Friend WithEvents WinControlContainer3 As DevExpress.XtraReports.UI.WinControlContainer
    ''' <summary>
    ''' The GridControl shows its data through a main view. grVwStatusM is the GridView that lays
    ''' out its rows and columns.
    ''' </summary>
    Friend WithEvents grConStatusM As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwStatusM As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CDPCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' A class-level Dim field is Private and starts as False until code sets it.
    ''' </summary>
    Dim blnCtrlnoregistration As Boolean

    ''' <summary>
    ''' These Integer fields are private and start at 0 until assigned, so 0 is a possible value
    ''' wherever they are read.
    ''' </summary>
    Dim mnBankIdx As Integer
    Dim mnBankaccounttype As Integer
    Dim mnOBranchname As Integer
    Dim mnBankacountnumber As Integer
    Dim mnBankname As Integer
    Dim mnBouser As Integer
    Dim mnDpnumber As Integer
    Dim mnDepository As Integer
    Dim mnCusEmailAddress As Integer
    Dim mnCusMobileNumber As Integer
    Dim mnCusPANNumber As Integer
    Dim mnNpindicator As Integer
    Dim mnBouserpass As Integer
    Dim mnDepository2 As Integer
    Dim mnBscdI As Integer
    Dim mnColIdx As Integer
    Dim mnCusSegAct As Integer
    Dim mnTerminalType As Integer
    Dim mnSTraderID As Integer
    Dim mnCrow As Integer
    Dim mnSPageno As Integer

    ''' <summary>
    ''' These String fields start as Nothing rather than holding text, so code that concatenates or
    ''' measures them has to allow for Nothing.
    ''' </summary>
    Dim msCustClientName As String
    Dim msCustName As String
    Dim msCommAddress1 As String
    Dim msCommAddress2 As String
    Dim msCommAddress3 As String
    Dim msCustCity As String
    Dim msCustState As String
    Dim msCustCountry As String
    Dim msCustPhoneNo1 As String
    Dim msCustPhoneNo2 As String
    Dim msCustFaxNo As String
    Dim msSaTechNo As String
    Dim msCustMobileNo As String

    ''' <summary>
    ''' Both DataTable fields are Nothing until a table is assigned to them, so reading their Rows
    ''' or Columns before that raises a NullReferenceException.
    ''' </summary>
    Dim mdtCustDetails As DataTable
    Dim mdtDPDetails As DataTable

    Dim msSrcDetails As String
    Dim msFirmname As String
    Dim msBFirmname As String
    Dim msBFirmNo As String

    ''' <summary>
    ''' Unlike the fields around them, these four are Public, so any code holding a reference to the
    ''' report can read or overwrite them.
    ''' </summary>
    Public mnJobbrok As Integer
    Public mnDelbrok As Integer
    Public mnDeribrok As Integer
    Public mnsegment As Integer

    ''' <summary>
    ''' A private flag that defaults to False.
    ''' </summary>
    Dim mlcompliance As Boolean
    ''' <summary>
    ''' cColumnName refers to one GridColumn at a time and is Nothing until it is set.
    ''' </summary>
    Dim cColumnName As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' An ArrayList stores its items as Object, so each item read back must be cast to its real
    ''' type, such as XRTableCell. The list itself is Nothing until it is created with New.
    ''' </summary>
    Dim marrAllTableCells As ArrayList
End Class
