Partial Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm

End Class
