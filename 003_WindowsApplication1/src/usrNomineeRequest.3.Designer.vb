Partial Class usrNomineeRequest
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
End Class
