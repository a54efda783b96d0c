' Declares the fields of a DevExpress XtraReport subclass: the table, row, cell, label and
' rich-text controls it lays out, a group footer band, several XtraGrid grid views and columns,
' and a handful of state fields. The DesignerGenerated attribute marks the class as maintained by
' the Report Designer. The declarations hold references only. Every field starts as Nothing, or 0
' for the Integer, until code in the class assigns it.
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Web
Imports DevExpress.XtraPdfViewer
Imports System.Drawing
Imports System.ServiceModel
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptStockModifyLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields can be reached from anywhere in the assembly and let methods
    ''' subscribe to their events with Handles clauses. Assigning a new object to such a field moves
    ''' those handlers to the new object.
    ''' </summary>
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellEmail As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable15 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow51 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell51 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable14 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow50 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell50 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable13 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow49 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell49 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable12 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow48 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell48 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable7 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow43 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable11 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow47 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable10 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow44 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label44 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable9 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow46 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label22 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' XRLabel fields show plain text. The XRRichText fields declared alongside them render
    ''' formatted rich text instead.
    ''' </summary>
    Friend WithEvents lblTerminalCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlblcomclno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rchtxtmatter As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrlblrequestno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlblstatus As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblpcrno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblrejecttype As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblrejectreason As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblrejecttypecap As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblreasoncap As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' A GroupFooterBand is a report band, not a control, and prints after each group of detail
    ''' rows.
    ''' </summary>
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents rchtxtFooter As DevExpress.XtraReports.UI.XRRichText
    ''' <summary>
    ''' These grid views and the grid columns below are XtraGrid types rather than XtraReports
    ''' controls, so they do not print on their own.
    ''' </summary>
    Friend WithEvents grvwstatus2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvwstatus5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colBankName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBankAcno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colbankactype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMICRCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIFSCCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDefaultFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentMode As DevExpress.XtraGrid.Columns.GridColumn

#Region "Create Letter"

    ''' <summary>
    ''' An ArrayList is untyped, so anything read back from it comes out as Object and has to be
    ''' cast before use.
    ''' </summary>
    Private lincompanyadd As ArrayList
    ''' <summary>
    ''' These String fields start as Nothing, not as empty strings, until they are assigned.
    ''' </summary>
    Private strCompanyName As String
    Private strComaddress1 As String
    Private strComaddress2 As String
    Private strComaddress3 As String
    Private strTerminalno As String

    ''' <summary>
    ''' Being Public, this DataSet can be read or replaced by code outside the class. Anything that
    ''' reads its tables needs it assigned first, or the access fails with a NullReferenceException.
    ''' </summary>
    Public moDataset As DataSet
    ''' <summary>
    ''' Both lists must be created with New before Add is called on them. Calling Add while a list
    ''' is still Nothing throws.
    ''' </summary>
    Private larrCorporateClient As ArrayList
    Private larrIndividualClient As ArrayList
    ''' <summary>
    ''' This Public Integer starts at 0 until a caller sets it.
    ''' </summary>
    Public mnMenuIndex As Integer
#End Region
End Class
