Imports DevExpress.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLDEmployerMaster
    Inherits FrmLdBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayCtrlSubGroup As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtEmployerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployerCode As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents TabbedControlGroup1 As TabbedControlGroup
    Friend WithEvents laygrpAddress As LayoutControlGroup
    Friend WithEvents SimpleLabelItem5 As SimpleLabelItem
    Friend WithEvents LayoutControlItem6 As LayoutControlItem
    Friend WithEvents LayoutControlItem5 As LayoutControlItem
    Friend WithEvents LayoutControlItem3 As LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As SimpleLabelItem
    Friend WithEvents layitemState As LayoutControlItem
    Friend WithEvents layitemCountry As LayoutControlItem
    Friend WithEvents layitemCity As LayoutControlItem
    Friend WithEvents LayoutControlItem4 As LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As EmptySpaceItem
    Friend WithEvents ntxtTelNo As TextEdit
    Friend WithEvents LayoutControlItem7 As LayoutControlItem
    Friend WithEvents SimpleLabelItem3 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As SimpleLabelItem
    Friend WithEvents chkTradeApproval As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem12 As LayoutControlItem
    Friend WithEvents ntxtMobNo As TextEdit
    Friend WithEvents LayoutControlItem8 As LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents LayoutControlGroup7 As LayoutControlGroup
    Friend WithEvents SimpleLabelItem12 As SimpleLabelItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxtPANNo As TextEdit
    Friend WithEvents SimpleLabelItem13 As SimpleLabelItem
    Friend WithEvents LayoutControlItem10 As LayoutControlItem
    Friend WithEvents ctxtEmailIId As TextEdit
    Friend WithEvents LayoutControlItem9 As LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As EmptySpaceItem
End Class
