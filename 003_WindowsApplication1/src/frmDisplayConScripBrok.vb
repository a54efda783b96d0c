' Declares the controls and fields of a form that derives from FrmLdBase and implements
' IOperationRole and IZensatroOperation. The form holds two DevExpress grids inside a layout
' control: a firm grid with a check-box select column, and a grid whose columns hold scrip, range
' and brokerage values. Text edits, a checked combo box and a check box sit alongside the grids.
' Both constructors follow the same sequence: reset pcConscrip to empty, build the controls with
' InitializeComponent, then call Initializegrid last. The second constructor stores its argument
' between those two calls. Dispose releases the component container and then hands off to the base
' form.
Imports DevExpress.XtraGrid.Columns
Imports TORVEDOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDisplayConScripBrok
    Inherits FrmLdBase
    Implements IOperationRole
    Implements IZensatroOperation

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls; assigning a
    ''' new instance to a field moves its handlers to that instance.
    ''' </summary>
    Friend WithEvents imageCollection1 As DevExpress.Utils.ImageCollection

    Friend WithEvents LayCtrlNarration As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtChecker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMaker As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Firm grid: colSelect is declared with the RepChkSelect check editor so rows can be ticked,
    ''' alongside colFirmCode, colCFIRMNAME and colGrpCode.
    ''' </summary>
    Friend WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colFirmCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrpCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    ''' <summary>
    ''' Second grid; its view grVwConScripbrokslab goes with the Col and GridColumn columns declared
    ''' below, and the repository editors reptxteditbrok, repcmbedit, RepCboYesNo and
    ''' RepTxtScripCode are declared among them.
    ''' </summary>
    Friend WithEvents grConScripbrokslab As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwConScripbrokslab As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtxtMinBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit

    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reptxteditbrok As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repcmbedit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ctxtBrokDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBrokCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkIsBrokDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ColScripCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColScripName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokerage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDSquare As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDSquareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColVSquare As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColVSquareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColOpenPos As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColOpenPosRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColLotWiseBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepCboYesNo As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents RepTxtScripCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ColMinBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Colbothside As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Colmaxorderbrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFarcontractbrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColMinOrderbrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Colfototalcontractlimit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColMinBrokCashtotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colminordleg2brok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Coltotalmin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colopen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOpenlot As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Created by its field initializer, which VB runs right after MyBase.New and before the rest
    ''' of either constructor body, so it already exists when InitializeComponent and Initializegrid
    ''' run.
    ''' </summary>
    Private objLdMasterDetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' This field and the three after it start as Nothing; neither constructor assigns them, so
    ''' code reading them must handle Nothing until something sets them.
    ''' </summary>
    Private objBrokSlab As BrokSlabDetail
    Private objSelectedRow As Object
    Private objDisplayHelper As DisplayHelper
    Private cSelectedValue As String
    ''' <summary>
    ''' Public and writable from outside the form; during InitializeComponent it is always
    ''' String.Empty, and only the second constructor replaces it before Initializegrid.
    ''' </summary>
    Public pcConscrip As String


    ''' <summary>
    ''' Default constructor: pcConscrip stays String.Empty throughout, so Initializegrid sees an
    ''' empty value.
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.pcConscrip = String.Empty
        InitializeComponent()
        Initializegrid()
    End Sub
    Sub New(ByVal pcConscrip As String)
        MyBase.New()
        ' Reset to String.Empty before the controls are built, so InitializeComponent sees an
        ' empty string rather than the default Nothing; the argument is applied only afterwards.
        Me.pcConscrip = String.Empty
        InitializeComponent()
        ' Assigned before Initializegrid, so that call sees the caller's value; passing Nothing
        ' leaves pcConscrip as Nothing rather than empty, despite the reset above.
        Me.pcConscrip = pcConscrip
        Initializegrid()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose (disposing True) and only when one
        ' was created; on the finalizer path only the base class cleanup runs.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Called unconditionally so the base form releases its own resources even when components
        ' is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
