Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm


End Class
