' Menu click handlers for the MDI parent form frmMenu, each opening a child window with this form
' as MdiParent, usually after calling MainformDisplay. Most handlers show a form referenced by
' name rather than created with New, then disable their own menu item so that window is not opened
' again from it. The report items build a new form per click and leave their item enabled. Some
' paths first ask Checkrole with a permission key and stop quietly when it fails, and the two
' export items also require gCompanyinfo(16) to match a fixed list of codes.
Option Compare Text
Imports System
Imports DevExpress.XtraBars
Imports CCMAuthentication

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Most handlers below follow this pattern: MainformDisplay runs first, the form gets this form
    ''' as MdiParent and is shown, and the item is disabled last so a second click cannot show it
    ''' again.
    ''' </summary>
    Private Sub mnunsdlcharges_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlcharges.ItemClick
        MainformDisplay()
        FrmNSDLCharges.MdiParent = Me
        FrmNSDLCharges.Show()
        mnunsdlcharges.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets the cursor of the whole form, not only of the picture, while the pointer is over
    ''' PicApexLogo; MouseLeave puts the arrow back.
    ''' </summary>
    Private Sub PicApexLogo_MouseHover(sender As Object, e As EventArgs) Handles PicApexLogo.MouseHover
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
        ' A new frmcomrpt is built on each click, so the menu item stays enabled and several
        ' report windows can be open at once; pnMenuIndex is set before Show, 24 here and 25 for
        ' the duplicate email item.
        Dim lcCCMRpt As New frmcomrpt()
        lcCCMRpt.MdiParent = Me
        lcCCMRpt.pnMenuIndex = 24
        lcCCMRpt.Show()
    End Sub

    Private Sub mnurptduplicateemail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptduplicateemail.ItemClick
        Dim lcCCMRpt As New frmcomrpt()
        lcCCMRpt.MdiParent = Me
        lcCCMRpt.pnMenuIndex = 25
        lcCCMRpt.Show()
    End Sub

    Private Sub mnuRptInventory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptInventory.ItemClick
        ' Uses frmRptAll rather than frmcomrpt, with pnMenuIndex 26, and again opens one new
        ' window per click.
        Dim lcCCMRpt As New frmRptAll()
        lcCCMRpt.MdiParent = Me
        lcCCMRpt.pnMenuIndex = 26
        lcCCMRpt.Show()
    End Sub
    Private Sub mnuRptRENRIZALet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptRENRIZALet.ItemClick
        ' frmComRptLet is shared with mnuaddmodifylet. This path skips MainformDisplay and
        ' disables all four related items, not just its own, so none of them can reach the form
        ' while it is in use.
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 17
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuExtraChargeMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExtraChargeMast.ItemClick
        MainformDisplay()
        ' The shared flag is cleared before Show so that a value set earlier does not carry into
        ' this opening.
        mbCalledFrombrokslabverify = False
        frmLanbeDexExtracharge.MdiParent = Me
        frmLanbeDexExtracharge.Show()
        mnuExtraChargeMast.Enabled = False
    End Sub

    Private Sub mnuTerminalBrok_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTerminalBrok.ItemClick
        MainformDisplay()
        ' Both flags are cleared before Show, for the same reason as in mnuExtraChargeMast.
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


    Private Sub mnucheckupdates_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucheckupdates.ItemClick
        MainformDisplay()
        frmCheckUpdates.MdiParent = Me
        frmCheckUpdates.Show()
        mnucheckupdates.Enabled = False
    End Sub

    Private Sub mnuldglobalmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldglobalmodification.ItemClick
        MainformDisplay()
        frmLDGlobalmodification.MdiParent = Me
        frmLDGlobalmodification.Show()
        mnuldglobalmodification.Enabled = False
    End Sub

    Private Sub mnuaddmodifylet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaddmodifylet.ItemClick
        frmComRptLet.MdiParent = Me

        ' pnMenuIndex is assigned before Show. It is 16 here and 17 in mnuRptRENRIZALet, both on the
        ' same form instance.
        frmComRptLet.pnMenuIndex = 16
        ' Disables the same four items as mnuRptRENRIZALet, so the other path cannot reassign
        ' pnMenuIndex on the form once one of them has opened it.
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuSMSSetting_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSMSSetting.ItemClick
        Dim lcCAN As String = "SMSSetting"
        Dim lcDisplayname As String = ""

        ' Checkrole receives a permission key and a display name. On False the handler returns
        ' before MainformDisplay, so nothing opens and the item stays enabled.
        If Not Checkrole(lcCAN, lcDisplayname) Then
            Exit Sub
        End If

        MainformDisplay()
        frmSMSSetting.MdiParent = Me
        frmSMSSetting.Show()
        mnuSMSSetting.Enabled = False
    End Sub

    Private Sub mnuSendSMS_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSendSMS.ItemClick
        Dim lcCAN As String = "SendSMS"
        Dim lcDisplayname As String = ""

        ' Same gate as mnuSMSSetting, using the key SendSMS.
        If Not Checkrole(lcCAN, lcDisplayname) Then
            Exit Sub
        End If

        MainformDisplay()
        frmSendSMS.MdiParent = Me
        frmSendSMS.Show()
        mnuSendSMS.Enabled = False
    End Sub

    Private Sub mnuforminventory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuforminventory.ItemClick
        MainformDisplay()
        frmFormInventory.MdiParent = Me
        frmFormInventory.Show()
        mnuforminventory.Enabled = False
    End Sub

    Private Sub mnuUserMenuSetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserMenuSetting.ItemClick
        MainformDisplay()
        frmUserMenuLevel.MdiParent = Me
        frmUserMenuLevel.Show()
        mnuUserMenuSetting.Enabled = False
    End Sub

    Private Sub mnuuserrole_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuuserrole.ItemClick
        MainformDisplay()
        FrmUserRole.MdiParent = Me
        FrmUserRole.Show()
        mnuuserrole.Enabled = False
    End Sub
    Private Sub mnuldproduct_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldproduct.ItemClick
        MainformDisplay()
        frmLdProductmaster.MdiParent = Me
        frmLdProductmaster.Show()
        mnuldproduct.Enabled = False

    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this one does not call MainformDisplay before showing
    ''' frmAuditBrokerage.
    ''' </summary>
    Private Sub mnucytevoaudit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucytevoaudit.ItemClick
        frmAuditBrokerage.MdiParent = Me
        frmAuditBrokerage.Show()
        mnucytevoaudit.Enabled = False
    End Sub

    Private Sub mnuSetupAccounts_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSetupAccounts.ItemClick
        MainformDisplay()
        frmSetupAccounts.MdiParent = Me
        frmSetupAccounts.Show()
        mnuSetupAccounts.Enabled = False
    End Sub

    Private Sub mnuAddressMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAddressMast.ItemClick
        MainformDisplay()
        frmAddressChangeMaster.MdiParent = Me
        frmAddressChangeMaster.Show()
        mnuAddressMast.Enabled = False
    End Sub
    Private Sub mnukraexportincdslformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportincdslformat.ItemClick
        Try
            ' Something happens only when gCompanyinfo(16) equals one of these codes. With no Case
            ' Else, any other value, e.g. "0001", ends the click quietly and leaves the item
            ' enabled. mnukraexportinnsdlformat repeats this list, so the two should be kept in
            ' step.
            Select Case gCompanyinfo(16)
                Case "0014", "0015", "0003", "0007", "0002", "0018", "0006", "0005", "0019", "0022", "0017", "0020", "0023", "0024", "0025", "0026", "0013", "0027", "0028", "0029", "0008", "0030", "0031", "0011", "0032", "0034", "0036", "0035", "0037", "0038", "0039", "0040", "0041", "0042"

                    Dim lcCAN As String = "EXPORTKRAINCDSLFORMAT"
                    Dim lcDisplayname As String = "Export KRA Details in CDSL format"

                    If Not Checkrole(lcCAN, lcDisplayname) Then
                        Exit Sub
                    End If

                    MainformDisplay()
                    frmexpdata.MdiParent = Me
                    ' The option text is assigned before Show. mnukraexportinnsdlformat drives the
                    ' same frmexpdata with a different text.
                    frmexpdata.pcImpExpOption = "KRA Details File Export"
                    frmexpdata.Show()
                    mnukraexportincdslformat.Enabled = False

            End Select
        Catch ex As Exception
            ' Any exception from the role check or from opening the form goes, along with this
            ' form, to CatchOperations instead of escaping the menu event.
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub mnukraexportinnsdlformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportinnsdlformat.ItemClick
        Try
            ' Uses the same company-code list and the same quiet fall-through as
            ' mnukraexportincdslformat.
            Select Case gCompanyinfo(16)
                Case "0014", "0015", "0003", "0007", "0002", "0018", "0006", "0005", "0019", "0022", "0017", "0020", "0023", "0024", "0025", "0026", "0013", "0027", "0028", "0029", "0008", "0030", "0031", "0011", "0032", "0034", "0036", "0035", "0037", "0038", "0039", "0040", "0041", "0042"

                    Dim lcCAN As String = "EXPORTKRAINNSDLFORMAT"
                    Dim lcDisplayname As String = "Export KRA Details in NSDL format"

                    If Not Checkrole(lcCAN, lcDisplayname) Then
                        Exit Sub
                    End If

                    MainformDisplay()
                    frmexpdata.MdiParent = Me
                    ' Only this option text and the disabled item differ from
                    ' mnukraexportincdslformat; the form object is the same frmexpdata.
                    frmexpdata.pcImpExpOption = "KRA Details File Export in NSDL Format"
                    frmexpdata.Show()
                    mnukraexportinnsdlformat.Enabled = False

            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

End Class
