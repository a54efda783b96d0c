Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents repotxtkraadd3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrapin As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkracity As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraotherstate As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkradesignation As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkramobileno As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraemailid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkranameasperpan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraeid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrarefid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrarefcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslHOLDERCORRFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslHOLDERPERMFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslholdercountry As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolecdslholderPanVerCode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolecdslholderaicode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolecdslholdertitle As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholdersuffix As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderitcircle As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderreason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderfname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholdermname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderlname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderlfahusname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderadd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderadd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderadd3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderPin As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
