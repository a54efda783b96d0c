Partial Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

End Class
