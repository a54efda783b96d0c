' A partial DevExpress XtraForm that declares the form's per-instance state, its constructor and
' its disposal. The fields and repository items are created by initializers when the form is
' constructed, before the constructor body runs. The shared connection strings are common to every
' instance. The constructor sets a WaitForm property before the designer builds the controls, and
' Dispose releases designer components before handing off to the base form.
Imports CCMService.LDCodeGenerator
Imports ekyc
Imports DevExpress.Utils
Imports CCMService
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils.Svg
Imports CCMService.GeoLocationCommon
Imports CCMService.Validation
Imports CCMService.CBLCCMServiceManager
Imports TORVEDOR
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Private tlb As New LDToolBar
    Private comtab As New DataTable
    Private cl_dtl As New DataTable
    Private comfunc As New LDcommonFunctions
    Private objva As New clsValidate
    ''' <summary>
    ''' Shared, so a value set through one instance is seen by every frmBankDetailMaster; each
    ''' starts as an empty string.
    ''' </summary>
    Public Shared tcSqlsource As String = ""
    Public Shared tcSqluser As String = ""
    Public Shared tcSqlUsercredential As String = ""
    Dim chyes As String = ""
    Dim chflg As String = ""
    Dim chCode As String = ""
    ''' <summary>
    ''' In Visual Basic, Nothing assigned to a Char yields the null character, not a missing value.
    ''' </summary>
    Dim chSegment As Char = Nothing
    Dim chExchange As String = ""
    Dim chclient As String = ""

    'LookupEdit Declaration Start
    Private REClientId As New RepositoryItemLookUpEdit
    Private REBillingheadId As New RepositoryItemLookUpEdit
    Private repgrdaccdesc As New RepositoryItemGridLookUpEdit
    Private repgrdinteronesc As New RepositoryItemGridLookUpEdit
    Private repgrdaccnoid As New RepositoryItemLookUpEdit
    Private repgrdppaccno As New RepositoryItemLookUpEdit
    Private repbankdesc As New RepositoryItemImageComboBox
    Private repbranchname As New RepositoryItemImageComboBox
    Private repgridresidence As New RepositoryItemCheckEdit
    Private txtrepbankacno As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private enableswift As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend cmboxesrepgrdpartypan As New RepositoryItemGridLookUpEdit
    Private cmboxesrepgrdaccdesc As New RepositoryItemLookUpEdit
    Friend enableinterAcCode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend enablebnfAcCode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Because it is WithEvents, any Handles clause for this field stays attached if another object
    ''' is assigned to it later.
    ''' </summary>
    Friend WithEvents repoleldbankverbut As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Private enableswift2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repdateedit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private enableintermswift As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private enablebnfswift As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim OldEyesCd As String = ""
    Dim isEditedRecord As Integer = 0
    Dim IsEdited As Boolean = False
    Dim IsNotEdited As Boolean = False

    Public mnBankAccountType As Integer = 0
    Public mcmultifirm As String = ""

    Dim vLoadDoc_Id As Integer = 0

    Dim cbranch_nm As String = ""   'client branch
    Dim cPrevExistTabPage As String = ""  'Checking Existing tab page change
    Friend mlchkbgedit As Boolean = False

    Private ToolTip As New ToolTip()
    Dim cClientId As String = ""
    Dim lbAccept As Boolean = False
    Private objClientMaster As New TORVEDOR.clsClientMaster
#Region "Ekyc variables"
    Private objval As clsMasterLookup = New clsMasterLookup
    Dim oleCliole As New clientlevel.Cliole
    Private ekycdata As New ekyc.ekycdata
#End Region
    ''' <summary>
    ''' Typed as Object but starting as a boxed Boolean False, so readers see a Boolean until it is
    ''' reassigned.
    ''' </summary>
    Private mcparamtype As Object = False
    Private mcchkbgpan As Object = False

    Public Sub New()
        ' This runs before InitializeComponent, so it happens before any designer-created control
        ' exists.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes disposing True; components can be Nothing when no
        ' designer component was added.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Runs on every path, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
