Imports DevExpress.XtraBars
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

End Class
