Partial Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents ctxtSetRolesUserID As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtReEnterPassword As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtPassword As DevExpress.XtraEditors.TextEdit
End Class
