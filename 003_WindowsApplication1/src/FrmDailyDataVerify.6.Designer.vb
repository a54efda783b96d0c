Partial Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

End Class
