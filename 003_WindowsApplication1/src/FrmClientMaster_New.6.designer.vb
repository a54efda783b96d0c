Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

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
    Friend WithEvents repolenomguarPan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolenomguarPanLD As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolenomguarEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarFax As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarISD As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarUID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarDOB As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomguaruidverification As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguarRelid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPerShare As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarReason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repobuteditverify As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repotxtkrapan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtHUFCopan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrauid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraRelId As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

End Class
