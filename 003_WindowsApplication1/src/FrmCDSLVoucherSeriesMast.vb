' Declares the designer-managed half of a voucher-series master form built on FrmCDSLBase, holding
' the DevExpress layout items, editors, lookups and grid columns as fields. Both constructors
' first call InitializeComponent so these controls exist, and then call AddEventListners. The
' overload that takes a DpDetail also passes it to AssignCurrentDp between those two steps.
' Dispose frees the designer container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCDSLVoucherSeriesMast
    Inherits WindowsApplication1.FrmCDSLBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach automatically whenever the
    ''' designer assigns these fields.
    ''' </summary>
    Friend WithEvents LayCtrlBranch As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayCtrlRootGrp As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtSeriesDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtSeriesCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ColSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDPCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFirmNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Repository check editor that a grid column can share for in-cell editing, rather than a
    ''' standalone control.
    ''' </summary>
    Friend WithEvents repselect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leBranch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayitemcboSeriesMonth As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ntxtLastSeriesNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dteSeriesDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cboSeriesType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboSeriesTag As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboSeriesMonth As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents layItemdteSeriesDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkCorrelateVoucher As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents leBank As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblSeriesData As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' A class-level Dim is Private, and a new business object is created with every form instance,
    ''' before either constructor body runs.
    ''' </summary>
    Dim pclsMasterBO As New TORVEDOR.clsCDSLMasterdetails
    ''' <summary>
    ''' Starts as Nothing, so any code that uses it must check it or assign it first.
    ''' </summary>
    Private voucherSeriesHelper As FrmCDSLVoucherSeries_Helper = Nothing

    Public Sub New()

        ' This call is required by Windows Form Designer.
        InitializeComponent()

        ' Runs only after InitializeComponent, so the controls declared above have already been
        ' created.
        AddEventListners()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)

        ' This call is required by Windows Form Designer.
        InitializeComponent()

        ' Receives the DP after the controls exist but before listeners attach, so the DP is
        ' already set when any later handler runs.
        AssignCurrentDp(pCurrentDp)
        AddEventListners()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' True only for an explicit Dispose call; on the finalizer path, managed objects such as
        ' the container are left alone.
        If disposing Then
            ' The container can be Nothing when the designer never created one, and this guard
            ' prevents a null dereference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so that FrmCDSLBase and Form cleanup always happens after this
        ' class's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
