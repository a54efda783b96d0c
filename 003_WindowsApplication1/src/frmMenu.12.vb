' Handles menu-bar clicks on the main MDI window, with each click opening one child screen. Most
' handlers follow the same path: return at once when g_EXEName equals "RIA", call
' CheckRijectFileCount, make this form the screen's MdiParent, show it, and disable the clicked
' item so it cannot launch that screen again while it stays disabled. Several broking handlers
' first clear the shared flags BrokServiceAccessflg and ConservativeServiceAccessflg. The
' welcome-letter handler instead passes a menu index to frmWelcome. Option Compare Text makes
' every string = in this file, including the "RIA" test, compare as text without regard to letter
' case.
Option Compare Text

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuFormtrackerforreceipt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFormtrackerforreceipt.ItemClick
        ' Because of Option Compare Text, "ria" or "Ria" also match here, and the handler exits
        ' before any check runs or any form is touched.
        If g_EXEName = "RIA" Then
            Exit Sub
        End If

        ' Called before the screen is attached and shown, so whatever it does happens on each
        ' click that gets past the RIA test.
        CheckRijectFileCount()
        ' Setting MdiParent before Show makes the screen open inside this window rather than as a
        ' separate top-level window.
        frmFormTrackerForReceipt.MdiParent = Me
        frmFormTrackerForReceipt.Show()
        ' The item is disabled only after Show returns, so if anything above throws, the item
        ' stays enabled and the user can click it again.
        mnuFormtrackerforreceipt.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this one never disables its item, so each later click repeats
    ''' CheckRijectFileCount and calls Show again through frmUpdate.
    ''' </summary>
    Private Sub mnuhelpupdates_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuhelpupdates.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        Else
            CheckRijectFileCount()
            frmUpdate.MdiParent = Me
            frmUpdate.Show()
        End If
    End Sub

    Private Sub mnuldrefmast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldrefmast.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If

        CheckRijectFileCount()
        frmReferanceMaster.MdiParent = Me
        frmReferanceMaster.Show()
        mnuldrefmast.Enabled = False
    End Sub

    Private Sub mnuInOutMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInOutMaster.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If

        CheckRijectFileCount()
        Frmldclient1.MdiParent = Me
        Frmldclient1.Show()
        mnuInOutMaster.Enabled = False
    End Sub

    Private Sub mnucarryBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucarryBrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        ' Both service-access flags are cleared before the screen is shown, so it starts from
        ' False whatever an earlier screen left in them; the delivery, jobber and turnover
        ' handlers below do the same.
        BrokServiceAccessflg = False
        ConservativeServiceAccessflg = False
        frmCrry.MdiParent = Me
        frmCrry.Show()
        mnucarryBrok.Enabled = False
    End Sub


    Private Sub mnuDelBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDelBrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        BrokServiceAccessflg = False
        ConservativeServiceAccessflg = False
        frmDelBrokModify.MdiParent = Me
        frmDelBrokModify.Show()
        mnuDelBrok.Enabled = False
    End Sub

    Private Sub mnuJobBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuJobBrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        BrokServiceAccessflg = False
        ConservativeServiceAccessflg = False
        frmJobberModify.MdiParent = Me
        frmJobberModify.Show()
        mnuJobBrok.Enabled = False
    End Sub

    Private Sub mnuTurnoverBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTurnoverBrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        BrokServiceAccessflg = False
        ConservativeServiceAccessflg = False
        frmTurnoverBrok.MdiParent = Me
        frmTurnoverBrok.Show()
        mnuTurnoverBrok.Enabled = False
    End Sub

    Private Sub mnulddefaultfamilysetting_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulddefaultfamilysetting.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldfdsdp.MdiParent = Me
        frmldfdsdp.Show()
        mnulddefaultfamilysetting.Enabled = False
    End Sub

    ''' <summary>
    ''' frmClosingScripBroking is shown without touching either service-access flag.
    ''' </summary>
    Private Sub mnuclscripbrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclscripbrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmClosingScripBroking.MdiParent = Me
        frmClosingScripBroking.Show()
        mnuclscripbrok.Enabled = False
    End Sub

    Private Sub mnuConScripBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuConScripBrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        ' Only ConservativeServiceAccessflg is cleared here, so BrokServiceAccessflg keeps
        ' whatever value it already had when this screen opens.
        ConservativeServiceAccessflg = False
        frmScripBrok.MdiParent = Me
        frmScripBrok.Show()
        mnuConScripBrok.Enabled = False
    End Sub

    Private Sub mnuldBankModification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBankModification.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldbankmodify.MdiParent = Me
        frmldbankmodify.Show()
        mnuldBankModification.Enabled = False
    End Sub

    Private Sub mnuldzonal_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldzonal.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldzonal.MdiParent = Me
        frmldzonal.Show()
        mnuldzonal.Enabled = False
    End Sub

    ''' <summary>
    ''' There is no RIA test and no CheckRijectFileCount call here, so this handler runs the same
    ''' way for every g_EXEName value.
    ''' </summary>
    Private Sub mnumodificationLet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumodificationLet.ItemClick
        frmWelcome.MdiParent = Me
        ' Four welcome-letter items are disabled together, not just the clicked one, so none of
        ' the four can be clicked again until something re-enables them.
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        ' The index is assigned before Show, so any code that runs while frmWelcome is being shown
        ' already sees 15.
        frmWelcome.pnMenuIndex = 15
        frmWelcome.Show()
    End Sub

    Private Sub mnuCDSLCharges_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLCharges.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmCdslCharges.MdiParent = Me
        frmCdslCharges.Show()
        mnuCDSLCharges.Enabled = False
    End Sub

    Private Sub mnuldregion_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldregion.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldregion.MdiParent = Me
        frmldregion.Show()
        mnuldregion.Enabled = False
    End Sub

    Private Sub mnuldteamleader_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldteamleader.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldteamleader.MdiParent = Me
        frmldteamleader.Show()
        mnuldteamleader.Enabled = False
    End Sub


    Private Sub mnulddealer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulddealer.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmlddealer.MdiParent = Me
        frmlddealer.Show()
        mnulddealer.Enabled = False
    End Sub

    Private Sub mnuldbankmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldbankmaster.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmBankMaster.MdiParent = Me
        frmBankMaster.Show()
        mnuldbankmaster.Enabled = False
    End Sub

    Private Sub mnuldbranchmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldbranchmaster.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldbranchmaster.MdiParent = Me
        frmldbranchmaster.Show()
        mnuldbranchmaster.Enabled = False
    End Sub

    Private Sub mnuwatermark_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuwatermark.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If

        ' This handler skips CheckRijectFileCount and goes straight from the RIA test to attaching
        ' and showing frmwatermark.
        frmwatermark.MdiParent = Me
        frmwatermark.Show()
        mnuwatermark.Enabled = False
    End Sub

    Private Sub mnunsdlcharges_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlcharges.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmnsdlcharges.MdiParent = Me
        frmnsdlcharges.Show()
        mnunsdlcharges.Enabled = False
    End Sub

    ''' <summary>
    ''' frmOptWriterBrok opens without resetting the service-access flags, unlike the carry,
    ''' delivery, jobber and turnover broking handlers above.
    ''' </summary>
    Private Sub mnuOptWriterBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuOptWriterBrok.ItemClick
        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmOptWriterBrok.MdiParent = Me
        frmOptWriterBrok.Show()
        mnuOptWriterBrok.Enabled = False
    End Sub

    Private Sub mnuldfamily_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldfamily.ItemClick

        If g_EXEName = "RIA" Then
            Exit Sub
        End If
        CheckRijectFileCount()
        frmldfamily.MdiParent = Me
        frmldfamily.Show()
        ' Disabling comes last, matching the other master-screen handlers, so a failure while
        ' showing frmldfamily leaves the item usable.
        mnuldfamily.Enabled = False
    End Sub

End Class
