' Declares the per-instance state of a DevExpress form: empty DataTables, mode and selection
' strings, a check-box repository item and helper objects that the rest of the partial class
' shares. The constructor builds the designer controls, and Dispose releases the designer
' component container before the base form cleans up.
Option Explicit On
Imports DevExpress.Spreadsheet
Imports System.Security.Cryptography
Imports CCMService.Entity.Clients
Imports DevExpress.XtraEditors
Imports CCMService.Entity.LMS
Imports CCMService.Entity.Payroll
Imports DevExpress.XtraBars
Imports CCMService.Entity.Inventory.Office
Imports DevExpress.XtraEditors.Controls

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Field initializers run before the constructor body, so these objects already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Private objToolBar As LDToolBar = New LDToolBar()
    Private dtUserList As System.Data.DataTable = New System.Data.DataTable()
    Private dtGroupList As System.Data.DataTable = New System.Data.DataTable()
    Private dtMenuList As System.Data.DataTable = New System.Data.DataTable()
    Private dtRoleList As System.Data.DataTable = New System.Data.DataTable()
    Private dtUserMenu As System.Data.DataTable = New System.Data.DataTable()
    Private dtUserRole As System.Data.DataTable = New System.Data.DataTable()
    Private objCommon As LDcommonFunctions = New LDcommonFunctions()
    Private strMode As String = ""
    ''' <summary>
    ''' This has no initializer, so it stays Nothing until assigned, unlike the strings initialized
    ''' to "".
    ''' </summary>
    Private strUserID As String
    Private strValue As String = ""
    Private repChkEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private blnIsNew As Boolean
    Private strSelectedGroup As String = ""
    ''' <summary>
    ''' These two are public so a caller can set them after construction.
    ''' </summary>
    Public pccalledbyverify As Boolean = False
    Public pcuserid As String = ""
    Private objUtility As TORVEDOR.clsUtility = New TORVEDOR.clsUtility()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no components, so the check avoids a
        ' NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub
End Class
