' Partial DevExpress form declaring two private events, raised and handled only inside this class.
Partial Class FrmldBranchCtclLimit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event Saving As SaveEventHandler
    Private Event Called As CalledEventHandler

End Class
