' Declares the controls and shared state of a DevExpress XtraForm that appears to drive data
' imports: lookups, combo boxes, date editor, grids, tabs, a chart, toolbar and status labels. It
' also holds working state for the rest of the class, including path and SQL strings, counters,
' thread references, helper objects, nine Oracle connections, one shared command and nine
' transaction slots. The constructor sets WaitForm.Instance for this form before
' InitializeComponent runs, and Dispose releases the designer's component container before the
' base form cleans up.
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports System.Threading
Imports DevExpress.Utils.Zip
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports System.Data.Odbc
Imports System.IO.Compression
Imports System.Runtime.InteropServices.ComTypes
Imports Oracle.ManagedDataAccess.Client

Imports Renci.SshNet
Imports Renci.SshNet.Sftp


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of the class attach handlers to these controls with Handles
    ''' clauses, and assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents grpMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblTUSRec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTSRec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTRec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ledpcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LblCaption As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picedit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblDpId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLoading As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTUSRecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTSRecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTrecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUnsucess As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsucess As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ChartBar As DevExpress.XtraCharts.ChartControl
    Friend WithEvents BarManagerImpdata As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents lbldate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DtOldExpDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leexchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cbokraoption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbCallConfirmation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GrImpexp As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConImpExp As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwImpExp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Grmain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cboUIDOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmbNSDLCorporatesign As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents tabMaindetails As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabImportstatus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabfileStatus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconImportstatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvImportstatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkCheck As System.Windows.Forms.CheckBox
    Friend WithEvents lebatchno As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblclstatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbclstatus As DevExpress.XtraEditors.ComboBoxEdit

    ''' <summary>
    ''' These start as empty strings rather than Nothing, so concatenation or comparison before any
    ''' assignment gives "" instead of failing.
    ''' </summary>
    Dim Symbol As String = ""
    Dim heading As String = ""
    Dim cblsymbol As String = ""
    ''' <summary>
    ''' Without an initializer this flag starts as False, so the form begins with no import recorded
    ''' as running.
    ''' </summary>
    Dim blnImportRunning As Boolean

    Dim dsImportdata As DataSet
    Dim objLdToolBar As LDToolBar
    Dim tbldata As DataTable
    Dim objLdConnection As LDconnection

    Dim strsharesfilepath As String = ""
    Dim strchartfilepath As String = ""
    Dim strchartpath1 As String = ""
    Dim strchartpath2 As String = ""
    Dim strbrokerfilepath As String = ""

    Dim strpath As String
    Dim strpath1 As String
    Dim strFilePath As String
    Dim excelpath As String
    ''' <summary>
    ''' A Long field starts at 0 until the class assigns it.
    ''' </summary>
    Dim lngCurrentRecno As Long
    Dim activeno As String = ""
    Dim ssql As String
    Dim strclientcodeAuto As String

    ''' <summary>
    ''' None of these are created here, so the list and both thread references are Nothing until
    ''' code assigns them.
    ''' </summary>
    Dim arr As ArrayList
    Dim trd As Thread
    Dim thrd As Thread
    ''' <summary>
    ''' A Boolean field defaults to False, so the flag starts cleared.
    ''' </summary>
    Private stopThreadFlag As Boolean
    Dim dttemptable As DataTable
    Dim ccmToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Created with the form, so a check-box editor item exists from the start and can be given to
    ''' grid columns without a Nothing check.
    ''' </summary>
    Dim repChkSelect As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    ''' <summary>
    ''' String.Empty and "" are the same value, so these fields behave like the empty-string fields
    ''' above.
    ''' </summary>
    Dim _istrExclnsamcode As String = String.Empty
    Dim istrCdslsamcode As String = String.Empty
    Dim istrNsdlsamcode As String = String.Empty
    Dim istrsamcode89 As String = String.Empty
    Dim istrsamcode8184 As String = String.Empty
    Dim istrsamcode9697 As String = String.Empty
    Dim istrsamcodesddl As String = String.Empty

    Dim strlblVsSgh As String = ""
    Dim strlblPsgh As String = ""
    Dim strlblVsBenf As String = ""
    Dim strlblPsBenf As String = ""

    Dim strcode As String = String.Empty
    ''' <summary>
    ''' In VB.NET a single As clause gives its type to every name before it, so both variables are
    ''' String, not just the last one.
    ''' </summary>
    Dim LoginActiveCode, LoginDPCode As String
    Dim isAutoimp As Boolean

    ''' <summary>
    ''' Each form instance creates its own three helper objects when it is built, and they live for
    ''' as long as the form does.
    ''' </summary>
    Dim ldAdoClass As New TORVEDOR.clsImportExport
    Dim objMasterDetails As New TORVEDOR.clsLdmasterdetails
    Dim objClientSetting As New TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' Each connection is created unopened and with no connection string, so it must be configured
    ''' and opened before use; being Public, code outside the form can reach them.
    ''' </summary>
    Public gConnectionOpen As New OracleConnection
    Public gConnectionOpen1 As New OracleConnection
    Public gConnectionOpen2 As New OracleConnection
    Public gConnectionOpen3 As New OracleConnection
    Public gConnectionOpen4 As New OracleConnection
    Public gConnectionOpen5 As New OracleConnection
    Public gConnectionOpen6 As New OracleConnection
    Public gConnectionOpen7 As New OracleConnection
    Public gConnectionOpen8 As New OracleConnection
    Dim strfirmsname As String = ""
    Dim strflderid As String = ""
    Dim strkrano As String = String.Empty
    ''' <summary>
    ''' One command object is created up front and shared; its text, connection and transaction have
    ''' to be set before each use.
    ''' </summary>
    Dim cmd As OracleCommand = New OracleCommand
    ''' <summary>
    ''' These transactions stay Nothing until BeginTransaction on an open connection assigns them,
    ''' so any commit or rollback must first check that one was started.
    ''' </summary>
    Dim otrans2 As OracleTransaction
    Dim otrans As OracleTransaction
    Dim otrans3 As OracleTransaction
    Dim otrans4 As OracleTransaction
    Dim otrans5 As OracleTransaction
    Dim otrans6 As OracleTransaction
    Dim otrans7 As OracleTransaction
    Dim otrans8 As OracleTransaction
    Dim otrans9 As OracleTransaction
    Dim Objadapter As OracleDataAdapter
    ''' <summary>
    ''' This loop flag starts as True, unlike the other Boolean fields, which default to False.
    ''' </summary>
    Dim bolcflgloop As Boolean = True

    ''' <summary>
    ''' WaitForm.Instance is set for this form before InitializeComponent, so that setting is in
    ''' place while the designer controls are built.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may still be Nothing when the form holds no designer components, so the check
        ' avoids a NullReferenceException, and it is only disposed when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose is called in every case, whatever the value of disposing, so the
        ' XtraForm always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
