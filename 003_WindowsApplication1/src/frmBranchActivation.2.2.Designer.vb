Partial Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

End Class
