' Partial designer half of a DevExpress form that holds the controls for picking a firm, listing
' clients in one grid and errors in another, plus a block of Oracle connection, command, adapter
' and transaction fields. The controls are all WithEvents fields, so Handles clauses elsewhere in
' the class bind to whatever object each field holds. The Oracle fields are created at field
' initialization, before the constructor body runs, so every form instance gets its own unopened
' set.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports WindowsApplication1.frmGDImport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent must stay the first call, because until it runs every WithEvents control
    ''' field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Container cleanup only happens on an explicit Dispose call; when disposing is False the
        ' call comes from finalization, where other managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImgList As DevExpress.Utils.ImageCollection
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents leFirmNumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The tab control holds two pages, one with the client grid and one with the error grid.
    ''' </summary>
    Friend WithEvents tabLDCLientDetails As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabPgClientList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grLDClientList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwClientList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repochkld As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' The select-all check box and the selected-count link label share this panel.
    ''' </summary>
    Friend WithEvents pnlSelectAll As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblSelectedCount As System.Windows.Forms.LinkLabel
    Friend WithEvents chkSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tabPgErrorList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grErrorList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwErrorList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCheckEdit323 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' This firm lookup sits beside chkMultiFirm alongside the single-firm lookup leFirmNumber.
    ''' </summary>
    Friend WithEvents leMultiFirmName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkMultiFirm As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents checkboxstyle As Global.DevExpress.XtraEditors.StyleController

#Region "Data declaration..."
    Private ToolBar As LDToolBar
    ''' <summary>
    ''' Starts False for each new form instance.
    ''' </summary>
    Dim boolueDontShow As Boolean = False
    ''' <summary>
    ''' Both helper objects are built with the form, so they live exactly as long as this instance.
    ''' </summary>
    Private objLDMasterdetails As New clsLdmasterdetails()
    Private objImportExport As New clsImportExport()
    ''' <summary>
    ''' Each of the nine connections starts closed with an empty connection string, so it must be
    ''' given one before Open succeeds; being Public, other forms can reach them.
    ''' </summary>
    Public gConnectionOpen As New OracleConnection()   '' "Connection of main DB..."
    Public gConnectionOpen1 As New OracleConnection()   '' "Connection Server Branch DB ..."
    Public gConnectionOpen2 As New OracleConnection()   '' "Connection of Firms Data..."
    Public gConnectionOpen3 As New OracleConnection()   '' "Connection of WF Data..."
    Public gConnectionOpen4 As New OracleConnection()   '' "Connection of DE Data..."
    Public gConnectionOpen5 As New OracleConnection()   '' "Connection of SMC DB..."
    Public gConnectionOpen6 As New OracleConnection()   '' "Connection of Multicurrency Data..."  
    Public gConnectionOpen7 As New OracleConnection()   ''"Connection of Client Data usually Smartsearch db..."
    Public gConnectionOpen8 As New OracleConnection()   ''"Connection of Licensing Data usually sssregistration db..."
    ''' <summary>
    ''' Credentials and server description start empty rather than Nothing, so string comparisons on
    ''' them cannot throw.
    ''' </summary>
    Private gUsername1 As String = ""
    Private gPassword1 As String = ""
    Private strLicServerDesc As String = String.Empty
    ''' <summary>
    ''' Created with no connection or command text; both must be set before the command is executed.
    ''' </summary>
    Private gCheckAuthenticated As New OracleCommand()
    ''' <summary>
    ''' Nine transaction fields, matching the nine connections in count; each stays Nothing until
    ''' assigned from a BeginTransaction call.
    ''' </summary>
    Dim gobjTransaction As OracleTransaction
    Dim gobjTransaction1 As OracleTransaction
    Dim gobjTransaction2 As OracleTransaction
    Dim gobjTransaction3 As OracleTransaction
    Dim gobjTransaction4 As OracleTransaction
    Dim gobjTransaction5 As OracleTransaction
    Dim gobjTransaction6 As OracleTransaction
    Dim gobjTransaction7 As OracleTransaction
    Dim gobjTransaction8 As OracleTransaction
    ''' <summary>
    ''' Unlike the command above, this adapter is only declared and stays Nothing until assigned.
    ''' </summary>
    Dim gCheckAuthenticated1 As OracleDataAdapter
#End Region

End Class
