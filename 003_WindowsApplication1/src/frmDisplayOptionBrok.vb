' Holds the designer-managed part of a form class: its fields, its controls, both constructors and
' its disposal. Either constructor calls InitializeComponent and then InitializeForm. The string
' overload also stores its argument in pcOptionBrok between those two calls, so InitializeForm
' runs with that value already set. Dispose releases the designer container before handing off to
' the base form. The remaining fields are layout items, editors, grid columns and repository
' items.
Imports System.Data.SqlClient
Imports WindowsApplication1.A
Imports WindowsApplication1.clsLdStart
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.clsLdfunctions
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDisplayOptionBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' The field initializer runs inside either constructor after the implicit base call and before
    ''' InitializeComponent, so this instance already exists for every call the constructors make.
    ''' </summary>
    Private pcldmasterdetails As clsLdmasterdetails = New clsLdmasterdetails()
    Private pcLanbeDexOptionBrok As LanbeDexOptionBrok_Helper
    Private paramention As Object
    Private pcOperationRole As clsOperationRole
    ''' <summary>
    ''' Public and defaults to String.Empty, so a form built with the parameterless constructor
    ''' keeps the empty value unless a caller assigns it afterwards.
    ''' </summary>
    Public pcOptionBrok As String = String.Empty

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub
    ''' <summary>
    ''' The argument is assigned after InitializeComponent but before InitializeForm; moving the
    ''' assignment below that call would make InitializeForm run while the field still holds
    ''' String.Empty.
    ''' </summary>
    Public Sub New(pcOptionBrok As String)
        InitializeComponent()
        Me.pcOptionBrok = pcOptionBrok
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose call, not during
        ' finalization, and only if the designer container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base form's cleanup is never skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these as WithEvents lets methods of this class bind to the controls' events
    ''' through Handles clauses.
    ''' </summary>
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
    ''' <summary>
    ''' A DevExpress GridControl shows its rows through a view such as the GridView declared next,
    ''' which owns the grid columns.
    ''' </summary>
    Friend WithEvents grConOptionbrok As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwOptionbrok As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtxtMinBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Repository items are editor templates that grid columns use for in-place editing, not
    ''' standalone controls placed on the form.
    ''' </summary>
    Friend WithEvents reptxteditbrok As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repcmbedit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ctxtBrokDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBrokCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsBrokDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reptxtStartEnd As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

End Class
