Partial Class frmLDBankMaster
    Inherits FrmLdBase

    Friend WithEvents ctxtCity As DevExpress.XtraEditors.TextEdit
End Class
