Partial Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm


End Class
