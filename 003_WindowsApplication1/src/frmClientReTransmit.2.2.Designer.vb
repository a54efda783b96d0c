Partial Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
End Class
