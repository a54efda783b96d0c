' Declares the controls and private state of an XtraForm: grid controls and views, XtraTab pages
' for NSDL and specific results, lookup, combo and spin editors, group and panel containers, an
' auto-refresh check box with a last-refresh label, and two WinForms timers. Alongside them sit
' DataTables named per data set, a public GridViewChanged event, grid styling state and a Boolean
' loaded flag per data set. Every field starts at its type default, Nothing or False, so each must
' be assigned before use.
Imports CCMService.Entity.lddataent
Imports DevExpress.XtraBars
Imports CCMService.Entity
Imports ChilkatDotNet4
Imports System.Security.Principal
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.frames
Imports DevExpress.XtraSpellChecker
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.Charts
Imports DevExpress.Data.PivotGrid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Extensions
Imports DevExpress.Portable.Input
Imports CCMService.Authentication
Imports CCMService.Common
Imports DevExpress.XtraPrinting
Imports System.Threading
Imports DevExpress.XtraRichEdit.Fields.StringConversionInfoHelper

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and assigning a new instance
    ''' to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabNSDLResult As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConNSDLDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwNSDLDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabSpecificResult As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConSpecificDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwSpecificDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmdImportFieldList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbDateCriteria As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LblLAstrefreshOn As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpneMinutes As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ChkAutoRefresh As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Both timers are System.Windows.Forms timers, so Tick fires on the UI thread and its handlers
    ''' may touch the controls directly, but a slow handler freezes the form while it runs.
    ''' </summary>
    Friend WithEvents TimerAutorefresh As System.Windows.Forms.Timer
    Friend WithEvents TimerBackGroundRefresh As System.Windows.Forms.Timer

    Private userName As String
    Private toolBar As LDToolBar
    ''' <summary>
    ''' None of the DataTables is created here; each stays Nothing until assigned, so code reading
    ''' one before that must check for Nothing.
    ''' </summary>
    Private dtClientQuery As DataTable
    Private dtLDQuery As DataTable
    Private dtCDSLQuery As DataTable
    Private dtNSDLQuery As DataTable
    Private dtClient As DataTable
    Private dtCriteria As DataTable
    Private dtLD As DataTable
    Private dtCDSL As DataTable
    Private commonFunctions As LDcommonFunctions
    Private dtFirmName As DataTable
    Private dtSpecificGrid As DataTable
    ''' <summary>
    ''' Only this class can raise it, through RaiseEvent; listeners attach with AddHandler or with
    ''' Handles on a WithEvents reference to the form.
    ''' </summary>
    Public Event GridViewChanged As GridViewChangedEventHandler
    ''' <summary>
    ''' At class level Dim declares a Private field, so currentQuery starts as Nothing and
    ''' alternateRows as False.
    ''' </summary>
    Dim currentQuery As String
    Dim alternateRows As Boolean

    Private currentCheckEdit As CheckEdit
    Private gridAppearances As DevExpress.XtraGrid.Design.XAppearances
    ''' <summary>
    ''' Two-dimensional array with no bounds, which stays Nothing until ReDim or assignment, so
    ''' indexing it first throws NullReferenceException.
    ''' </summary>
    Private styleFormats(,) As String

    ''' <summary>
    ''' The loaded flags start False and change only when code assigns them.
    ''' </summary>
    Private isClientLoaded As Boolean
    Private isLDLoaded As Boolean
    Private isCDSLLoaded As Boolean
    Private isNSDLLoaded As Boolean
    Private isSpecificLoaded As Boolean
End Class
