Partial Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

End Class
