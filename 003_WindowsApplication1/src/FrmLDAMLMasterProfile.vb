' Defines the designer half of a DevExpress form that implements IMenuDetails. It declares the
' form's bar, layout, text-box, grid and navigator controls, plus helper objects, DataTables and
' strings created when the form is constructed. Construction sets WaitForm.Instance for this form
' to True, then calls InitializeComponent to build the controls. Dispose releases the components
' container before handing off to the base form.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.ServiceModel
Imports System.Net.Security
Imports DevExpress.XtraGrid.Views.Base
Imports Renci.SshNet.Security
Imports DevExpress.XtraTreeList.Columns
Imports CCMService.Common
Imports CCMService.Common.MasterDBTableConst.CCMMasterTableConst.AMCMasterBiz
Imports CCMService.Common.ErrorDBHandler
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails ' Common Menu Details Interface

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The BarManager hosts Bar1, and the four BarDockControls are the top, bottom, left and right
    ''' edges where bars can dock.
    ''' </summary>
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' LayoutControl1 arranges the editors; each LayoutControlItem wraps one control, and the
    ''' groups and tabbed group nest those items.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' These daily text boxes pair with the cTxtTotal and cTxtTillDateTotal boxes declared further
    ''' down.
    ''' </summary>
    Friend WithEvents cTxtDailyPayment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAMCProfileCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyDelivery As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyReceipt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyJobbing As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cTxtTotalPaymets As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTotalReceipt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTillDateTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTotalDelivery As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTotalJobbing As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A DataNavigator provides record navigation buttons for a bound data source.
    ''' </summary>
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    ''' <summary>
    ''' CheckedComboBoxEdit lets the user tick several firm numbers at once rather than pick a
    ''' single one.
    ''' </summary>
    Friend WithEvents CmbFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' grConFirm hosts the grVwFirm view; GridColumn1 and GridColumn2 below are its columns, and
    ''' RepositoryItemCheckEdit1 is a check-box editor that can be assigned to a column.
    ''' </summary>
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A second grid, with its own view, separate from the firm grid.
    ''' </summary>
    Friend WithEvents grConAMLMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAMLMAster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' VB runs field initializers before the body of Sub New, so these helper objects exist before
    ''' InitializeComponent runs.
    ''' </summary>
    Dim objclsLdmasterdetails As New TORVEDOR.clsLdmasterdetails
    Dim objLdcommon As LDToolBar = New LDToolBar
    Dim ldobjclsCommonFunctions As LDcommonFunctions = New LDcommonFunctions
    Dim blnPrint As Boolean
    ''' <summary>
    ''' The DataTables start empty with no columns, so code that reads them before loading sees zero
    ''' rows rather than Nothing.
    ''' </summary>
    Dim dtLDSubGroup As New DataTable
    ''' <summary>
    ''' String fields start as empty strings rather than Nothing, so concatenation or length checks
    ''' on them work before any value is assigned.
    ''' </summary>
    Dim strTempDirPath As String = ""

    Dim dtLDCostGroup As New DataTable
    Dim dtLDFirm As New DataTable
    Dim strFirmNumbers As String = ""
    Private ToolTipCtrlSummary As CCMToolTipCtrl = New CCMToolTipCtrl()
    Dim strAMLProfileCode As String = ""

    Public Sub New()
        ' This runs before InitializeComponent, so at this point none of the form's controls have
        ' been created yet.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no container-owned components, so the
        ' check avoids a null call; it is also skipped when disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose is called in every case, whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
