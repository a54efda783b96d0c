Partial Class UsrUserDefined
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
