Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents repolenomguarReason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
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
    Friend WithEvents repolecdslholderCity As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderState As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderPan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderEmail As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderDob As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolecdslholderISD As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderPhone As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderUID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repocdslholderuidverification As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
End Class
