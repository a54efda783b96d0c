' Holds the designer-side half of a DevExpress XtraForm: disposal of the component container, the
' layout, grid, lookup and bar controls, a few private working fields, and the constructor. The
' controls are Friend WithEvents fields, so any handlers declared with Handles attach when
' InitializeComponent assigns them. The constructor sets WaitForm.Instance for this form to True
' before building the controls.
Imports LDprintdata
Imports CCMService.Entity.CCM
Imports CCMService.Result.Entity
Imports TORVEDOR.CapitalSurCharge

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose (disposing True), not on the
        ' finalizer path. The Nothing check covers forms where no component was ever added to the
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own window resources are released even
        ' when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Imagecollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtcustinstitution As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leexchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcustodiancode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtparticipantcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtterminstitution As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grConFirmDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents grConCustodian As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwCustodian As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtterminalcode As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' CheckedComboBoxEdit allows several items to be checked at once, so its value can hold more
    ''' than one selection.
    ''' </summary>
    Friend WithEvents ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblFirmordp As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem

    ''' <summary>
    ''' Class-level Dim fields are Private. Their New initializers run after the base constructor
    ''' but before the rest of Sub New, so the toolbar, table and common-functions objects exist
    ''' before the WaitForm call.
    ''' </summary>
    Dim clstoolbar As New LDToolBar
    Dim dt As New DataTable
    Dim clsCommon As New LDcommonFunctions
    ''' <summary>
    ''' With no initializer, this Boolean starts as False.
    ''' </summary>
    Dim bIsSettlementCodeSelected As Boolean
    Dim bTriggerLeExchange As Boolean = False
    ''' <summary>
    ''' Unlike the saved-code strings below, which start as "", strWhere starts as Nothing.
    ''' </summary>
    Dim strWhere As String
    Dim sSavedParticipantCode As String = ""
    Dim sSavedCustodianCode As String = ""
    ''' <summary>
    ''' The saved ID starts at 0.
    ''' </summary>
    Dim iSavedID As Integer = 0
    Dim sFirmNumber As String = ""

    Public Sub New()
        ' This runs before InitializeComponent, so Me is passed while every control field is still
        ' Nothing.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub
End Class
