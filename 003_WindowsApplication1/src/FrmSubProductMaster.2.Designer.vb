Partial Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblEndDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblRemarks As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApprovedBy As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStartDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSubProductName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtRemarks As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtApprovedBy As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtSubProductName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSubProductCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtSubProductcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents imgSubProductMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents leProductCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblProductCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtProductName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblProductName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConSubProduct As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwSubProduct As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CSUBPRODUCTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSUBPRODUCTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CPRODUCTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CPRODUCTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DSTARTDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DENDDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CAPPROVEDBY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents dtxtEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator

    Private Delegate Sub FormNotification1Handler()
    Private Event FormNotification1 As FormNotification1Handler
    Private Delegate Sub FormNotification2Handler()
    Private Event FormNotification2 As FormNotification2Handler
    Private Delegate Sub FormNotification3Handler()
    Private Event FormNotification3 As FormNotification3Handler
End Class
