Partial Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

End Class
