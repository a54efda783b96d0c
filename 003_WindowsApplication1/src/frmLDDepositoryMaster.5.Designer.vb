Partial Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

End Class
