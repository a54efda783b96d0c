Partial Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

End Class
