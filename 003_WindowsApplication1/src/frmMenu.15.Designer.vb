Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuDPS9ClientImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudpmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptUCCExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudpclientimport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuimpcdslcd11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNSDLClientImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuFATCAdetailsExp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUtiProductPermission As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuProfileMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNormalDeviceBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDeliveryDeviceBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptTeleAuditor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuFatcaPoaGurImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSubBrokVariation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUploadDocuments As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuVerifyTransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReVerifyReTransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEmailReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRgDPModification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuScanImportSign As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuModifyUploadDocuments As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuISICmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RptClientWiseAudit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubulkuserdefinedimport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptInwardDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTestEmailRecordsList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucentralKYCexport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokVariation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptFATCA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPCRGroupMaster As DevExpress.XtraBars.BarButtonItem
End Class
