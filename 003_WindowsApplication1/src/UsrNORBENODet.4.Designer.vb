Partial Class UsrNORBENODet
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
