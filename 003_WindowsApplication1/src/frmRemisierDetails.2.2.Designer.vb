Partial Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

End Class
