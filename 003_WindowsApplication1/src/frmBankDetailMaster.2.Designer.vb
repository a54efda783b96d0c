Partial Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgBankMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarstatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leAcType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents tabmain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagLD As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConldbankdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldbankdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpLDDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leldbankdefaultmode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldproddesc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldbankpoaflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldbankactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldbrcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldbankmicr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class
