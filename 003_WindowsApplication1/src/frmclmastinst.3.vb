Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports CCMService.Authentication


Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

End Class
