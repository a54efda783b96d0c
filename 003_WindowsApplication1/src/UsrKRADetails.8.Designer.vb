Partial Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
