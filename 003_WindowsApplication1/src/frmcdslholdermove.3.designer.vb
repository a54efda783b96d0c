Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event FirstNotification As FirstNotificationHandler
    Private Event SecondNotification As SecondNotificationHandler
    Private Event ThirdNotification As ThirdNotificationHandler
    Private Event FourthNotification As FourthNotificationHandler

    Friend WithEvents repotxtkrapan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrauid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraRelId As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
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
    Friend WithEvents repolenomrelationship As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomresidual As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomminor As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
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
    Friend WithEvents repolenomPan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
