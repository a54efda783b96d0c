' Declares the editors and layout items of a data-entry form built on FrmLdBase. The form holds a
' relation code and name, an address group, phone numbers, two share percentages, a team manager
' code, salary and incentive type, and joining and resignation dates. The constructor creates
' every control through InitializeComponent and only then calls InitializeControls, so that step
' can rely on all fields existing. Dispose releases the designer's component container before
' passing control to FrmLdBase.
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDRelationshipMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' In DevExpress layouts each editor is placed through a LayoutControlItem, and SimpleLabelItem
    ''' entries show captions. So the ...Item fields below carry position and label text, while the
    ''' TextEdit, ComboBoxEdit and DateEdit fields carry the values.
    ''' </summary>
    Friend WithEvents LayCtrlSubGroup As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CtxtRelationName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtRelationCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A repository item is an editor template that grid columns can use for their cells, rather
    ''' than a control placed directly on the form.
    ''' </summary>
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' An ImageCollection stores images that other DevExpress controls refer to by index, so
    ''' reordering its images changes what those controls display.
    ''' </summary>
    Friend WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents laygrpAddress As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemState As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layitemCountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layitemCity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ntxtMobNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents txtnFsharepercent As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnFsharepercent As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtnSsharepercent As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnSsharepercent As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblTeammanagercode As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' Despite the cmd prefix this is a drop-down ComboBoxEdit, not a button.
    ''' </summary>
    Friend WithEvents cmdTeamManagerCode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblSalary As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblcentivetype As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents txtnSalary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbIncentivetype As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dDateofjoining As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dDateofresignation As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Note the near-duplicate names: lblDateofjoining is a LayoutControlItem that places an
    ''' editor, while lbldDateofjoining is the SimpleLabelItem that shows the caption.
    ''' </summary>
    Friend WithEvents lblDateofjoining As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldDateofjoining As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblDateofresignation As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Field initializers run after the base constructor but before the Sub New body. This object
    ''' therefore exists before InitializeComponent and InitializeControls run, and each form
    ''' instance gets its own copy.
    ''' </summary>
    Dim oclsLdmasterdetails As New clsLdmasterdetails
    ''' <summary>
    ''' Starts as Nothing, so any code that reads it must handle Nothing until a value is assigned.
    ''' </summary>
    Private mobjLocationTrio As LocationTrio = Nothing

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it does. Calling InitializeControls earlier would fail on those fields.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeControls()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds no non-visual components, and this check
        ' prevents a null dereference in that case. When disposing is False, the call comes from
        ' finalization and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so that FrmLdBase and the underlying Form always release their own
        ' resources, including the child controls declared above.
        MyBase.Dispose(disposing)
    End Sub

End Class
