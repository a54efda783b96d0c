' Holds the state of a DevExpress form that implements IMenuDetails: a toolbar, a data table,
' helper objects, grid lookup editors, row trackers for the DP, mobile and bank grids, and flags.
' The constructor sets a wait form entry for this form before the designer controls are built.
' Dispose releases the designer's component container, then runs the base form cleanup.
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports WindowsApplication1.GetClientinfoService
Imports DevExpress.XtraEditors.Filtering.Templates
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
#Region "Variable Declerations"
    Private mTbar As New LDToolBar
    Private mDt As New DataTable
    Private objcomm As New LDcommonFunctions
    Private ToolTipCtrl As New CCMToolTipCtrl
    Dim linkColumnName As String = ""
    Dim m_AppName As String = ""
    Dim m_AppName1 As String = ""
    Dim m_AppName3 As Char = ""
    Dim buttonColumnClicked As Boolean = False ' Flag to track if the add button column is clicked

    Dim m_mcdp_firm_code As String = ""
    Public mcdpfirmcode As String = ""
    Dim m_auth_level As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)
    Dim l_add_remove_by_code As Boolean = False
    Public gCAssigndummyfordpdetails As String = ""

    ''' <summary>
    ''' Each tracker starts at 0, the first grid row.
    ''' </summary>
    Dim currentRowIndex_DPGrid As Integer = 0
    Dim currentRowIndex_MobileGrid As Integer = 0
    Dim currentRowIndex_BankGrid As Integer = 0
    Dim is_bank_limit_exists As Boolean = False
    Dim is_form_completed As Boolean = False
    Dim key_value_for_combobox As Boolean = False
    Dim key_value_for_panexempt As Boolean = False
    ''' <summary>
    ''' Each field holds one grid editor definition, created with the form and kept for its
    ''' lifetime.
    ''' </summary>
    Dim obj_GridLookEdit_Bank_list As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim obj_GridLookEdit_UCC_PAN_SEARCH As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim obj_GridLookEdit_dp_details As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim obj_GridLookEdit_Service_Provider As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim gv_combo_box As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' Starts as an empty table with no columns or rows.
    ''' </summary>
    Dim dt_data_obj_GridLookEdit_dp_details As New DataTable
    Dim last_focus_dt_type As Integer = 0

    Dim last_focus_register_type As String = ""
    Dim last_focus_register_name As String = ""
    Dim row_last_focused As Integer = 0
    Dim sumVersion As String = ""
#End Region
#Region "Call Class"
    Dim objmasterdll As New clsMasterother
    Dim objmasterdll1 As New clsMasterLookup
#End Region
#Region "Constructor"
    Public Sub New()
        ' This is set before InitializeComponent, so the wait form entry is already true while the
        ' designer controls are being built.
        WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region
#Region "Dispose"
    ''' <summary>
    ''' Dispose Form object
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks>Dispose Object</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is true the call came from Dispose rather than a finalizer, so this is
        ' the only path where managed components are released.
        If disposing Then
            ' components is Nothing when the designer created no components, and the check
            ' prevents a null reference here.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is true, so the form's own cleanup always
        ' happens.
        MyBase.Dispose(disposing)
    End Sub
#End Region
End Class
