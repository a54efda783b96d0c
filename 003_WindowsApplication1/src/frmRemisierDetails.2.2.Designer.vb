Partial Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
End Class
