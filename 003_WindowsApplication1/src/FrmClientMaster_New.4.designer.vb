Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents repolensdlnomadd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomadd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomadd3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomPin As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomCity As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomMobile As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomPan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomrelid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomdob As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolensdlnomminor As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlincapind As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomRelation As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlNomPassportOCI As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlNompershare As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlNomDrivingLic As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomUID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomVID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlNMGUARCORRFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents repolensdlNMGUARPERMFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents repolensdlguarname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguaradd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguaradd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguaradd3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarPin As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarCity As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarMobile As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarPan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarrelid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit


End Class
