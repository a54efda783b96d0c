Partial Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm

End Class
