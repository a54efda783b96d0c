Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuEvlaliaWelcome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEvlaliaWelcome.ItemClick
        ' All four letter entries share the default frmComRptLet instance and set its pnMenuIndex,
        ' so they are disabled together. Otherwise another entry could change the index of the
        ' open letter form.
        frmComRptLet.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.pnMenuIndex = 14
        frmComRptLet.Show()
    End Sub

    Private Sub mnuNORBENOWelcomeOnlineOffline_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 13
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

End Class
