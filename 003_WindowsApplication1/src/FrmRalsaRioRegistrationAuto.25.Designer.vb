Partial Class FrmRalsaRioRegistrationAuto
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents BarDockControl10 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    Friend WithEvents ChkAccClosoure As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents leucccategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbBulkUccOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ChkSegmentClosoure As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectedclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkexportPAN As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSendCompulBankDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkbkbraddrepla As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkclearexpclients As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkonlyunexpclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkignoreinactivecl As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents RepositoryItemCheckEdit1351 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1352 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1353 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1354 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
