' Holds the designer-side half of a DevExpress batch re-initialization form: the control fields,
' the form-level working state, the constructor and the Dispose override. The constructor sets up
' a wait form with a loading message before InitializeComponent builds the controls. Every control
' field stays Nothing until that call, so nothing may touch them before it. Header controls (batch
' and DP ID lookups, account type combo, export date, import option) sit above two grid pairs, one
' for records available for re-initialization and one for those not available, with footer buttons
' below. Dispose releases the components container before passing control to the base form.
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports TORVEDOR.clsAWSCredentials
Imports LDcommonFunctions
Imports LDSecurityDLL


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared Friend WithEvents, so Handles clauses can bind to it and code in
    ''' the same assembly can reach it directly.
    ''' </summary>
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlFooter As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' This grid and its view list the records that are not available, and the four columns below
    ''' carry client code, name, BOID and DP internal reference number.
    ''' </summary>
    Friend WithEvents grConNotAvailableForRein As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwNotAvailableForRein As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CNOTCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNOTCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNOTCLIENTBOID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNOTDPINTERNALREFERENCENO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GrpTeamLeaderDSTInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leBatchNo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkSelectOption As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ccboAccountType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblBatchNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDPType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAcType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leDPID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblTotalRecords As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imgInitializeBatch As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtCKYCexportdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkImportFile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlImportFile As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' This second grid pair mirrors the first for the available list, but its columns keep generic
    ''' designer names.
    ''' </summary>
    Friend WithEvents grConAvailableForRein As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAvailableForRein As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents vdff As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Field initializers like this one run when the form object is constructed, before the body of
    ''' New executes, so the instance already exists when the wait form line runs.
    ''' </summary>
    Dim CbilHO As New LDcommonFunctions

    ''' <summary>
    ''' These tables, the flag and the search text carry state between event handlers, and they
    ''' start as Nothing or False until assigned.
    ''' </summary>
    Dim dtlookupbatchno As DataTable
    Dim dtMemberDstInformation As DataTable
    Dim _iscellentry As Boolean
    Dim sPriorSearchText As String

    ''' <summary>
    ''' The open-file dialog is created once with the form, next to the path fields, and folderPath
    ''' starts as String.Empty rather than Nothing.
    ''' </summary>
    Dim dlgOpenFile As New OpenFileDialog
    Dim fileFullPath As String
    Dim folderPath As String = String.Empty

    Dim ObjUtility As New TORVEDOR.clsUtility
    Public Sub New()
        ' This line runs before InitializeComponent, so the loading message is set while the
        ' controls are still being created.
        WaitForm.Instance("Loading Batch Re-Initialization Form...", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer components are released only on an explicit dispose. During finalization,
        ' when disposing is False, managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, even when components is Nothing, so the form's own
        ' resources are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
