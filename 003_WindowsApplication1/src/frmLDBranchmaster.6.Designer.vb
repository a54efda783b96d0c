Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout

Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

End Class
