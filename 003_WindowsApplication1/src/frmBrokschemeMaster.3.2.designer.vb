Partial Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event frmEdit As frmEditEventHandler
End Class
