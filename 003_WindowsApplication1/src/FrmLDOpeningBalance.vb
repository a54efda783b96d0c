' Declares the designer half of an opening-balance form built on a DevExpress XtraForm: a layout
' control hosting a grid with its columns, a checked combo, two lookup editors, action buttons and
' two total text boxes, plus shared fields for grid editors and a data table. The constructor
' raises the shared WaitForm flag and then calls LoadFunctions, so that flag is already set for
' that whole call. Dispose releases the component container before handing off to the base form.
Imports System.Data.DataTable
Imports TORVEDOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLDOpeningBalance
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that handler methods with Handles clauses can bind to
    ''' its events; the layout controls and items only position the editors and buttons listed
    ''' below.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grConOpeningBalance As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwOpeningBalance As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imgAuditLdBankDetailsEdit As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A CheckedComboBoxEdit lets several items be checked at once, so code that reads it can get
    ''' more than one selected value.
    ''' </summary>
    Friend WithEvents ChkcmbFirm As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor template that the grid uses for in-place cell editing; it
    ''' shows nothing until a column is assigned to it.
    ''' </summary>
    Friend WithEvents RepoDrCr As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents leexchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LeBranch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl6 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControl7 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BtnFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnPrinter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BtnRefresh1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' These are plain TextEdit boxes, so whatever they display is whatever code writes into them;
    ''' nothing shown here ties them to the grid.
    ''' </summary>
    Friend WithEvents cTxtCreditTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDebitTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl8 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Public and never set in the shown code, so it keeps the Boolean default of False until
    ''' something assigns it.
    ''' </summary>
    Public mbClose As Boolean
    ''' <summary>
    ''' These field initializers run before the constructor body, so both repository editors already
    ''' exist when LoadFunctions is called.
    ''' </summary>
    Public RepositoryDrCr As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Public RepositoryOpeningBal As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Starts as an empty DataTable with no columns or rows; it stays that way until code fills it.
    ''' </summary>
    Public moDtExchange As New DataTable
    ''' <summary>
    ''' Each form instance gets its own clsLdmasterdetails object, created before the constructor
    ''' body runs.
    ''' </summary>
    Dim objClsLdMaster As New clsLdmasterdetails

    Public Sub New()
        ' The flag is set before LoadFunctions so it is already True during that call; nothing in
        ' this constructor sets it back.
        WaitForm.Instance.mbIsWait = True
        LoadFunctions()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True), and only
        ' if the container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whether or not the component container existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
