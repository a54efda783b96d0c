' Holds the state of a DevExpress XtraForm partial class: data tables, grid editor items, lookup
' helpers and tracking strings, all created when an instance is constructed. The constructor sets
' the wait-form entry for this form before building the designer controls, and Dispose frees the
' designer component container before the base form cleans up.
Imports System.Data
Imports TORVEDOR
Imports Microsoft.Win32

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region " Local Variables & Instances"

    Private LDtoolbar As New LDToolBar
    Private dtsearch As New DataTable
    Private LDSdatagrid As New DataTable
    Private dtIn As New DataTable
    Private dtCat As New DataTable
    Private dtGenlist As New DataTable
    Private dtRepGrid As New DataTable
    Private dtCustomer As New DataTable
    Private dtPopup As New DataTable
    Private obj_LDcommonFunctions As New LDcommonFunctions
    Private intsmcetr As Integer = 0
    Private strCurrRowID As String = ""
    Private strCurrcustID As String = ""
    Public ltmstring As String = ""
    Private strCustomerID As String = ""
    Private RepositoryItemCheckEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private RepositoryItem4 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private RepositoryItemDateEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private colCnt As Integer = 0
    Private append As Boolean = False

    Private objLookup As New TORVEDOR.clsMasterLookup
    Private objMasterOther As New TORVEDOR.clsMasterother

#End Region

    Public Sub New()
        ' Runs before InitializeComponent, so it happens before any designer control exists.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, when it exists. The base
        ' cleanup still runs in every case.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
