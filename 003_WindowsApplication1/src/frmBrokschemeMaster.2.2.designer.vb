Partial Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

End Class
