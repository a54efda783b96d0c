Partial Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

End Class
