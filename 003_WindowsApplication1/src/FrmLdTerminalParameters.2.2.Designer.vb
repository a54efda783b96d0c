Partial Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

End Class
