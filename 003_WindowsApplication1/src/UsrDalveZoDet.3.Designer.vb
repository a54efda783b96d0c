Partial Class UsrDalveZoDet
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
