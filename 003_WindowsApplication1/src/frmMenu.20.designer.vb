Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuBulkComBranchChange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRealFamilyMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBatchUccLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDeptClosingStageReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUserEkyc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAdminEkyc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEkycBrokerage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEkyc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAutoClientImportReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAutoCIPStatusReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCIPImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdccmtomilesrpt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEkycView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEkycreport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuwebconfig As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuincome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexpincome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents menucustodianmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLBOIDimport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPMLAREPORT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucbtsreport1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudashboardnew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclientintimation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem24 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem25 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientnamechange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCdslholderchange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tmemory As System.Windows.Forms.Timer
    Friend WithEvents lblmemory As DevExpress.XtraEditors.LabelControl
    Friend WithEvents mnuBoCdslHolderchange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuboholderdeleteverify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuExpCDSLDeleteHolder As DevExpress.XtraBars.BarButtonItem
End Class
