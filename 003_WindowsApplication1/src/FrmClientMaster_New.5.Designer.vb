Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents repoleCDSlnomCORRFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleCDSLnomPERMFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomrelationship As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomresidual As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomminor As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslincapind As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomcountry As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomstatus As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomfname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenommname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomlname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomadd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomadd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomadd3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPin As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomCity As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomState As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolenomEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomFax As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomISD As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomdob As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomsetupdate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomUID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomuidverification As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomRelid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPerShare As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomReason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleNomPassportOCI As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleNomDrivingLic As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslnomguarCORRFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslnomguarPERMFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguarrelationship As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarresidual As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
End Class
