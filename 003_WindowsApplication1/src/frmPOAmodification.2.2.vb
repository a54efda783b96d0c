Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm

End Class
