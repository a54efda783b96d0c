Partial Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

End Class
