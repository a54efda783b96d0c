' Declares the form's shared state: DevExpress in-place editors, SQL and result strings, a record
' position, toolbar and helper objects, data tables, and private form events. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data
Imports System.Data.SqlClient
Imports CCMSetup.clsVariables

Partial Public Class frmProductSchemeMaster

    Dim loRepolemfProductTextedit As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim loRepositoryItemCheckEditchargeselect As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Dim loDatatable As DataTable

    Dim lcSql As String = ""
    Dim lcResult As String = ""
    Dim ltmstring As String = ""
    Dim lcPlatform As String = ""
    Dim lcDpscheme As String = ""
    Dim lcCharges As String = ""
    Dim lcEmail As String = ""
    Dim lcSms As String = ""
    Dim lcStr As String = ""
    Dim mnrecpos As Integer = 0
    Private mCucat As String
    Private moLDToolBar As New LDToolBar
    Dim moDatatable As New DataTable
    Dim fillDatatable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' These events are Private, so they can only be raised and handled inside this class.
    ''' </summary>
    Private Event frmSave As frmSaveEventHandler
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmRefresh As frmRefreshEventHandler

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
