Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

End Class
