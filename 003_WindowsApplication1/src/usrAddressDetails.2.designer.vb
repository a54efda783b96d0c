Partial Class usrAddressDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
End Class
