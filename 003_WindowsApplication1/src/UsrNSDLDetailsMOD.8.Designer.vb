Partial Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
