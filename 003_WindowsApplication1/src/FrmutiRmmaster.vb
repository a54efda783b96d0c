' Declares the controls of a DevExpress form along with its private working state. The controls
' are a bar manager with four dock controls, lookup, date and text editors, a grid with two views,
' a data navigator, and layout items and labels. The constructor sets a WaitForm indexer and then
' builds the controls through InitializeComponent. Dispose releases the component container before
' handing off to the base form.
Imports System.ComponentModel
Imports DevExpress.XtraPrinting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The bar manager works with the four dock controls that follow, one for each form edge, and
    ''' Bar1 is its toolbar.
    ''' </summary>
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgProductMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GrpRMDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CbZone As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CbBranchcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtxtRelievingdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtJoiningDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtDepartment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPANNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeCode As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' GrConRmMaster is declared with two grid views, GrVwRmMaster and GridView1.
    ''' </summary>
    Friend WithEvents GrConRmMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwRmMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' DNFillDisplay is a DataNavigator, which moves a position through bound records.
    ''' </summary>
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem

#Region " Function Calling from IMenuDetails"
    ''' <summary>
    ''' Each field here is created when the form instance is constructed, so both DataTables start
    ''' empty with no columns or rows.
    ''' </summary>
    Dim toolBar As LDToolBar = New LDToolBar
    Dim Rmmastertable As New DataTable
    Dim DetailsPayroll As New DataTable
    Dim commonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Zone and ReportFilePath start as Nothing until some code assigns them.
    ''' </summary>
    Dim Zone As String
    Dim ReportFilePath As String

    ''' <summary>
    ''' RowPayroll starts at 0, and ClosedCalled starts at the Boolean default of False.
    ''' </summary>
    Private RowPayroll As Integer = 0
    Dim ClosedCalled As Boolean
#End Region

    Public Sub New()
        ' The WaitForm indexer is set before InitializeComponent, so it is already in effect while
        ' the controls are created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, and only when it is not Nothing,
        ' which avoids a null reference when no components were registered.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always called, whatever the value of disposing, so that the form's own
        ' handle and controls are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
