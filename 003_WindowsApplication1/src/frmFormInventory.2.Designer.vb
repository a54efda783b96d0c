Partial Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents imgInOutDocs As DevExpress.Utils.ImageCollection
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents grconinventory As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwinventory As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repochk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpinvinwdetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtinvinwdoctype As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtinvinwseries As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtinvinwtotalforms As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtinvinwformto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtinvinwformfrom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ntxtinvinwardno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpinvinward As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DNFillDisplayinventory As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection

    Private Delegate Sub InventoryEvent1EventHandler()
    Private Event InventoryEvent1 As frmFormInventory.InventoryEvent1EventHandler
    Private Delegate Sub InventoryEvent2EventHandler()
    Private Event InventoryEvent2 As frmFormInventory.InventoryEvent2EventHandler
    Private Delegate Sub InventoryEvent3EventHandler()
    Private Event InventoryEvent3 As frmFormInventory.InventoryEvent3EventHandler
    ' Joined from frmFormInventory.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
