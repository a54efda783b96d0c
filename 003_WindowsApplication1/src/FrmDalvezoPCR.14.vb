' Adds to the form an enum of three modes numbered 0 to 2.
Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    Friend Enum PcrMode As Integer
        NewRequest = 0
        Modify = 1
        View = 2
    End Enum

End Class
