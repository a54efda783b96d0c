Partial Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents cmbSeries As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Cmdlg As System.Windows.Forms.OpenFileDialog
End Class
