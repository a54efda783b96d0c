' Declares the fields, events, constructor and disposal for a DevExpress XtraForm, as one part of
' a partial class. The constructor sets a WaitForm value for this form before it builds the
' controls. Dispose releases the components container before handing off to the base form's
' cleanup.
Imports DevExpress.XtraEditors
Imports CCMService.BAL
Imports CCMService.Entity
Imports CCMService.Common
Imports System.ServiceModel
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Gateway
Imports CCMService.Authentication

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Field initializers run before the constructor body, so this toolbar exists before
    ''' InitializeComponent is called.
    ''' </summary>
    Private LDToolBar As LDToolBar = New LDToolBar()
    ''' <summary>
    ''' Both tables start empty rather than Nothing, so they can be read before anything fills them.
    ''' </summary>
    Private dtResult As New DataTable
    Private dtOracleList As New DataTable
    Dim mValidationProvider As LDcommonFunctions = New LDcommonFunctions
    Private strmode As String

    Public Event MasterEntry As MasterEntryEventHandler
    Public Event ItemClick As ItemClickEventHandler
    Public Event DoEvents As DoEventsEventHandler
    Public Event RecordSaved As RecordSavedEventHandler
    Public Event RecordDeleted As RecordDeletedEventHandler
    Public Event ModeChanged As ModeChangedEventHandler
    Public Event GridRefreshed As GridRefreshedEventHandler
    Public Event StatusChanged As StatusChangedEventHandler
    Public Event RowSelected As RowSelectedEventHandler
    Public Event ValidationDone As ValidationDoneEventHandler

    Private blnEditMode As Boolean
    Private CPOACODEFLAG As String
    Dim CNTCLCOLGID As String
    Dim CNTCLGRADE As String = ""
    Private CPOAISINFLAG As String
    Private CPOANAMEFLAG As String

    Dim RepositoryItemDateEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim RepositoaryItemCombouCSCCODE As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim RepositoryItemComboBox2 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim Repo_RepositoryItemGridLookUpEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim RepositoryItemTextEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim RepositoryItemComboBox3 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    Public Sub New()
        ' Runs before InitializeComponent, so it takes effect before any control on the form is
        ' created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from the finalizer and managed objects are left
        ' alone; the Nothing check covers a form whose designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form is always cleaned up.
        MyBase.Dispose(disposing)
    End Sub

End Class
