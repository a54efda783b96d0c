Imports CCMService.Entity
Imports DevExpress.Utils.Extensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDisplayClScripBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents LayCtrlNarration As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtChecker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMaker As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents grConclscripbrokslab As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwclscripbrokslab As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtScripCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtScripName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokerage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokerageRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDSquare As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDSquareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColSettle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColSettleRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokMin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColOpenPos As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColOpenPosRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reptxteditstartend As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents reptxteditbrok As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repcmbedit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    Dim broksDetails As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails()
    Dim MobjclsBLLLdmaster As clsBLLLdmaster
    Dim MobjClsBLL As ClsBLL
    Public pcscripBrok As String = String.Empty
    Public mcCLCODE As String = String.Empty

    Public Sub New()
        Me.InitializeComponent()
        Me.InitializeForm()
    End Sub

    Public Sub New(pcscripBrok As String, mcCLCODE As String)
        Me.InitializeComponent()
        Me.pcscripBrok = pcscripBrok
        Me.mcCLCODE = mcCLCODE
        Me.InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
