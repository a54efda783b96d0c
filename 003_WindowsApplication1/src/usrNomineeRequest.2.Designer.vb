Partial Class usrNomineeRequest
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
