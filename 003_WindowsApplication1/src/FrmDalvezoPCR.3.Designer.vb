Partial Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

End Class
