Partial Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

End Class
