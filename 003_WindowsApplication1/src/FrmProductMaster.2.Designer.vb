Partial Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgProductMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents GrpProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblRemarks As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApprovedBy As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblProductName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtRemarks As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtProductName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblProductCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtProductcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblStartDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEndDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtApprovedBy As DevExpress.XtraEditors.TextEdit
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConProduct As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwProduct As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CPRODUCTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CPRODUCTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSTARTDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CENDDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CAPPROVEDBY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents dtxtEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents CREMARKS As DevExpress.XtraGrid.Columns.GridColumn

    Private Delegate Sub ProductActionAHandler()
    Private Event ProductActionA As ProductActionAHandler
    Private Delegate Sub ProductActionBHandler()
    Private Event ProductActionB As ProductActionBHandler
    Private Delegate Sub ProductActionCHandler()
    Private Event ProductActionC As ProductActionCHandler
    Private Delegate Sub ProductActionDHandler()
    Private Event ProductActionD As ProductActionDHandler
End Class
