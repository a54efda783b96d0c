<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dconsentdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblbsdadate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblconmode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcontrollookup2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lensdlspecial As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblspecial As DevExpress.XtraEditors.LabelControl

    Private objToolBar As New LDToolBar
    Private objConnection As New LDconnection
    Private dtMain As New DataTable
    Private objCommonFunctions As New LDcommonFunctions
    Private dtFieldList As New DataTable
    Private dtFirm As New DataTable
    Private dtClient As New DataTable
    Private dtImport As New DataTable
    Private strQuery As String
    Private blnLoaded As Boolean
    Private ofdImportFile As New OpenFileDialog
    Private strFileName As String
    Private strFilePath As String
    Private blnImported As Boolean
    Private strFieldName As String = String.Empty
    Private strFieldType As String
    Private intRowCount As Integer = 0
    Private intColumnCount As Integer = 0
    Private srImportFile As System.IO.StreamReader
    Private repoCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private strClientCodes As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
