<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents brmainmenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ctxtBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents imgCourierMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbloperator As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbldoctype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtRecgivDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblrecgivdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtDocType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grConSelectedCourier As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSelectedCourier As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents stclabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stctextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lecourieredit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcourier As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbIOFlag As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblqty As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFlag As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblrefno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtrefcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcdetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdrefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddnew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConDate As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDate As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConCourierDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcourierDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl13 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents stbarHelp As DevExpress.XtraEditors.LabelControl
    Friend WithEvents mnudate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepoTxtRemarks As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryTxtRem As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repository As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositorytxtRemarks As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents ntxtQuantity As DevExpress.XtraEditors.TextEdit

    Private objToolBar As LDToolBar
    Private dtCourierList As System.Data.DataTable
    Private dtSelectedCourier As System.Data.DataTable
    Private dtDateList As System.Data.DataTable
    Private dtCourierDetails As System.Data.DataTable
    Private dtDocTypeList As System.Data.DataTable
    Private dtOperatorList As System.Data.DataTable
    Private dtBranchList As System.Data.DataTable
    Private dtTempList As System.Data.DataTable
    Private objCommonFunctions As LDcommonFunctions
    Private strQuery As String
    Private intRowIndex As Integer
    Private blnIsNew As Boolean
    Private blnIsEdit As Boolean
    Private blnIsLoaded As Boolean
    Private blnIsValid As Boolean
    Private intCourierId As Integer
    Private intDocTypeId As Integer
    Private strBranchCode As String
    Private intOperatorId As Integer
    Private intQuantity As Integer
    Private strRefCode As String
    Private strFlag As String
    Private strStatus As String
    Private strUserName As String

    Public Event TrackerEvent1 As TrackerEvent1Handler
    Public Event TrackerEvent2 As TrackerEvent2Handler
    Public Event TrackerEvent3 As TrackerEvent3Handler
    Public Event TrackerEvent4 As TrackerEvent4Handler
    Public Event TrackerEvent5 As TrackerEvent5Handler
    Public Event TrackerEvent6 As TrackerEvent6Handler
    Public Event TrackerEvent7 As TrackerEvent7Handler
    Public Event TrackerEvent8 As TrackerEvent8Handler
    Public Event TrackerEvent9 As TrackerEvent9Handler

    Private repoCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private repoTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repoDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private intSelectedRow As Integer
    Private blnIsSelected As Boolean
    Private objMasterLookup As TORVEDOR.clsMasterLookup
End Class
