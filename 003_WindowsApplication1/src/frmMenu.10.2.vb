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

    Private Sub mnuExtraChargeMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExtraChargeMast.ItemClick
        MainformDisplay()
        ' This flag is module level and shared with other callers. It is cleared so the menu path
        ' does not inherit a value left set elsewhere.
        mbCalledFrombrokslabverify = False
        frmLanbeDexExtracharge.MdiParent = Me
        frmLanbeDexExtracharge.Show()
        mnuExtraChargeMast.Enabled = False
    End Sub

    Private Sub mnuTerminalBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTerminalBrok.ItemClick
        MainformDisplay()
        ' Both shared flags are cleared for the same reason before the plain menu path opens the
        ' form.
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDisplayTerminalBrok.MdiParent = Me
        frmDisplayTerminalBrok.Show()
        mnuTerminalBrok.Enabled = False
    End Sub

    Private Sub mnuOptWriterBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuOptWriterBrok.ItemClick
        MainformDisplay()
        frmDisplayOptionBrok.MdiParent = Me
        frmDisplayOptionBrok.Show()
        mnuOptWriterBrok.Enabled = False
    End Sub

End Class
