Partial Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm


End Class
