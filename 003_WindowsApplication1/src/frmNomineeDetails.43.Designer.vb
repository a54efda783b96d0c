Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

End Class
