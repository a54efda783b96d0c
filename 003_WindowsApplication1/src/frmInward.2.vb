' Partial definition of the frmInward DevExpress form that implements IMenuDetails and holds its
' shared state: DataTables, grid repository editors, a popup grid and mode flags. The constructor
' publishes the instance globally, sets the wait form and only then builds the designer controls.
' Dispose releases the designer components before the base form.
Partial Public Class frmInward : Inherits DevExpress.XtraEditors.XtraForm : Implements IMenuDetails

#Region "Declare Variables"
    Dim ObjToolB As New LDToolBar
    ''' <summary>
    ''' In Visual Basic, "As New" on a list of names gives each variable its own new DataTable, so
    ''' these tables are never aliases of one another.
    ''' </summary>
    Private dt_IWrGrd, dt_SpecCode, dt_ClientCode, dt_Currency, dt_GridCurr As New DataTable
    Private dt_OpType, dt_GridOpt, dt_PayType, dt_Bank, dt_GridBank As New DataTable
    Private ObjcommonFunctions As New LDcommonFunctions()
    Dim CloseRow As String = ""
    Dim strSql As String = ""
    Dim GriDStr As String = ""
    Dim strSpecCode As String = ""
    ''' <summary>
    ''' Field initializers like these run before the constructor body, so these editors already
    ''' exist when InitializeComponent executes.
    ''' </summary>
    Private repositoryItemLookUpEdit342 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private repositoryItemTextBox32 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repositoryItemTextEdit42 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private repositoryItemTextEdit43 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private repositoryItemTextEdit44 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repositoryItemTextEdit45 As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private RepositoryItemLookupEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private RepositoryItemTextEdit46 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private RepositoryItemTextEdit38 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Reptexteditifsccode As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repositoryItemTextEdit18 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repositoryItemTextEdit37 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private PopupContainerControl1 As New DevExpress.XtraEditors.PopupContainerControl
    Private GridControl4 As New DevExpress.XtraGrid.GridControl
    Private gridView22 As New DevExpress.XtraGrid.Views.Grid.GridView
    Dim bl_Loading As Boolean = False
    Dim li_RowIndex As Integer = 0
    Dim ls_CellValue As String = ""
    Dim li_FooterAmt As String = ""
    Dim bl_BoolValue As Boolean = False
    Dim dt_ifsccode As New DataTable

    Dim iEdit_Mode As Integer = 3
    Dim ObjValidate As New clsValidate()
    Dim s_TranMaster As String = ""
    Dim s_TranDetail As String = ""
    Private bl_Formload_Completed As Boolean = True
    Private ObjMasterLookup As New TORVEDOR.clsMasterLookup()
    Private ObjClientSetting As New TORVEDOR.clsMasterClientsetting()
    Private s_Mentor As String = String.Empty
    Private ObjClientMaster As New TORVEDOR.clsClientMaster()
#End Region

    Public Sub New()
        ' The global reference is assigned before InitializeComponent runs, so
        ' GlobalVariables.InwardForm points at this instance throughout construction.
        GlobalVariables.InwardForm = Me
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose (disposing True), not from
        ' finalization, and the base form is disposed in either case.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
