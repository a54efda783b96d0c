Partial Class frmcipscorebranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarstatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents GrpTop As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lebranchtype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblbranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents leage As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkscore0 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscore4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscore3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscore2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscore1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscore5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscore6 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkscoreblank As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CAGECRITERIA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CBRANCHCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCOREBLANK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE0 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSCORE6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgCIPscorebranchMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CDESTBRANCHCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents leDestBranchType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl

    Private Event BranchMasterChanged As BranchMasterChangedHandler
End Class
