Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuAccountMerging As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimpInstaBOID As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBeneficiaryIDMapping As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucvlkradetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokSchemeMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuStockHoldingMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuExportSHCILfiles As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuJVfileExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImportBulkUID As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuMyExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLPOAmod As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclmastmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUTIExportUIDDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpUTIuidFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCALTENEXSpecificMast As DevExpress.XtraBars.BarSubItem
    Friend WithEvents MnuNACHRegEntry As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRemisierDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCALTENEXSpecificMast1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptUtiUIDAuth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNomineeDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptStockHolding As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuRptCALTENEXUcc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem21 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpSSLoption As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuPANReconciliation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpUTIBulkDematPOA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUTIcdslmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUTInsdlmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNACHExportDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpNACHResponse As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDailyEmailDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDPSchemeDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuStockModifyLetter As DevExpress.XtraBars.BarButtonItem
End Class
