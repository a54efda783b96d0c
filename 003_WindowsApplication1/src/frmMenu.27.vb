' Menu click handlers on the MDI parent open the DP, import/export, letter and report child forms.
' Most handlers first return silently for an "Investor" user. Many then ask
' CCMUtil.UserOptionAllow for the "DP" option and call getCscValues, before attaching the child to
' this form, showing it and disabling the clicked item. Several items reuse one default form
' instance, each writing its option code before Show, while items that build a new instance get a
' private copy. Report items open a fresh frmRptAll whose pnMenuIndex picks the report, and they
' leave their item enabled. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports TORVEDOR.zensatro
Imports TORVEDOR.zensatro.client
Imports Microsoft.VisualBasic
Imports System.Char
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Text.Json
Imports System.Net.Http.Headers
Imports Renci.SshNet
Imports CCMService.Common


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub MnuNACHRegEntry_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuNACHRegEntry.ItemClick
        ' Because of Option Compare Text, a UserType of "investor" or "INVESTOR" also exits here,
        ' before any permission check or form creation.
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        ' Only users granted the "DP" option get past this point; the menu name passed is empty,
        ' and a refusal ends the handler with nothing opened or disabled.
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        ' frmNACHregentry is the default instance; MdiParent is set before Show so the form opens
        ' inside this frame.
        frmNACHregentry.MdiParent = Me
        frmNACHregentry.Show()
        ' The item is disabled after Show, so a second click cannot open the form again while the
        ' item stays disabled.
        MnuNACHRegEntry.Enabled = False

    End Sub

    Private Sub mnuRemisierDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRemisierDetails.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        frmRemisierDetails.MdiParent = Me
        frmRemisierDetails.Show()
        mnuRemisierDetails.Enabled = False

    End Sub

    Private Sub mnuRptUtiUIDAuth_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptUtiUIDAuth.ItemClick

        ' A new frmRptAll is built per click, so several reports can be open at once, and this
        ' item is never disabled.
        Dim frmRptAllObj As New frmRptAll
        getCscValues()
        frmRptAllObj.MdiParent = Me
        ' pnMenuIndex 54 selects which report the shared report form presents; it is set before
        ' Show so it is in place when the form first appears.
        frmRptAllObj.pnMenuIndex = 54
        frmRptAllObj.Show()

    End Sub

    Private Sub mnuNomineeDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNomineeDetails.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        frmNomineeDtls.MdiParent = Me
        frmNomineeDtls.Show()
        mnuNomineeDetails.Enabled = False

    End Sub

    Private Sub mnuRptSHCILUcc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptSHCILUcc.ItemClick


        Dim frmRptAllObj As New frmRptAll
        getCscValues()
        frmRptAllObj.MdiParent = Me
        ' Same report form as mnuRptUtiUIDAuth, with index 55 instead of 54.
        frmRptAllObj.pnMenuIndex = 55
        frmRptAllObj.Show()

    End Sub

    Private Sub mnuPANReconciliation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPANReconciliation.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        ' frmImpExp is the one default instance that the PAN reconciliation, NACH response and
        ' scheme import items all open; the bulk demat POA item opens its own instance. Each item
        ' writes its own pcImpexpOption into that same object before Show, and each disables only
        ' its own menu item.
        frmImpExp.MdiParent = Me
        frmImpExp.pcImpexpOption = "UTI_PAN_RECO"
        frmImpExp.Show()
        mnuPANReconciliation.Enabled = False
    End Sub

    Private Sub mnuImpUTIBulkDematPOA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpUTIBulkDematPOA.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        ' Unlike the other frmImpExp items, this one builds a private instance, so another item's
        ' click cannot overwrite its option code.
        Dim frmImpExpObj As New frmImpExp
        frmImpExpObj.MdiParent = Me
        frmImpExpObj.pcImpexpOption = "Imp_UTI_CDSL_BULK_DEMAT_POA"
        frmImpExpObj.Show()
        mnuImpUTIBulkDematPOA.Enabled = False

    End Sub

    ''' <summary>
    ''' frmImpExpUtiCdslModification is shared in the same way by six items; the NSDL modification
    ''' item opens its own instance. Each writes its own pcImpExpOption into the single instance
    ''' before Show and disables only itself.
    ''' </summary>
    Private Sub mnuUTIcdslmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTIcdslmodification.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        ' getCscValues runs after the permission check and before the form is shown, so it is
        ' skipped when the user is refused.
        getCscValues()
        frmImpExpUtiCdslModification.MdiParent = Me
        frmImpExpUtiCdslModification.pcImpExpOption = "Imp_UTI_CDSL_MODIFICATION"
        frmImpExpUtiCdslModification.Show()
        mnuUTIcdslmodification.Enabled = False

    End Sub

    Private Sub mnuUTInsdlmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTInsdlmodification.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        getCscValues()
        ' A separate instance, so setting the NSDL option leaves the shared default instance used
        ' by the CDSL modification item untouched.
        Dim frmModificationObj As New frmImpExpUtiCdslModification
        frmModificationObj.MdiParent = Me
        frmModificationObj.pcImpExpOption = "Imp_UTI_NSDL_MODIFICATION"
        frmModificationObj.Show()
        mnuUTInsdlmodification.Enabled = False

    End Sub

    Private Sub mnuNACHExportDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNACHExportDetails.ItemClick
        ' This handler is gated only by the Investor check and does not call UserOptionAllow, like
        ' the daily email, BSE and NSE UCC export, stamp duty and dummy field items.
        If CCMUtil.UserType = "Investor" Then Exit Sub
        getCscValues()
        frmImpExpUtiCdslModification.MdiParent = Me
        ' The assignment replaces whatever option a previous item wrote into the shared instance;
        ' clicking BSE UCC export after this one, for example, leaves it holding
        ' "BSEUCC_EXPORT_MENU".
        frmImpExpUtiCdslModification.pcImpExpOption = "NACH_EXPORT_MENU"
        frmImpExpUtiCdslModification.Show()
        mnuNACHExportDetails.Enabled = False
    End Sub

    Private Sub mnuImpNACHResponse_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpNACHResponse.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        frmImpExp.MdiParent = Me
        frmImpExp.pcImpexpOption = "NACH_RESPONSE_MNU"
        frmImpExp.Show()
        mnuImpNACHResponse.Enabled = False

    End Sub

    Private Sub mnuDailyEmailDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDailyEmailDetails.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        getCscValues()
        frmDailyEmail.MdiParent = Me
        frmDailyEmail.Show()
        mnuDailyEmailDetails.Enabled = False
    End Sub

    Private Sub mnuDPSchemeDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPSchemeDetails.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        frmImpExp.MdiParent = Me
        frmImpExp.pcImpexpOption = "DP_SCHEME_IMPORT_MENU"
        frmImpExp.Show()
        mnuDPSchemeDetails.Enabled = False

    End Sub

    Private Sub mnuStockModifyLetter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuStockModifyLetter.ItemClick

        ' No user type or permission check precedes this letter setup handler.
        frmCreateLetterSetup.MdiParent = Me
        ' Index 24 is stored on the default frmCreateLetterSetup instance; the four letter items,
        ' including this one, are all disabled before Show.
        frmCreateLetterSetup.pnMenuIndex = 24
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuStockModifyLetter.Enabled = False

        frmCreateLetterSetup.Show()

    End Sub

    Private Sub mnuRptuserLoginDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptuserLoginDetails.ItemClick

        ' This report item calls no getCscValues, unlike the other two report items here; index 34
        ' picks the report.
        Dim frmRptAllObj As New frmRptAll
        frmRptAllObj.MdiParent = Me
        frmRptAllObj.pnMenuIndex = 34
        frmRptAllObj.Show()

    End Sub

    Private Sub mnuBSEUCCExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBSEUCCExport.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        getCscValues()
        frmImpExpUtiCdslModification.MdiParent = Me
        frmImpExpUtiCdslModification.pcImpExpOption = "BSEUCC_EXPORT_MENU"
        frmImpExpUtiCdslModification.Show()
        mnuBSEUCCExport.Enabled = False
    End Sub

    Private Sub mnuNSEUCCExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSEUCCExport.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        getCscValues()
        frmImpExpUtiCdslModification.MdiParent = Me
        frmImpExpUtiCdslModification.pcImpExpOption = "NSEUCC_EXPORT_MENU"
        frmImpExpUtiCdslModification.Show()
        mnuNSEUCCExport.Enabled = False
    End Sub

    Private Sub mnuStampDutyExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuStampDutyExport.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        getCscValues()
        frmImpExpUtiCdslModification.MdiParent = Me
        frmImpExpUtiCdslModification.pcImpExpOption = "STAMPDUTY_EXPORT_MENU"
        frmImpExpUtiCdslModification.Show()
        mnuStampDutyExport.Enabled = False
    End Sub

    Private Sub mnuDPRecoveryModule_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPRecoveryModule.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        getCscValues()
        ' The default FRMDPRECOVERY instance opens only after both checks and getCscValues have
        ' run.
        FRMDPRECOVERY.MdiParent = Me
        FRMDPRECOVERY.Show()
        mnuDPRecoveryModule.Enabled = False
    End Sub

    Private Sub mnuSetDummyFields_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSetDummyFields.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        getCscValues()
        frmSetDummyFields.MdiParent = Me
        frmSetDummyFields.Show()
        mnuSetDummyFields.Enabled = False
    End Sub

    Private Sub mnuSSLSMSFileExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSSLSMSFileExport.ItemClick
        If CCMUtil.UserType = "Investor" Then Exit Sub
        Dim vOptionName As String = "DP"
        Dim vMenuName As String = ""
        If Not CCMUtil.UserOptionAllow(vOptionName, vMenuName) Then Exit Sub
        getCscValues()
        ' Unlike the export items that share this form, this one also requires the DP option
        ' before getCscValues and Show.
        frmImpExpUtiCdslModification.MdiParent = Me
        frmImpExpUtiCdslModification.pcImpExpOption = "SSL_SMS_FILE_EXPORT_MENU"
        frmImpExpUtiCdslModification.Show()
        mnuSSLSMSFileExport.Enabled = False
    End Sub
End Class
