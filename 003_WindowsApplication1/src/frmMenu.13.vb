' Click handlers on this MDI parent menu form that open child screens, mostly in one sequence:
' return early when gblnToolOption equals ENABLE_MENUS, call fun_open_updates, make the child an
' MDI child of this form, show it, then disable the menu item that opened it. Single screens are
' the shared default instance of each form, so disabling the item keeps that instance from being
' re-shown or reconfigured from the menu. Report items instead create a new frmRptAll on each
' click and stay enabled. Some items first require fun_open_password to succeed, and values such
' as pnMenuIndex, pcImpExpOption and global flags are set before Show. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports CCMService.CCMServiceClient
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports DevExpress.XtraPrinting
Imports System.Net.Mail
Imports System.Security.Cryptography.HashAlgorithm
Imports Microsoft.Win32


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Unlike most handlers here, this one does not call fun_open_updates before showing its form.
    ''' </summary>
    Private Sub mnucytevoaudit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucytevoaudit.ItemClick
        ' When gblnToolOption equals ENABLE_MENUS the click does nothing, so the form is not
        ' opened and the item is not disabled; the same guard starts most handlers below.
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        frmAccountBrokerageAudit.MdiParent = Me
        frmAccountBrokerageAudit.Show()
        ' Disabling after Show means a second click cannot show the same default instance again;
        ' the item stays disabled until other code enables it.
        mnucytevoaudit.Enabled = False
    End Sub

    Private Sub mnucheckupdates_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucheckupdates.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        ' fun_open_updates is called before the child form is attached and shown, so it finishes
        ' before the form loads.
        fun_open_updates()
        frmAccountUpdate.MdiParent = Me
        frmAccountUpdate.Show()
        mnucheckupdates.Enabled = False

    End Sub

  
    Private Sub mnuldglobalmodification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldglobalmodification.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        frmAccountGlobalUpdates.MdiParent = Me
        frmAccountGlobalUpdates.Show()
        mnuldglobalmodification.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the shared form in mode 16; unlike most handlers, no ENABLE_MENUS guard or
    ''' fun_open_updates call runs first.
    ''' </summary>
    Private Sub mnuaddmodifylet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaddmodifylet.ItemClick
        frmMultiTaskRENRIZA.MdiParent = Me
        ' frmMultiTaskRENRIZA is a single shared default instance serving all four items. Both this
        ' handler and mnuRptRENRIZALet disable all four so it cannot be reopened in a different mode.
        ' pnMenuIndex 16 or 17 is set before Show so it is in place when the form loads.
        frmMultiTaskRENRIZA.pnMenuIndex = 16
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmMultiTaskRENRIZA.Show()
    End Sub
    Private Sub mnuSMSSetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSMSSetting.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        Dim strPassWord As String = System.Configuration.ConfigurationManager.AppSettings("MenuScreenPassword")
        Dim strPassWordRes As String = ""
        ' The expected password is read from the MenuScreenPassword app setting; if
        ' fun_open_password returns False the handler stops before fun_open_updates runs or any
        ' form is shown.
        If fun_open_password(strPassWord, strPassWordRes) = False Then Exit Sub
        fun_open_updates()
        frmFoSMSSetting.MdiParent = Me
        frmFoSMSSetting.Show()
        mnuSMSSetting.Enabled = False
    End Sub
    Private Sub mnuAddressMast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAddressMast.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        frmFoAddressMaster.MdiParent = Me
        frmFoAddressMaster.Show()
        mnuAddressMast.Enabled = False
    End Sub
    Private Sub mnuSendSMS_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSendSMS.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        Dim strPassWord As String = System.Configuration.ConfigurationManager.AppSettings("MenuScreenPassword")
        Dim strPassWordRes As String = ""
        ' Same password gate as mnuSMSSetting: the send screen opens only after fun_open_password
        ' returns True.
        If fun_open_password(strPassWord, strPassWordRes) = False Then Exit Sub

        fun_open_updates()
        frmFoSendSms.MdiParent = Me
        frmFoSendSms.Show()
        mnuSendSMS.Enabled = False
    End Sub

    Private Sub mnurptduplicatemobile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptduplicatemobile.ItemClick

        ' A new frmRptAll is created on each click, so several report windows can be open at once,
        ' and this menu item is never disabled.
        Dim frmOpenSubMenu As New frmRptAll
        frmOpenSubMenu.MdiParent = Me
        ' pnMenuIndex 24 is assigned before Show so the value is in place when the form loads; the
        ' duplicate-email and inventory report items use 25 and 26 on their own instances.
        frmOpenSubMenu.pnMenuIndex = 24
        frmOpenSubMenu.Show()

    End Sub

    Private Sub mnurptduplicateemail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptduplicateemail.ItemClick

        ' Separate instance from the duplicate-mobile report, differing only in pnMenuIndex 25.
        Dim frmOpenSubMenu As New frmRptAll
        frmOpenSubMenu.MdiParent = Me
        frmOpenSubMenu.pnMenuIndex = 25
        frmOpenSubMenu.Show()

    End Sub

    Private Sub mnuforminventory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuforminventory.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        FrmFoInvPurchaseRcvd.MdiParent = Me
        FrmFoInvPurchaseRcvd.Show()
        mnuforminventory.Enabled = False
    End Sub

    ''' <summary>
    ''' Double-clicking the logo sets gblnNewDay before frmProcess is configured and shown, so the
    ''' flag is already True when that form starts; no MdiParent is set, so frmProcess opens as a
    ''' separate top-level window.
    ''' </summary>
    Private Sub PicApexLogo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicApexLogo.DoubleClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        gblnNewDay = True
        frmProcess.SetParam("", "XMESEE")
        frmProcess.Show()
    End Sub

    Private Sub mnuRptInventory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptInventory.ItemClick
        ' No ENABLE_MENUS guard applies to this report item, matching the other frmRptAll
        ' handlers.
        Dim frmOpenSubMenu As New frmRptAll
        frmOpenSubMenu.MdiParent = Me
        frmOpenSubMenu.pnMenuIndex = 26
        frmOpenSubMenu.Show()

    End Sub

    Private Sub mnuSetupAccounts_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSetupAccounts.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        frmFoAccounts.MdiParent = Me
        frmFoAccounts.Show()
        mnuSetupAccounts.Enabled = False
    End Sub

    Private Sub mnuRptRENRIZALet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptRENRIZALet.ItemClick
        frmMultiTaskRENRIZA.MdiParent = Me
        ' Same shared instance as mnuaddmodifylet but set to mode 17; the same four items are
        ' disabled whichever of the two opens it.
        frmMultiTaskRENRIZA.pnMenuIndex = 17
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmMultiTaskRENRIZA.Show()
    End Sub
    Private Sub mnuExtraChargeMast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExtraChargeMast.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        ' gblnSes is cleared before Show, so anything the form reads while loading sees False.
        gblnSes = False
        frmFoExtraCharge.MdiParent = Me
        frmFoExtraCharge.Show()
        mnuExtraChargeMast.Enabled = False
    End Sub

    Private Sub mnuTerminalBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTerminalBrok.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        ' Both gblnCM and gblnSes are cleared before Show, so the form sees them as False when it
        ' loads.
        gblnCM = False
        gblnSes = False
        frmFoTerminalBrokerage.MdiParent = Me
        frmFoTerminalBrokerage.Show()
        mnuTerminalBrok.Enabled = False
    End Sub

    Private Sub PicApexLogo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicApexLogo.MouseHover
        ' Me.Cursor changes the cursor over the whole form, not only the logo; MouseHover fires
        ' only after the pointer rests, so the hand appears after a short delay.
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PicApexLogo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicApexLogo.MouseLeave
        ' Restores the arrow for the whole form once the pointer leaves the logo.
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub mnuldproduct_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldproduct.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        frmFoProducts.MdiParent = Me
        frmFoProducts.Show()
        mnuldproduct.Enabled = False
        Exit Sub
    End Sub

    Private Sub mnukraexportincdslformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportincdslformat.ItemClick
       
        ' Any exception from the password prompt, fun_open_updates or showing the form is passed
        ' with this form to fun_set_error_Catch instead of leaving the click event.
        Try
            If gblnToolOption = ENABLE_MENUS Then Exit Sub
            Dim strPassWord As String = System.Configuration.ConfigurationManager.AppSettings("MenuScreenPassword")
            Dim strPassWordRes As String = "neena"
            If fun_open_password(strPassWord, strPassWordRes) = False Then Exit Sub
            fun_open_updates()
            frmImporterExporter.MdiParent = Me
            ' pcImpExpOption selects the export mode of the shared frmImporterExporter and is set
            ' before Show; the NSDL item writes a different value to the same instance.
            frmImporterExporter.pcImpExpOption = "KRAEXPORTATEMPLATEINDSFORMAT"
            frmImporterExporter.Show()

            mnukraexportincdslformat.Enabled = False
            Exit Sub
        Catch ex As Exception
            Dim objError As Exception = ex
            fun_set_error_Catch(objError, Me)
        End Try
    End Sub

    Private Sub mnukraexportinnsdlformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportinnsdlformat.ItemClick
        ' Same flow as the CDSL export handler, differing only in the pcImpExpOption value, and it
        ' disables only its own menu item.
        Try
            If gblnToolOption = ENABLE_MENUS Then Exit Sub

            Dim strPassWord As String = System.Configuration.ConfigurationManager.AppSettings("MenuScreenPassword")
            Dim strPassWordRes As String = "neena"
            If fun_open_password(strPassWord, strPassWordRes) = False Then Exit Sub
            fun_open_updates()

            frmImporterExporter.MdiParent = Me
            frmImporterExporter.pcImpExpOption = "KRAEXPORTATEMPLATEINNSDLFORMAT"
            frmImporterExporter.Show()

            mnukraexportinnsdlformat.Enabled = False
            Exit Sub
        Catch ex As Exception
            Dim objError As Exception = ex
            fun_set_error_Catch(objError, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the common guard, fun_open_updates, show and disable sequence with the shared
    ''' frmUserMenuSettings instance.
    ''' </summary>
    Private Sub mnuUserMenuSetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserMenuSetting.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        frmUserMenuSettings.MdiParent = Me
        frmUserMenuSettings.Show()
        mnuUserMenuSetting.Enabled = False
    End Sub

    ''' <summary>
    ''' Same sequence for the role screen; its item is disabled independently of the menu settings
    ''' item.
    ''' </summary>
    Private Sub mnuuserrole_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuserrole.ItemClick
        If gblnToolOption = ENABLE_MENUS Then Exit Sub
        fun_open_updates()
        frmFoUserRole.MdiParent = Me
        frmFoUserRole.Show()
        mnuuserrole.Enabled = False
    End Sub

 
End Class
