Partial Class frmDisplayTurnover
    Inherits FrmLdBase


    Friend WithEvents LayCtrlNarration As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtChecker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMaker As DevExpress.XtraEditors.TextEdit
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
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
    Friend WithEvents grConTurnbrokslab As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwTurnbrokslab As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtxtSubscCharge As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlCharge As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reptxteditstartend As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents reptxteditbrok As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repcmbeditRs As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ctxtBrokName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColJobBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColJobBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDelBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDelBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColJobShare As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColJobShareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDelShare As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDelShareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents dtxtMinBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboTurnInterval As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboTurnSchType As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection

End Class
