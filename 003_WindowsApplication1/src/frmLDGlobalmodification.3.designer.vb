Partial Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm


End Class
