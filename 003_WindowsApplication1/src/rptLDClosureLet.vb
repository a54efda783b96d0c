' Declares the controls of a DevExpress XtraReport: several tables built from rows and cells, a
' few standalone labels, a rich-text control, a page footer band, a container for a Windows Forms
' grid, and a shared control style. It also declares the data fields that hold a close index, two
' data tables and two strings. Every control is declared Friend WithEvents, so the class can bind
' their events with Handles clauses, and other code in the same assembly can read them.
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class rptLDClosureLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' An IContainer is the standard designer holder for components that are disposed of together
    ''' with the report.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Despite their names, label1, label15 to label23, and label44 are XRTableCell objects, not
    ''' labels. They only appear inside a table row, and they take their size from the row and the
    ''' table.
    ''' </summary>
    Friend WithEvents label15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow48 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow49 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow50 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow51 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow52 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow53 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label23 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' XrLabel11 is a real XRLabel, so unlike the cells above it is positioned on its own within a
    ''' band.
    ''' </summary>
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable8 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow54 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable9 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow55 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable10 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow56 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label22 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable11 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow57 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents label44 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' These rows and cells with "tbl" and "lbl" prefixes are all table rows and table cells,
    ''' whatever prefix they carry. XrTable16, XrTable18 and XrTable19 are ordinary XRTable objects.
    ''' </summary>
    Friend WithEvents tblrowbackoffcode As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tblcellbackoffcode As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable19 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents lblrowterminalid As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents lblcellterminalid As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable18 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents lblrowbackoffcode As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents lblcellbackoffcode As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable16 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tblrowterminalid As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tblcellterminalid As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' A WinControlContainer draws a Windows Forms control into the report output. A DevExpress
    ''' GridControl and its GridView are declared right after it.
    ''' </summary>
    Friend WithEvents WinControlContainer1 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents grConsegment As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwsegment As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xrlblfirmno As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' XRRichText shows formatted rich text rather than the plain text of an XRLabel.
    ''' </summary>
    Friend WithEvents rchtxtFooter As DevExpress.XtraReports.UI.XRRichText
    ''' <summary>
    ''' A PageFooterBand prints at the bottom of each page of the generated document.
    ''' </summary>
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents xrlblcomclno As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' An XRControlStyle is a named set of appearance settings that several controls can share.
    ''' </summary>
    Friend WithEvents styleheader As DevExpress.XtraReports.UI.XRControlStyle

    ''' <summary>
    ''' These two fields are Public, so code outside the class can read and write them.
    ''' moclosuredata is Private and only this class can reach it.
    ''' </summary>
    Public mncloseindex As Integer
    Public moDatatable As DataTable
    Private moclosuredata As DataTable
    ''' <summary>
    ''' In a Visual Basic class, Dim declares a Private field, so these strings are visible only
    ''' inside this class.
    ''' </summary>
    Dim mscloseDtstr As String
    Dim mssegClosedtstr As String

End Class
