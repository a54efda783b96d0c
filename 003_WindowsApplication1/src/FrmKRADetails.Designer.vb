Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private toolBar As New LDToolBar()
    Private dtDetails As New System.Data.DataTable()
    Private dtMaster As New System.Data.DataTable()
    Private commonFunctions As New LDcommonFunctions()
    Private currentIndex As Integer = 0
    Private toolTipCtrl As New CCMToolTipCtrl()
    Private strParam1 As String = ""
    Private strParam2 As String = ""
    Private strParam3 As String = ""
    Private strParam4 As String = ""
    Private strParam5 As String = ""
    Private strParam6 As String = ""
    Private dtLookup As New System.Data.DataTable()
    Private repoComboBox1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repoComboBox2 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repoLookUp1 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Private repoLookUp2 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Private repoLookUp3 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Private repoLookUp4 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Private repoLookUp5 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Private repoText1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText4 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText5 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText6 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText7 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText8 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText9 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repoText10 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend WithEvents repotxtkradesignation As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend WithEvents repotxtkramobileno As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend WithEvents repotxtkraemailid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend WithEvents repotxtkranameasperpan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend WithEvents repotxtkraeid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend WithEvents repotxtkraRelId As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private strMode As String = ""
    Private modification As New TORVEDOR.clsModification()
    Private masterLookup As New TORVEDOR.clsMasterLookup()
    Private WithEvents leaccountholdertype As New DevExpress.XtraEditors.LookUpEdit()
End Class
