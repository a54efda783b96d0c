Partial Class FrmBrokerageRedem
    Inherits DevExpress.XtraEditors.XtraForm

End Class
