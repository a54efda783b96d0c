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
    Private components As System.ComponentModel.IContainer

    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents cmdexit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdImportClientList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tbpage As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpageSelectedfields As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctrlLookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblLookupEdit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctrlTextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTextEdit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcheckedit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctrlCheckedit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbpageselectioncriteria As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconselect As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwselect As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnImportFile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblImportFile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConImportData As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwImportData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leFieldList As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents nchkSelectAllClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents hylnkMaster As DevExpress.XtraEditors.HyperLinkEdit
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
