' Declares the designer-built controls of a DevExpress form for branch limits: a layout control, a
' bar manager with docked bars, branch and product lookups, two grids with a navigator, and debit
' and credit text edits in two layout groups. Alongside these it keeps form-level state: helper
' objects, a DataTable, an insert-mode flag and several code strings. It exposes the menu events
' that IMenuDetails requires. The constructor sets the wait-form property before
' InitializeComponent builds the controls, and Dispose releases the component container before the
' base form.
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmldBranchCtclLimit
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is WithEvents, so handlers elsewhere in the class can attach to it with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' The two lookups hold the branch code and product code selections.
    ''' </summary>
    Friend WithEvents lebranchcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leproductctode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblproductcode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    ''' <summary>
    ''' Two grids, each paired with its own GridView, show branch limit rows and firm details.
    ''' </summary>
    Friend WithEvents grConbranchctcl As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwbranchctcllimit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents lblbranch As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Debit and credit "upto" and net available margin boxes are arranged by LayoutControlGroup2
    ''' and LayoutControlGroup3.
    ''' </summary>
    Friend WithEvents ctxtcreditnetavailmargin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcreditupto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdebinetavailmargin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdebitupto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbldebitupto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldebitnetavailmargin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcreditupto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcreditnetavailmargin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' As New initializers run before the constructor body, so these helpers exist before
    ''' InitializeComponent runs.
    ''' </summary>
    Dim lcToolBar As New LDToolBar
    Dim lcConnection As New LDconnection
    ''' <summary>
    ''' The grid DataTable starts empty and is shared by every method of the form instance.
    ''' </summary>
    Dim dtGrid As New DataTable
    Dim lccommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Defaults to False until code sets it, so the form starts out of insert mode.
    ''' </summary>
    Dim lcIsinsertMode As Boolean
    Dim lcprocessCodeIncharge As String
    Dim lcfirmnumbercur As String
    Dim lcDspcode As String
    Dim lcUpdatedetails As String

    ''' <summary>
    ''' These events implement IMenuDetails, one for each menu action: new, save, delete, clear,
    ''' find, print, exit and refresh.
    ''' </summary>
    Public Event MenuNew As MenuNewEventHandler
    Public Event MenuSave As MenuSaveEventHandler
    Public Event MenuDelete As MenuDeleteEventHandler
    Public Event MenuClear As MenuClearEventHandler
    Public Event MenuFind As MenuFindEventHandler
    Public Event MenuPrint As MenuPrintEventHandler
    Public Event MenuExit As MenuExitEventHandler
    Public Event MenuRefresh As MenuRefreshEventHandler

    ''' <summary>
    ''' Created with the form like the other As New fields, so it is never Nothing when the form's
    ''' methods run.
    ''' </summary>
    Dim ldmasterdetails As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        ' The indexed Instance property is set to True for this form before any control is built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization, and only
        ' when the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose always runs, whichever branch was taken above.
        MyBase.Dispose(disposing)
    End Sub
End Class
