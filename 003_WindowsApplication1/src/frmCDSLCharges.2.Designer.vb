Partial Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents BrMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents brToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgCharges As DevExpress.Utils.ImageCollection
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblOperator As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblChargeAmc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFeesMainCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFeesDescription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDpId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stcLabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcTextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkAMC As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAMC As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtMainCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leDP As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grChargesmaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwCharges As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents stBarStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarMessage As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection

    Private Event NewRecord As NewRecordEventHandler
    Private Event EditRecord As EditRecordEventHandler
    Private Event DeleteRecord As DeleteRecordEventHandler
    Private Event SaveRecord As SaveRecordEventHandler
    Private Event CancelRecord As CancelRecordEventHandler
    Private Event SearchRecord As SearchRecordEventHandler
    Private Event CloseForm As CloseFormEventHandler
    Private components As System.ComponentModel.IContainer
End Class
