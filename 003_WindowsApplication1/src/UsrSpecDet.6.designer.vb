Partial Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
