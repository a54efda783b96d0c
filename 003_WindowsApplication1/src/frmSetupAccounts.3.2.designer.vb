Partial Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

End Class
