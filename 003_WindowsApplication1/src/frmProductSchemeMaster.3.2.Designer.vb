Partial Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

End Class
