Imports DevExpress.XtraEditors.Repository

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

    Private tlbrForm As LDToolBar = New LDToolBar

    '***************************************
    '   Variable Declaration  Section
    '*************************************
    Private dtMain As DataTable = New DataTable 'To store the record retrieved from the database
    '**** Reference of Common Functions class *****
    Dim csCommon As LDcommonFunctions = New LDcommonFunctions
    Dim oToolTip As CCMToolTipCtrl = New CCMToolTipCtrl

    '### Variable Declaration ##########

    Private strSelectQuery As String = ""
    Private strFROMQuery As String = ""
    Private strWhereClause As String = "" 'list of fields that exists

    Private chCheck As Char = Chr(0)            'Set to "c" when a comma is desired
    Private blncheck As Boolean = False


    Private strWHEREQuery As String = ""   'Used to append WHERE clause in the select query
    'It includes code form flag and also from particular Depository search 
    'Depository keyword in the Cmb DP type.

    Public mcdpfirmcode As String = ""
    Private dpdetailkeyid As String = "2134-01-0000000000000"
    Private blnIsLoading As Boolean = False
    Public gCAssigndummyfordpdetails As String = ""

    '******************************

    '### Variable Declaration ##########
    Private intControlLeft As Integer = 0
    Private intControlTop As Integer = 0
    Private intControlWidth As Integer = 0

    Friend vlue As Boolean = False

#Region "Varaibe Declaration"
    '*Refinement Work*********

    Private dpCode As String = ""

    ''' <summary>
    ''' Each form instance creates its own repository editors, so settings made on them do not reach
    ''' other open forms.
    ''' </summary>
    Private riImageComboBox As RepositoryItemImageComboBox = New RepositoryItemImageComboBox
    Private riGridLookUpEdit As RepositoryItemGridLookUpEdit = New RepositoryItemGridLookUpEdit
    Private riGridLookUpEditSecond As RepositoryItemGridLookUpEdit = New RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Typed as Object, so its check-edit members can be reached only through a cast or late
    ''' binding.
    ''' </summary>
    Private riCheckEdit As Object = New RepositoryItemCheckEdit
    Friend riDateEdit As RepositoryItemDateEdit = New RepositoryItemDateEdit
    Private riComboBox As RepositoryItemComboBox = New RepositoryItemComboBox
    '***********************
#End Region

#Region "Variable Declaration"
    Private iSearchCode As Integer = 0
    Private dtSearch As DataTable = New DataTable
    Dim clsMCentityAttachSignReport As TORVEDOR.clsClientMaster = New TORVEDOR.clsClientMaster
#End Region

    Dim clsMasterAttachB As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup

    Public Sub New()
        ' Runs before InitializeComponent, so this form is registered with the shared wait screen
        ' before any of its controls exist.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components; managed parts are
        ' released only when disposing is True, never from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called in every case so the base form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
