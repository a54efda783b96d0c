Partial Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ReposPaymentTypeLookup As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private ReposClientTypeLookup As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private ReposInstitutionTypeLookup As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private RepositoryItemCheckEdit2 As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend ReposSexLookup As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend ReposClientStatusLookup As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private dt_Client_Actifs As New DataTable
    Private toolBar As New LDToolBar
    Private commonfct As New LDcommonFunctions
    Private LANGUEID As Integer = 0

End Class
