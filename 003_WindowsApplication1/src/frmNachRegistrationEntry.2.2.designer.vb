Partial Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

End Class
