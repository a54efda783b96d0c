Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

End Class
