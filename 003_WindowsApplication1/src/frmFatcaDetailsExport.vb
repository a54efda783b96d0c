' Declares the per-instance state of a partial class: helper, connection and import/export objects
' created with each instance, string, table, thread and data-set fields with empty or default
' starting values, and a constructor that calls InitializeComponent.
Imports Oracle.ManagedDataAccess.Client
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Threading
Imports DevExpress.XtraEditors.Repository


''' <summary>
''' Class for data export & details exists in frmFatcaDetails form
''' </summary>
Partial Public Class frmFatcaDetailsExport
    Private LDToolBar As LDToolBar
    Dim dtTempList As DataTable
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Fields with New initializers, here and below, are created during construction, before the
    ''' constructor body runs InitializeComponent.
    ''' </summary>
    Dim com As New LDcommonFunctions
    Dim con As New LDconnection
    Dim chkselect As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim thrdExport As Thread
    Dim FirmName As String = ""
    Dim strDBname As String = ""
    ''' <summary>
    ''' These two strings have no initializer, so they start as Nothing, unlike the neighbouring
    ''' strings set to "".
    ''' </summary>
    Dim strFATCAUSActivation As String
    Dim strFATCANonUSActivation As String
    Dim strFirmdirpath As String = ""
    Dim strFirmSharePath As String = ""
    Dim dsData As DataSet
    Dim strSQlFileName As String = ""
    Dim dsSample As New DataSet
    Dim strCLFPath As String = ""
    ''' <summary>
    ''' Each new instance starts with this counter and the row index at zero, and blnScrapping at
    ''' False.
    ''' </summary>
    Dim counter As Int32 = 0
    Dim intRowIndex As Int32 = 0
    Dim blnScrapping As Boolean = False
    Dim clsExportImport As New TORVEDOR.clsImportExport
    Dim clsMaster As New TORVEDOR.clsLdmasterdetails
    Dim clsmstlookup As New TORVEDOR.clsMasterLookup

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
