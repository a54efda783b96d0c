' Menu click handlers for the main DevExpress MDI form, each opening a screen from a ribbon or bar
' item. Most handlers follow one path: optional gates first, then optionally PrepareMdiChild, then
' the child form is parented to this form and shown, and finally the clicked item is often
' disabled. The gates are an early exit when pcUserType matches a decoded value and a
' pfGenericPasswordCheck keyed by a decoded menu name. Report items share frmRptAll and pick the
' report through pnMenuIndex. Some handlers use the VB default instance of a form, so repeated or
' related clicks reach the same object rather than a new one.
Option Compare Text
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports CCMBusiness.clsGenericLogin
Imports CCMBusiness.clsUtilities
Imports CCMBusiness.GeneralUtilities
Imports CCMBusiness.FrontOffice
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraSplashScreen
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' frmRptAll is a generic report host whose report is chosen only by pnMenuIndex, here 67. The
    ''' menu item stays enabled, so each click opens another independent report window.
    ''' </summary>
    Private Sub mnuBatchUccLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBatchUccLog.ItemClick
        PrepareMdiChild()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 67
        frm.Show()
    End Sub

    ''' <summary>
    ''' This handler has no user-type gate, password check or PrepareMdiChild call, and disabling
    ''' the item keeps a second copy from being opened from this menu.
    ''' </summary>
    Private Sub mnuREKYCReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuREKYCReport.ItemClick
        Dim frm As New frmREKYCMISReport
        frm.MdiParent = Me
        frm.Show()
        mnuREKYCReport.Enabled = False
    End Sub

    Private Sub mnuBulkComBranchChange_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBulkComBranchChange.ItemClick
        ' Because of Option Compare Text, this = is a case-insensitive comparison, so a user type
        ' differing only in letter case still exits here silently.
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim Result = True, lcMenuName As String = DecodeString(5960830), lcOutput As String = ""
        ' The decoded menu name selects which password rule pfGenericPasswordCheck applies. A
        ' False result returns before any form is touched or any menu state changes.
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        ' frmImpExpPanel is used through its type name, which is the VB default instance, so this
        ' and the other import/export handlers below reconfigure one shared panel. The option is
        ' assigned before Show, and Show raises Load the first time the form is displayed.
        frmImpExpPanel.MdiParent = Me
        frmImpExpPanel.pcImpexpOption = DecodeString(5072419)
        frmImpExpPanel.Show()
        mnuBulkComBranchChange.Enabled = False
    End Sub

    Private Sub mnuDeptClosingStageReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDeptClosingStageReport.ItemClick
        PrepareMdiChild()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 68
        frm.Show()
    End Sub

    Private Sub mnuUserEkyc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserEkyc.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        ' The user and admin eKYC handlers decode the same menu name, 5960875, so one password
        ' rule guards both panels.
        Dim Result = True, lcMenuName As String = DecodeString(5960875), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        Dim f As New frmEkycUserpanel
        f.MdiParent = Me
        f.Show()
        mnuUserEkyc.Enabled = False
    End Sub

    Private Sub mnuAdminEkyc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAdminEkyc.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim Result = True, lcMenuName As String = DecodeString(5960875), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        Dim f As New frmEkycAdminpanel
        f.MdiParent = Me
        f.Show()
        mnuAdminEkyc.Enabled = False
    End Sub

    Private Sub mnuEkycBrokerage_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEkycBrokerage.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim Result = True, lcMenuName As String = DecodeString(5960890), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        ' This is the default instance of frmBrokeragemaster, so showing it again after closing
        ' depends on how that instance was disposed.
        frmBrokeragemaster.MdiParent = Me
        frmBrokeragemaster.Show()
        mnuEkycBrokerage.Enabled = False
    End Sub

    Private Sub mnuEkyc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEkyc.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim Result = True, lcMenuName As String = DecodeString(5960917), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        ' Show raises Load on the first display before the next line runs, so code in Load sees
        ' the old pcComEkycstatus2. Only later reads see the value set here.
        frmEkycNewdesign.MdiParent = Me
        frmEkycNewdesign.Show()
        com0CombinedQueries.pcComEkycstatus2 = DecodeString(1796753)
        ' Both eKYC entry and eKYC view are disabled together, so after either one is opened,
        ' neither can be launched from the menu.
        mnuEkyc.Enabled = False
        mnuEkycView.Enabled = False
    End Sub

    Private Sub mnuAutoClientImportReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAutoClientImportReport.ItemClick
        PrepareMdiChild()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 69
        frm.Show()
        ' Unlike the frmRptAll handlers for indexes 67, 68, 71 and 72, this handler disables its
        ' item after opening report 69.
        mnuAutoClientImportReport.Enabled = False
    End Sub

    Private Sub mnuCIPImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCIPImport.ItemClick
        ' This import only has the user-type gate and no password check, and it calls
        ' PrepareMdiChild before reusing the shared frmImpExpPanel with a different option.
        If pcUserType = DecodeString(2193) Then Exit Sub
        PrepareMdiChild()
        frmImpExpPanel.MdiParent = Me
        frmImpExpPanel.pcImpexpOption = DecodeString(5072293)
        frmImpExpPanel.Show()
        mnuCIPImport.Enabled = False
    End Sub

    Private Sub mnuAutoCIPStatusReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAutoCIPStatusReport.ItemClick
        PrepareMdiChild()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 70
        frm.Show()
        mnuAutoCIPStatusReport.Enabled = False
    End Sub

    Private Sub mnuLdccmtomilesrpt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdccmtomilesrpt.ItemClick
        PrepareMdiChild()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 71
        frm.Show()
    End Sub

    Private Sub mnuEkycView_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEkycView.ItemClick
        ' The view has no user-type gate, so every user type reaches the password check.
        Dim Result = True, lcMenuName As String = DecodeString(5960932), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        frmEkycView.MdiParent = Me
        frmEkycView.Show()
        ' This writes the same shared pcComEkycstatus2 field as the eKYC entry handler but with a
        ' different decoded value, so whichever of the two ran last decides the value.
        com0CombinedQueries.pcComEkycstatus2 = DecodeString(5960949)
        mnuEkycView.Enabled = False
        mnuEkyc.Enabled = False
    End Sub

    Private Sub mnuEkycreport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEkycreport.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim frm As New frmEKYCMISReport
        frm.MdiParent = Me
        frm.Show()
        mnuEkycreport.Enabled = False

    End Sub

    Private Sub mnuwebconfig_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuwebconfig.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        ' No MdiParent is set, so this form opens as a separate top-level window instead of inside
        ' the MDI client area.
        Dim frm As New frmldwebconfig
        frm.Show()
        mnuwebconfig.Enabled = False
    End Sub

    Private Sub mnuexpincome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuexpincome.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim frm As New frmExpincome
        frm.MdiParent = Me
        frm.Show()
        mnuexpincome.Enabled = False

    End Sub

    Private Sub mnuNSDLBOIDimport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLBOIDimport.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        ' A successful check retargets the shared frmImpExpPanel, so any earlier option assigned
        ' by another handler is replaced on that same instance.
        Dim Result = True, lcMenuName As String = DecodeString(5960966), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        frmImpExpPanel.MdiParent = Me
        frmImpExpPanel.pcImpexpOption = DecodeString(5073008)
        frmImpExpPanel.Show()
        mnuNSDLBOIDimport.Enabled = False
    End Sub

    ''' <summary>
    ''' The item is disabled once the dashboard opens, and a separate handler below opens
    ''' frmdashboard with no user-type gate.
    ''' </summary>
    Private Sub mnudashboard_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudashboard.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        Dim frm As New frm_dashboard_new
        frm.MdiParent = Me
        frm.Show()
        mnudashboard.Enabled = False
    End Sub
    Private Sub mnuPMLAREPORT_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPMLAREPORT.ItemClick
        Dim frm As New frmPMLAReport
        frm.MdiParent = Me
        frm.Show()
        mnuPMLAREPORT.Enabled = False
    End Sub
    Private Sub mnucbtsreport1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucbtsreport1.ItemClick
        PrepareMdiChild()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 72
        frm.Show()
    End Sub

    Private Sub mnudashboardnew_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudashboardnew.ItemClick
        Dim frm As New frmdashboard
        frm.MdiParent = Me
        frm.Show()
        mnudashboardnew.Enabled = False
    End Sub

    Private Sub mnuclientintimation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclientintimation.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        ' The item is never disabled, so each click creates and shows another notification window.
        Dim frm As New FrmClientIntimation
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnuClientnamechange_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientnamechange.ItemClick
        ' Like the notification handler, this one leaves its item enabled and opens a fresh
        ' instance on each click.
        If pcUserType = DecodeString(2193) Then Exit Sub

        Dim frm As New frmNameChangedDetails
        frm.MdiParent = Me
        frm.Show()

    End Sub

    Private Sub mnuboholderdeleteverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuboholderdeleteverify.ItemClick
        If pcUserType = DecodeString(2193) Then Exit Sub
        ' camsreq is not declared locally, so this assignment updates a member of the form that
        ' other code may read.
        camsreq = checkCamsTypeReq()
        ' The result is compared with the same decoded value as the user-type gate, but here any
        ' other value exits. With Option Compare Text, that comparison ignores case.
        If camsreq <> DecodeString(2193) Then Exit Sub
        ' The 'N'c argument is a Char literal. The form opens only when ParticularSegmentCheck
        ' returns True for the decoded segment.
        If ParticularSegmentCheck(DecodeString(1142779), "N"c) Then
            PrepareMdiChild()
            frmboholderdeleteVerify.MdiParent = Me
            frmboholderdeleteVerify.Show()
            ' This disables two other menu items, VerifyInfi and clverifyforretransm, rather than
            ' mnuboholderdeleteverify, so this item itself can still be clicked.
            VerifyInfi.Enabled = False
            clverifyforretransm.Enabled = False

        Else
            ' This Exit Sub is the same as falling through to End Sub, so a failed segment check
            ' simply does nothing.
            Exit Sub
        End If
    End Sub

    Private Sub mnuCdslholderchange_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCdslholderchange.ItemClick
        Dim frm As New frmcdslholdermove
        frm.MdiParent = Me
        frm.Show()
        mnuCdslholderchange.Enabled = False
    End Sub

    Private Sub mnuExpCDSLDeleteHolder_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExpCDSLDeleteHolder.ItemClick
        PrepareMdiChild()
        ' ExpCDSLDeleteHold is also used as a default instance, and its export option is set
        ' before Show, as with frmImpExpPanel.
        ExpCDSLDeleteHold.MdiParent = Me
        ExpCDSLDeleteHold.pcImpExpOption = DecodeString(4946151)
        ExpCDSLDeleteHold.Show()
        mnuExpCDSLDeleteHolder.Enabled = False
    End Sub

    Private Sub mnulocationmismatch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulocationmismatch.ItemClick
        ' A new report instance is created on each click, and only disabling the menu item
        ' prevents duplicates.
        Dim Frm As New frmLocationMismatchReport
        Frm.MdiParent = Me
        Frm.Show()
        mnulocationmismatch.Enabled = False
    End Sub

    Private Sub mnubrokletter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubrokletter.ItemClick
        ' The special brokerage letter handler below follows the same pattern with
        ' frmKsSpeBrokReport and its own menu item.
        Dim frmBrokletter As New frmKsBrokReport
        frmBrokletter.MdiParent = Me
        frmBrokletter.Show()
        mnubrokletter.Enabled = False

    End Sub

    Private Sub mnuExpGNSFiles_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExpGNSFiles.ItemClick
        Dim Frm As New frmGNSFileExport
        Frm.MdiParent = Me
        Frm.Show()
        mnuExpGNSFiles.Enabled = False
    End Sub

    Private Sub mnuAutoprocessStatusReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAutoprocessStatusReport.ItemClick
        Dim Frm As New frmAutoProcessReport
        Frm.MdiParent = Me
        Frm.Show()
        mnuAutoprocessStatusReport.Enabled = False
    End Sub

    Private Sub mnuUCCConsentSetting_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUCCConsentSetting.ItemClick
        Dim Frm As New frmUCCConsentSetting
        Frm.MdiParent = Me
        Frm.Show()
        mnuUCCConsentSetting.Enabled = False
    End Sub

    Private Sub mnuNRISplitAccount_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNRISplitAccount.ItemClick
        ' Like the other report and settings launchers here, this one has no gate and relies on
        ' disabling its item.
        Dim Frm As New frmNRISplitAccount
        Frm.MdiParent = Me
        Frm.Show()
        mnuNRISplitAccount.Enabled = False
    End Sub

    Private Sub mnuspebrokletter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuspebrokletter.ItemClick
        Dim frmBrokletter As New frmKsSpeBrokReport
        frmBrokletter.MdiParent = Me
        frmBrokletter.Show()
        mnuspebrokletter.Enabled = False
    End Sub

    Private Sub mnuMarkUnmarkMinBroke_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMarkUnmarkMinBroke.ItemClick
        ' There is a password check but no user-type gate, so the pcUserType that blocks other
        ' handlers still reaches this one.
        Dim Result = True, lcMenuName As String = DecodeString(5960999), lcOutput As String = ""
        Result = pfGenericPasswordCheck(lcMenuName, lcOutput)
        If Result = False Then
            Exit Sub
        End If
        ' PrepareMdiChild runs only after the password check passes, so a rejected attempt leaves
        ' the open child windows as they were.
        PrepareMdiChild()
        frmImpExpPanel.MdiParent = Me
        frmImpExpPanel.pcImpexpOption = DecodeString(5070858)
        frmImpExpPanel.Show()
        mnuMarkUnmarkMinBroke.Enabled = False
    End Sub

End Class
