Partial Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

End Class
