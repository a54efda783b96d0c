Option Compare Text
Imports System
Imports DevExpress.XtraBars
Imports CCMAuthentication


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuaddmodifylet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaddmodifylet.ItemClick
        ' frmComRptLet is one shared default instance behind the four letter items, so all four
        ' are disabled together. Otherwise a second item could overwrite pnMenuIndex on the form
        ' already open.
        frmComRptLet.MdiParent = Me

        ' pnMenuIndex is assigned before Show. It is 16 here and 17 in mnuRptRENRIZALet, both on the
        ' same form instance.
        frmComRptLet.pnMenuIndex = 16
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuRptRENRIZALet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptRENRIZALet.ItemClick
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 17
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub PicApexLogo_DoubleClick(sender As Object, e As EventArgs) Handles PicApexLogo.DoubleClick
        ' The flag is set before the form is shown, so it is already in place when frmVerifyPAN
        ' can read it.
        mbcalledfromlogo = True
        frmVerifyPAN.SetParam("", "frmClientMaster")
        frmVerifyPAN.Show()
    End Sub

End Class
