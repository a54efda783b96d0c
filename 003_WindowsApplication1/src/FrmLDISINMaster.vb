' Declares the controls and working state of a DevExpress form built around ISIN master data, as
' one part of a partial class whose other parts are generated by the designer. A bar manager with
' its toolbar and dock areas sits above a layout control. The layout control holds two grids, text
' editors, a checkbox, a checked combo for firm numbers, a data navigator and an instrument-type
' combo. The constructor switches the wait form on, builds the controls, then runs JoinISINPieces.
' Dispose releases the designer's component container before the base form.
Imports DevExpress.XtraSpreadsheet.Commands
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLDISINMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The BarManager places Bar1 into the four BarDockControl areas declared with it, so these
    ''' five fields belong together.
    ''' </summary>
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Each GridControl shows its rows through the GridView paired with it on the next line.
    ''' </summary>
    Friend WithEvents grConISINMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwISINMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cTxtISINCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtSecurityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkDefaultISIN As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cTxtSecurityCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A CheckedComboBoxEdit lets several items be checked at once, so more than one firm number
    ''' can be selected.
    ''' </summary>
    Friend WithEvents CmbFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents cTxtISINTag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cTxtISINType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents comInstrumentType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem

    Private objToolBar As New LDToolBar
    Private objLDcommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' These DataTables are created with the form, so they start empty rather than Nothing.
    ''' </summary>
    Dim objDT_ISINMaster As New DataTable
    Dim objDT_FirmNumber As New DataTable
    Dim objDT_Country_Currency As New DataTable
    ''' <summary>
    ''' Until assigned, strMode and strSearchCriteria are Nothing and blnFromToolBar is False.
    ''' </summary>
    Dim strMode As String
    Dim blnFromToolBar As Boolean
    Dim strSearchCriteria As String

    Private objCcmTooltipCtrl As New CCMToolTipCtrl
    ''' <summary>
    ''' Despite its prefix, StrOrderBY is an Integer and starts at 0.
    ''' </summary>
    Dim StrOrderBY As Integer
    Dim strSort As String = ""
    Private objLdmasterdetails As New clsLdmasterdetails

    Public Sub New()
        ' This runs before InitializeComponent, so the wait form is set up before any designer
        ' control exists.
        WaitForm.Instance("", Me) = True
        ' This call is required by the designer.
        InitializeComponent()
        ' This runs only after InitializeComponent, so every designer control field it may touch
        ' has already been assigned.
        JoinISINPieces()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' If components is Nothing, Dispose is not called on it. When disposing is False, managed
        ' components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every path, whichever way the check above went.
        MyBase.Dispose(disposing)
    End Sub

End Class
