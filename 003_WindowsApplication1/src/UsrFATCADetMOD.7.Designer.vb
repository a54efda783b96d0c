Partial Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
