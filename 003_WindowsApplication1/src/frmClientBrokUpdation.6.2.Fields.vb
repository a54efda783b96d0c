Partial Public Class frmClientBrokUpdation
    Private repoleldturnbrok,
            repoleldextrabrok,
            repolelddelbrok As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
End Class
