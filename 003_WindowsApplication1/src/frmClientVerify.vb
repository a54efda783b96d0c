' Declares the controls and state fields of a DevExpress form: a from/to pair of date editors, a
' maker text box, a grid whose view carries client code and name columns, two check-box columns
' and a reason column, and picture editors grouped for signature images. Because the class is
' Partial and marked DesignerGenerated, these members are the designer-side half of the form, and
' the fields under the region are shared state for the form's other code.
Imports WindowsApplication1.frmBackOffice
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CommonFunctions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Container that the Windows Forms designer pattern uses to track non-visual components such
    ''' as image collections.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Together with ddpfromdt this forms a date range; nothing here enforces that the from date
    ''' precedes the to date.
    ''' </summary>
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblfromdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltodt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMaker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' The grid control hosts grVwVerifyClient as its view; the GridColumn fields belong to a view,
    ''' not directly to the control.
    ''' </summary>
    Friend WithEvents grConVerifyClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwVerifyClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NVERIFY As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are in-place editors that grid columns can share, so RepVerify, RepReject
    ''' and repotxtreason define editing behaviour rather than holding data.
    ''' </summary>
    Friend WithEvents RepVerify As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NREJECT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepReject As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents CREASON As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repotxtreason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A memo-ex editor opens a drop-down for multi-line text inside a single grid cell.
    ''' </summary>
    Friend WithEvents ReMemoExEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grpCDSLAccountSignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picBonsdlSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picldsignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picBocdslSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents grpCDSLPOASignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picCDSLPOASignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picNsdlPOASignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl

#Region " INVOKED FUNCTIONS AND VARIABLES DECLARATION "
    Dim lcommon As LDcommonFunctions
    Dim lclosing As Boolean
    ''' <summary>
    ''' These DataTable fields stay Nothing until assigned, so code reading them must check for that
    ''' first.
    ''' </summary>
    Dim ldtCDSLCLients As DataTable
    Dim ldtNSDLCLients As DataTable
    Dim ldtBackOffice As DataTable
    Dim ldtChannels As DataTable
    Dim lcActiveTab As String
    ''' <summary>
    ''' Public, unlike the Friend controls, so these two fields can also be set from outside the
    ''' assembly; mncount starts at 0 and gcVerifyoption at Nothing.
    ''' </summary>
    Public mncount As Integer
    Public gcVerifyoption As String
    Dim lnCounter As Integer
    Dim lcStatus As String

#End Region
End Class
