' Code for constructing and disposing the carry-brok display form. It holds the DevExpress layout,
' text, check, grid and repository editor controls as designer fields, along with private objects
' for master details, a helper, the current item and carry-brok settings, plus a public carry-brok
' code string. Both constructors build the controls with InitializeComponent before calling
' InitializeFormSettings. The constructor that takes a code stores it between those two calls.
' Dispose releases the components container and then always hands off to the base form's disposal.
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ServiceModel
Imports CCMService
Imports CCMService.Common
Imports Renci.SshNet
Imports LdSchil

Partial Public Class frmDisplayCarrybrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing, and the check avoids a NullReferenceException.
        ' When disposing is False (the finalizer path), managed members are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not disposing is True, so the base form always gets the chance to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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

    Friend WithEvents grConCarrybrokslab As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCarrybrokslab As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtxtMinBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtBrokDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBrokCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsBrokDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepTxtStartEnd As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepTxtBrokCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repCboRs As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    ''' <summary>
    ''' A field initializer like this runs before the constructor body, so this object already
    ''' exists when InitializeComponent and InitializeFormSettings are called.
    ''' </summary>
    Private objMasterDetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' objHelper, objCurrent and objCarrybrokSettings are declared without New, so each stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Private objHelper As LanbeDexCarrybrok_Helper
    Private objCurrent As Object
    Private objCarrybrokSettings As A.CarrybrokSettings
    ''' <summary>
    ''' With the parameterless constructor this stays String.Empty rather than Nothing, so string
    ''' comparisons on it need no null check.
    ''' </summary>
    Public pcCarryBrok As String = String.Empty
    ''' <summary>
    ''' This is a private auto-property that starts False on every new instance of the form.
    ''' </summary>
    Private Property IsPreviewKeyDown As Boolean = False

    ''' <summary>
    ''' The parameterless constructor keeps pcCarryBrok at its empty default.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeFormSettings()
    End Sub

    ''' <summary>
    ''' The parameter has the same name as the field, which is why the assignment below needs Me to
    ''' reach the field.
    ''' </summary>
    Sub New(ByVal pcCarryBrok As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.pcCarryBrok = pcCarryBrok
        ' This call comes after the assignment, so InitializeFormSettings runs with the passed
        ' code already stored in pcCarryBrok rather than the empty default.
        InitializeFormSettings()
    End Sub
End Class
