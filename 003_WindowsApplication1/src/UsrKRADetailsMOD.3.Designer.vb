Partial Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
