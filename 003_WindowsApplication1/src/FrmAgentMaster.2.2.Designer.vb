Partial Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

End Class
