Imports System.IO
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

End Class
