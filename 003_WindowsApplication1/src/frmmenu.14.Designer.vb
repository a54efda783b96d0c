Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuRgClResponse As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRgDPThirdPartyExp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptactionaudit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpDalvezoSign As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDalvezoPCR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptInOutAudit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPCRReports As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientUpdateRequest As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptPCRModifyLet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDalvezoSeriesBlock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptPCRRejectLet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPcrScanUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PnlQuickLaunchMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TileControl1 As DevExpress.XtraEditors.TileControl
    Friend WithEvents tlMenuRights As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TileGroup2 As DevExpress.XtraEditors.TileGroup
    Friend WithEvents ImageCollection3 As DevExpress.Utils.ImageCollection
    Friend WithEvents mnuProductschememaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MnuDebarredFileImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPCRRequestMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImportDebarred As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MnuCDSLChargesVar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpNSDlChg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDalvezoBulkSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBulkDealerCodeImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUCCResponseImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBulkCallconfirmation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientImportView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBulkTerminalUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldmodification As DevExpress.XtraBars.BarSubItem
End Class
