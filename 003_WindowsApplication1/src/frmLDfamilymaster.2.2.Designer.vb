Partial Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents lblapplychanges As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblinstitution As DevExpress.XtraEditors.LabelControl
End Class
