Partial Class UCThirdPartyRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations
    Implements IGridOperations

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtThirdPartyRelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtThirdPartyPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtThirdPartyPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtThirdPartyMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtThirdPartyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup

    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkActDormAC As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dteTradingClosureDt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteDPClosureDt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtNewPanNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents TabbedControlGroup2 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup4 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup3 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup5 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup6 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grConPoa As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwPoa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colHolder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPoaType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActivationDt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDeActivationDt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCboHolder As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents repImgCboPoaType As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents repLookUpPoaId As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repdteActDeact As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repChkDelete As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
End Class
