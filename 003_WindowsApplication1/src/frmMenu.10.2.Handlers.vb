Option Compare Text
Imports System
Imports DevExpress.XtraBars
Imports CCMAuthentication


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PicApexLogo_DoubleClick(sender As Object, e As EventArgs) Handles PicApexLogo.DoubleClick
        ' The flag is set before the form is shown, so it is already in place when frmVerifyPAN
        ' can read it.
        mbcalledfromlogo = True
        frmVerifyPAN.SetParam("", "frmClientMaster")
        frmVerifyPAN.Show()
    End Sub

End Class
