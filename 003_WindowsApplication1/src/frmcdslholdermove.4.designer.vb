Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Nominee"

    Friend WithEvents repolenomEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomFax As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomISD As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomUID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomuidverification As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomRelid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomdob As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomPerShare As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomReason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleNomPassportOCI As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleNomDrivingLic As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
#End Region
#Region "Guardian"

    Friend WithEvents repolenomguarrelationship As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarresidual As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarcountry As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarstatus As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarfname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarmname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarlname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPin As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarCity As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarState As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarFax As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarISD As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarUID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaruidverification As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguarRelid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPerShare As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
#End Region
End Class
