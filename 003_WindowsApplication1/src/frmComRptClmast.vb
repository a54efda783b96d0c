' A DevExpress form that holds report-selection controls: a header panel with from and to date
' editors and a sort-order lookup, and a tab control with four pages, each holding a grid control
' and its grid view. Three of the grids each have a caption column and a select column, and a bar
' manager with docked bars sits around them. The constructor builds every control through
' InitializeComponent, so none of the WithEvents fields can be used before it returns. Private
' fields keep per-form state in three "Exists" tables, a second table, a toolbar, user and
' computer strings, a selected user id, a sort string and a selected flag. Dispose releases the
' designer container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ddpFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblToDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFromDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents tabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabLd As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabCDSL As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabNSDL As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Each GridControl is paired with the GridView declared just after it, which controls how that
    ''' grid's rows and columns look.
    ''' </summary>
    Friend WithEvents grconLdback As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwLdBack As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConCDSL As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCDSL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConNSDL As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwNSDL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblSort As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageList As DevExpress.Utils.ImageCollection
    Friend WithEvents leSortOrder As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Each of three grids gets two columns: one holding a caption and one named as a select
    ''' column.
    ''' </summary>
    Friend WithEvents CCDSLCONTROLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NCDSLSELECT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CLDCONTROLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NLDSELECT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNSDLCONTROLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NNSDLSELECT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepLDCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepCDSLCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepNSDLCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TabData As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrConAllDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwAllDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemComboBox4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents CLDCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCDSLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNSDLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl

    ''' <summary>
    ''' All three start as empty tables rather than Nothing, so reading Rows.Count gives zero before
    ''' any data is loaded.
    ''' </summary>
    Private _dtLdbackExists As DataTable = New DataTable
    Private _dtCdslExists As DataTable = New DataTable
    Private _dtNsdlExists As DataTable = New DataTable

    Private _ToolBar As LDToolBar
    ''' <summary>
    ''' Both start as empty strings, so string operations on them work before they are assigned.
    ''' </summary>
    Private _User As String = ""
    Private _Computer As String = ""

    ''' <summary>
    ''' Zero until a user is selected.
    ''' </summary>
    Private _SelUserId As Integer = 0

    Private _SortDep As String = ""

    ''' <summary>
    ''' Starts as False when the form is built.
    ''' </summary>
    Private _Selected As Boolean = False


    ''' <summary>
    ''' Starts empty, like the "Exists" tables above.
    ''' </summary>
    Private _dtLdback As DataTable = New DataTable

    ''' <summary>
    ''' Every control is created only inside InitializeComponent, and the WithEvents fields stay
    ''' Nothing until it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, as on a finalizer call, managed components are left alone, and
        ' components can be Nothing if no component was added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whichever branch was taken above.
        MyBase.Dispose(disposing)
    End Sub

End Class
