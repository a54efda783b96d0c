Partial Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm

End Class
