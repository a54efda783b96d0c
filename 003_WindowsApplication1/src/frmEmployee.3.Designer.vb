Partial Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm

End Class
