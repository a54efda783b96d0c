Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents pnlformdetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents leAcType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents barmgrclmast As DevExpress.XtraBars.BarManager
    Friend WithEvents tbtoolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tbstatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents stbar As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem5 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem6 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem7 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem8 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem9 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtclientname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblactypename As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblclientcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpgkradetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabgeneralinfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tablddetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabcdsldetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabnsdldetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpageNORBENODetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpageVELNEDEXDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbPageMultifirm As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpageUTIDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagDalvezoSpecific As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagFatcaDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
    Friend WithEvents DxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents tbpagStkHoldPg As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctxtUccCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblucccode As DevExpress.XtraEditors.LabelControl


    Friend Property lnrowfind As Integer



End Class
