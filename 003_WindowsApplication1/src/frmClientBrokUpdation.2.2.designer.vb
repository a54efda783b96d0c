Partial Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

End Class
