' Declares the state of a DevExpress XtraForm that also implements IMenuDetails: a toolbar, empty
' master and detail DataTables, grid repository editors, and helper objects. It also holds a set
' of string and integer fields that start out empty or zero. The constructor and disposal logic
' complete the class.
#Region "Imports"
Imports System.Net.Mail
Imports System.Drawing.Image
Imports System.ComponentModel
Imports TORVEDOR
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Drawing

#End Region

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

    Private tlbMaster As New LDToolBar
    ''' <summary>
    ''' Both tables are created empty along with the form, and nothing in this code fills them.
    ''' </summary>
    Private tableMaster As New System.Data.DataTable
    Private tableDetail As New System.Data.DataTable
    Private lookupTable As New LDcommonFunctions
    ''' <summary>
    ''' Starts as False and is not changed anywhere in this code.
    ''' </summary>
    Private mipurposeAdded As Boolean = False
    Private purposeLookup As New RepositoryItemLookUpEdit
    Private contactlookup As New RepositoryItemGridLookUpEdit
    Private mirepositoryimagecbo As New RepositoryItemImageComboBox
    Private repositoryCheck As New RepositoryItemCheckEdit
    Private txnPurposeToAdd As String = ""
    Private txnFullPath As String = ""
    Private txnDivisionMaxID As String = ""
    Private txnDepartmentID As String = ""
    Private txnLastLevel As Integer = 0
    Private consParameter1 As String = ""
    Private consParameter2 As String = ""
    Private masterDetails As New clsLdmasterdetails
    Private masterLookup As New clsMasterLookup

    Public Sub New()
        ' This runs before InitializeComponent, so the form's designer controls do not exist yet
        ' at this point.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose call and only if the
        ' designer created it, and the base Dispose runs afterwards in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
