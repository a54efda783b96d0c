Option Compare Text
Imports System
Imports DevExpress.XtraBars
Imports CCMAuthentication

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PicApexLogo_MouseHover(sender As Object, e As EventArgs) Handles PicApexLogo.MouseHover
        ' The cursor is set on the whole form, not on the logo. MouseLeave puts back the arrow,
        ' not whatever cursor was there before.
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PicApexLogo_MouseLeave(sender As Object, e As EventArgs) Handles PicApexLogo.MouseLeave
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub mnukraexportincdslformat_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnukraexportincdslformat.Disposed

    End Sub

    Private Sub mnuldfamily_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldfamily.ItemClick
        MainformDisplay()
        frmLDfamilymaster.MdiParent = Me
        frmLDfamilymaster.Show()
        mnuldfamily.Enabled = False
    End Sub

    Private Sub mnurptduplicatemobile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptduplicatemobile.ItemClick
        ' A new frmcomrpt is created on each click and the item is not disabled, so several copies
        ' of this report can be open at once.
        Dim lcCCMRpt As New frmcomrpt()
        lcCCMRpt.MdiParent = Me
        lcCCMRpt.pnMenuIndex = 24
        lcCCMRpt.Show()
    End Sub

    Private Sub mnurptduplicateemail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptduplicateemail.ItemClick
        ' Same as the duplicate-mobile report: a fresh instance per click, with index 25.
        Dim lcCCMRpt As New frmcomrpt()
        lcCCMRpt.MdiParent = Me
        lcCCMRpt.pnMenuIndex = 25
        lcCCMRpt.Show()
    End Sub

    Private Sub mnuRptInventory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptInventory.ItemClick
        Dim lcCCMRpt As New frmRptAll()
        lcCCMRpt.MdiParent = Me
        lcCCMRpt.pnMenuIndex = 26
        lcCCMRpt.Show()
    End Sub

End Class
