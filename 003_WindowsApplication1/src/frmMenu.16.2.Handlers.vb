Option Compare Text
Imports CCMService.Entity
Imports LdSchil
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    End Sub

    End Sub

End Class
