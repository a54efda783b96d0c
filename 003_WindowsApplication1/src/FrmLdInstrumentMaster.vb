' Declares the designer-managed side of a DevExpress form that implements IMenuDetails: bar
' managers and dock controls, layout groups, a grid for instrument details, a grid for firms, and
' editors for instrument type, expiry day, firm selection and short value. Construction runs in a
' fixed order. Field initializers create empty tables and helper objects, the wait form is set for
' this form, InitializeComponent builds the controls, and only then does JoinInstrumentPieces run,
' so that call can reach every control. Dispose releases the designer's component container, then
' hands off to the base form.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdInstrumentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These controls are Friend WithEvents so that handlers with Handles clauses attach when
    ''' InitializeComponent assigns them. Each stays Nothing until that call.
    ''' </summary>
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LDBarManger As DevExpress.XtraBars.BarManager
    Friend WithEvents MainBar As DevExpress.XtraBars.Bar
    Friend WithEvents imgReferenceMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents grConInstrumentDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwInstrumentDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CmbInstrumentExpDay As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cTxtInstrumentType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CmbFirm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ChkCmbFirm As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Firm As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' An in-place check box editor for grid cells, created by the designer alongside the grid
    ''' columns.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CtxtShortValue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' These tables start empty with no columns. As VB field initializers, they run right after the
    ''' implicit base constructor call and before the body of Sub New, so they already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim DTInstrumentReference As New DataTable
    Dim ldtoolbar As New LDToolBar
    Dim DTInstrumentDetails As New DataTable
    Dim DTInstrumentExchange As New DataTable
    Dim Dtfirm As New DataTable
    Dim ActionId As String
    ''' <summary>
    ''' Each form instance gets its own helper object here, so nothing in it is shared between open
    ''' forms.
    ''' </summary>
    Private objdepository As LDcommonFunctions = New LDcommonFunctions
    Private programValue As Integer
    Private dgCompleted As Boolean
    Private filePath As String = ""
    Private tooltip As CCMToolTipCtrl = New CCMToolTipCtrl()
#Region "Constructor"
    Dim CheckedIndexES As String
    ''' <summary>
    ''' Created per form during field initialization, before the constructor body runs.
    ''' </summary>
    Private oLdMasterdetails As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails()
    Public Sub New()
        ' This is set before InitializeComponent, so it takes effect before any control is built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
        ' This must come after InitializeComponent. Earlier, every designer field would still be
        ' Nothing.
        JoinInstrumentPieces()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, not from finalization. It can be
        ' Nothing when the designer added no components that need one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on every path, so the base form always releases its own resources whether or
        ' not a container existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
