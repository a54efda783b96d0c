' Holds the per-instance state of a DevExpress form that implements IMenuDetails, along with its
' constructor and disposal. The fields are the toolbar, connection and helper objects, a data
' table, in-place grid editors and flags that other parts of the form share. The constructor turns
' on a wait indicator before the designer builds the controls.
Imports TORVEDOR.CCMTable
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.DXperience.Demos.TreeListEditorsData
Imports TORVEDOR
Imports TORVEDOR.clsMasterother
Imports TORVEDOR.clsLdmasterdetails


Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Dim ToolBar1 As New LDToolBar
    Dim DtBrokScheme As New DataTable
    Dim ObjCmnfunctions As New LDcommonFunctions        'create an object to access all common functions
    Dim ObjCon As New LDconnection
    Dim ObjToolTip As New CCMToolTipCtrl
    Dim username As String = ""
    Dim strLocalExternalFlag As String = ""
    Dim strUserType As String = ""
    ''' <summary>
    ''' Starts as the null character, so it holds no flag value until something assigns it.
    ''' </summary>
    Dim ccmHO As Char = ChrW(0)

    Dim ClksimpleButtonOK As Boolean = False
    Dim strFirmcode As String = ""
    Public mcdpfirmcode As String = ""
    ''' <summary>
    ''' The value comes from a numbered string lookup in a field initializer, so it is already set
    ''' before the constructor body runs.
    ''' </summary>
    Dim _ICompanyMaeter As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)
    Dim blncheckeditrefresh As Boolean = False
    Public gCAssigndummyfordpdetails As String = ""
    Dim IPartyTerminal As Integer = 0
    Dim IPartyDPUsage As Integer = 0
    Dim IFirmcode As Integer = 0
    Private blnDataChanges As Boolean = False
    Private blnUserAllowtoSave As Boolean = False
    Private blnShareholdingDetails As Boolean = False
    Private blnGrpischanged As Boolean = False

    ''' <summary>
    ''' These DevExpress repository items are in-place editor definitions created once per form;
    ''' nothing here attaches them to a grid column.
    ''' </summary>
    Dim RepositoryItemGridLookUpEditCmbDP As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim RepositoryItemGridLookUpEditCmbPOA As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim cmbparty As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim cmbsegmentcode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim cmbSchemecode As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim dtSchemecode As New System.Data.DataTable
    Dim CCntrcode As Integer = 0

    Dim strpartycode As String = ""
    Dim strclitrmpanno As String = ""
    Dim IPersoncode As Integer = 0

    Dim strcpinno As String = ""

    Dim objMasterother As New TORVEDOR.clsMasterother

    Dim objLdmasterdetails As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        ' The wait indicator is switched on before InitializeComponent, so it covers the time
        ' spent building the controls.
        WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, this is the finalizer path, and the managed component container
        ' is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is always called, so the form's own resources are released on both paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
