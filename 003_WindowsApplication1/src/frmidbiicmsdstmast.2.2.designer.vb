Option Compare Text

Partial Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

End Class
