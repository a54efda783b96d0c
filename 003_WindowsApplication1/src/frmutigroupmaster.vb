' Declares the state of a DevExpress form: a toolbar instance, several empty DataTables, string
' and flag fields, and private events typed by toolbar and text-change handler delegates. It also
' builds the form's controls on construction and releases its component container on disposal.
Imports WindowsApplication1.ccmservice
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Net.Mail
Imports System.Data.Common
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmutigroupmaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim LDToolBar As New LDToolBar

    ''' <summary>
    ''' All of these tables are created empty with the form, so they are never Nothing unless
    ''' reassigned.
    ''' </summary>
    Private dataTable As New DataTable
    Private filteredDT As New DataTable
    Private filteredDT1 As New DataTable
    Private filteredDT2 As New DataTable
    Private filteredDT3 As New DataTable
    Dim dtProfile As New DataTable
    Dim cls As New LDcommonFunctions
    Dim replevel As String = ""
    Dim repgroup As String
    Dim repid As Integer
    ''' <summary>
    ''' Set by a call made while the instance is created, before the constructor body runs.
    ''' </summary>
    Dim level As String = A.Tw.core.reverse(6454887)
    Private Event ctxtGroupName_TextChanged As ctxtGroupName_TextChangedEventHandler
    Private Event LDToolBar_Add As LDToolBar_AddEventHandler
    Private Event LDToolBar_Delete As LDToolBar_DeleteEventHandler
    Private Event LDToolBar_MoveFirst As LDToolBar_MoveFirstEventHandler
    Private Event LDToolBar_MoveLast As LDToolBar_MoveLastEventHandler
    Private Event LDToolBar_MoveNext As LDToolBar_MoveNextEventHandler
    Private Event LDToolBar_MovePrevious As LDToolBar_MovePreviousEventHandler
    Private Event LDToolBar_Save As LDToolBar_SaveEventHandler
    Private Event LDToolBar_Search As LDToolBar_SearchEventHandler
    Dim repositoryitem As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim status As Boolean
    Dim clientname As String
    Dim recordname As String
    Dim oldname As String = ""
    ''' <summary>
    ''' Public with defaults False and empty, so a caller can set them before showing the form.
    ''' </summary>
    Public pccalledbyverify As Boolean = False
    Public pcgroupid As String = ""
    Dim employeedata As String = A.Tw.core.reverse(6474818)

    ''' <summary>
    ''' Field initializers have already run by this point, so the initialized fields hold their
    ''' values before InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, while the base class is always
        ' disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
