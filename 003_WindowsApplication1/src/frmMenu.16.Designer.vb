Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuDalvezoBulkImp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientBrokUpdation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclientmasternew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuExpUtiNorkom As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuCDDClientDetilsRpt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDDClientAuditRpt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuViewNSDLMultiDPRec As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRiskReasonMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAccCategoryMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDDDocMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuFATCAModification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImportKRADetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimputi90fieldsdata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimputifiles As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuimputiAUMFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimputicdddata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuMainMailMerge As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuMailMergeMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptutiCIP As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUTISuspensionMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBillCategoryMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPortfolioMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPOAmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSTCIwmsReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimpckycdata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUTIRMMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuInstitutionalClient As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCddModification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCIPScoreBranchMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDatamissmatchReport As DevExpress.XtraBars.BarButtonItem
End Class
