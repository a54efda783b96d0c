' Holds the form's state (toolbar helper, several DataTables, user strings, a check-edit
' repository item and private toolbar events) and builds and disposes its designer components;
' Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private moLDToolBar As New LDToolBar

    Private moDataTable As New DataTable
    Private moRolesLookUp As New DataTable
    Private moRolesGranted As New DataTable
    Private moChkDBARole As New DataTable
    Private moTempDBARole As New DataTable
    Private loDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private mCUserName As String = ""
    Private mcUact As String
    ''' <summary>
    ''' The set ends with a space, so a space counts as one of these characters.
    ''' </summary>
    Private sInvalidChars As String = "!#$%^&*()=+{}[]|\;:'/?>,< "

    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Repchkedit As New RepositoryItemCheckEdit
    Private IsExiting As Boolean
    Private mcuserid As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed components are left
        ' alone; components may be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
