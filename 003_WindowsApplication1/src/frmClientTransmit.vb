' Declares the DevExpress form's controls and its private state: a panel and split-container
' layout holding a grid control with its views and columns, a picture editor and an image
' collection, plus string, integer and DataTable fields kept between calls. Being a Partial class,
' these members join the rest of the class at compile time.
Imports CCMService.Entity
Imports TORVEDOR.DTO
Imports TORVEDOR.DAO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and assigning a new object
    ''' to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Transmit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grConTransmit As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwTransmit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCHK1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Status As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents commonno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Actype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tdate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SUCCESS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents picCDSLBoSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl

    ''' <summary>
    ''' Fields declared with Dim at class level are Private.
    ''' </summary>
    Dim com As LDcommonFunctions
    Private patternalu As Boolean


    ''' <summary>
    ''' One Dim types all four names as DataTable; each starts as Nothing.
    ''' </summary>
    Dim prevCalander, prevNsdl, prevCdsl, prevClient As System.Data.DataTable
    Dim CL_PROCTYPE As String
    Dim TRANSACTIONDATE As String
    Dim ACCOUNTTYPE As String
    ''' <summary>
    ''' Starts at zero and, being Public, can be set from outside the form.
    ''' </summary>
    Public mncount As Integer
    Dim clientCode As String
    Dim row As Integer
    Dim value As String
End Class
