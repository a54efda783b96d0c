' Menu click handlers for this MDI parent form that open child windows. Most handlers first do
' nothing when gblOrganisation equals enmDepository.ICDL, then ask MenuRights with a menu key and
' a sub-menu key and stop if it returns False. Handlers that reuse frmSSLImportExport or
' frmIMTImportExport through the form's default instance set a mode string on it before Show, so
' it is in place when Load runs on first display. Many handlers then disable their menu item, and
' nothing in this file re-enables it. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' For ICDL the empty If branch does nothing. Otherwise the rights key is "SIP Client Report"
    ''' with an empty sub-menu key, and the shared SSL form gets mode "SipClient".
    ''' </summary>
    Private Sub mnuSIPclient_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSIPclient.ItemClick
        If gblOrganisation = enmDepository.ICDL Then

        Else
            Dim MenuIndex As String = "SIP Client Report"
            Dim SubMenuIndex As String = ""
            ' A False result leaves every form and menu item untouched.
            If MenuRights(MenuIndex, SubMenuIndex) = False Then

                Exit Sub
            End If
            ' CloseFormForImport runs before the shared form is given its new parent and mode.
            ' Several handlers below that reuse frmIMTImportExport skip this call.
            Call CloseFormForImport()
            frmSSLImportExport.MdiParent = Me
            frmSSLImportExport.pcImpExpOption = "SipClient"
            frmSSLImportExport.Show()
            ' Disabling the item means a second click cannot reassign the shared form's mode while
            ' it is open.
            mnuSIPclient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The rights key and the mode sent to frmIMTImportExport are the same string,
    ''' "StampDutyDetailsImport".
    ''' </summary>
    Private Sub mnuImpStampDutyDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpStampDutyDetails.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            Dim MenuIndex As String = "StampDutyDetailsImport"
            Dim SubMenuIndex As String = ""
            If Not MenuRights(MenuIndex, SubMenuIndex) Then Exit Sub

            Call CloseFormForImport()
            frmIMTImportExport.MdiParent = Me
            frmIMTImportExport.pcImpexpOption = "StampDutyDetailsImport"
            frmIMTImportExport.Show()
            mnuImpStampDutyDetails.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' There is no MenuRights check here. Only the ICDL test guards the form.
    ''' </summary>
    Private Sub mnuSIPclientDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSIPclientDetails.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            frmSIPClientDetails.MdiParent = Me

            frmSIPClientDetails.Show()
            mnuSIPclientDetails.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' As with the stamp duty handler, the rights key and the mode string match.
    ''' </summary>
    Private Sub mnuSSLClientDetailsExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSSLClientDetailsExport.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            Dim MenuIndex As String = "SSLClientDetailsExport"
            Dim SubMenuIndex As String = ""
            If Not MenuRights(MenuIndex, SubMenuIndex) Then Exit Sub

            Call CloseFormForImport()
            frmSSLImportExport.MdiParent = Me
            frmSSLImportExport.pcImpExpOption = "SSLClientDetailsExport"
            frmSSLImportExport.Show()
            mnuSSLClientDetailsExport.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A new frmRptAll is built on every click, so several copies can be open at once. pnMenuIndex
    ''' is the only thing set on it, with 56 here. The other frmRptAll handlers in this file pass
    ''' 57, 58 and 59. There is no ICDL or rights check.
    ''' </summary>
    Private Sub mnuRptUTIBankStatus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptUTIBankStatus.ItemClick
        Dim frmRpt As New frmRptAll
        Call CloseFormForImport()
        frmRpt.MdiParent = Me
        frmRpt.pnMenuIndex = 56
        frmRpt.Show()
    End Sub

    ''' <summary>
    ''' Unlike the stamp duty import, this handler does not call CloseFormForImport before reusing
    ''' frmIMTImportExport.
    ''' </summary>
    Private Sub mnuImpUTIRelIDBankFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpUTIRelIDBankFile.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            Dim MenuIndex As String = "ImportUTIRelianceBankFile"
            Dim SubMenuIndex As String = ""
            If Not MenuRights(MenuIndex, SubMenuIndex) Then Exit Sub

            frmIMTImportExport.MdiParent = Me
            frmIMTImportExport.pcImpexpOption = "ImportUTIRelianceBankFile"
            frmIMTImportExport.Show()
            mnuImpUTIRelIDBankFile.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' There is no rights check, and the item is disabled after showing the default instance.
    ''' </summary>
    Private Sub mnuRptSSLMIS_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptSSLMIS.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            frmRpt_SSLMIS.MdiParent = Me
            frmRpt_SSLMIS.Show()
            mnuRptSSLMIS.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' This is the only handler here with a non-empty sub-menu key. The mode string equals that
    ''' key, "OMENESYSPOAEXPORT", while the menu key differs.
    ''' </summary>
    Private Sub mnuOmenesysPOAExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuOmenesysPOAExport.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
            Exit Sub
        Else
            Dim MenuIndex As String = "Omenesys-Export-POA"
            Dim SubMenuIndex As String = "OMENESYSPOAEXPORT"

            If MenuRights(MenuIndex, SubMenuIndex) = False Then Exit Sub
            Call CloseFormForImport()
            frmSSLImportExport.MdiParent = Me
            frmSSLImportExport.pcImpExpOption = "OMENESYSPOAEXPORT"
            frmSSLImportExport.Show()
            mnuOmenesysPOAExport.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' There is no rights check and no menu disabling. A repeated click calls Show again on the
    ''' same default instance instead of opening another copy.
    ''' </summary>
    Private Sub mnuBrokerageRedem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokerageRedem.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
            Exit Sub
        Else
            frmBrokerageRedeem.MdiParent = Me
            frmBrokerageRedeem.Show()
        End If
    End Sub

    ''' <summary>
    ''' This handler follows the same pattern as mnuBrokerageRedem: an ICDL exit, then it shows the
    ''' default instance with the menu left enabled.
    ''' </summary>
    Private Sub mnuBrokerageRedemconf_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokerageRedemconf.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
            Exit Sub
        Else
            frmBrokerageRedeemConf.MdiParent = Me
            frmBrokerageRedeemConf.Show()
        End If
    End Sub

    ''' <summary>
    ''' This handler uses the same pattern, with the form frmRptAMCBrokFileGen.
    ''' </summary>
    Private Sub mnuBrokFileGen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokFileGen.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
            Exit Sub
        Else
            frmRptAMCBrokFileGen.MdiParent = Me
            frmRptAMCBrokFileGen.Show()
        End If
    End Sub

    ''' <summary>
    ''' The ICDL branch is empty rather than Exit Sub, but the effect is the same. The menu item
    ''' stays enabled.
    ''' </summary>
    Private Sub mnuRptBrokReduction_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptBrokReduction.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            frmRpt_BrokReduction.MdiParent = Me
            frmRpt_BrokReduction.Show()
        End If
    End Sub

    ''' <summary>
    ''' There is no rights check. The item is disabled once the form is shown.
    ''' </summary>
    Private Sub mnuRecieptExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRecieptExport.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            frmReceiptImportExport.MdiParent = Me
            frmReceiptImportExport.Show()
            mnuRecieptExport.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This frmRptAll copy gets index 57 and is opened without CloseFormForImport or any ICDL or
    ''' rights test.
    ''' </summary>
    Private Sub mnuReEkycDataUpdateReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReEkycDataUpdateReport.ItemClick
        Dim frmRpt As New frmRptAll
        frmRpt.MdiParent = Me
        frmRpt.pnMenuIndex = 57
        frmRpt.Show()
    End Sub

    ''' <summary>
    ''' Here the rights key and mode are both "ImpKRAStatusUpdate". No CloseFormForImport call comes
    ''' first.
    ''' </summary>
    Private Sub mnuKRAstatusUpdate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuKRAstatusUpdate.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            Dim MenuIndex As String = "ImpKRAStatusUpdate"
            Dim SubMenuIndex As String = ""
            If Not MenuRights(MenuIndex, SubMenuIndex) Then Exit Sub

            frmIMTImportExport.MdiParent = Me
            frmIMTImportExport.pcImpexpOption = "ImpKRAStatusUpdate"
            frmIMTImportExport.Show()
            mnuKRAstatusUpdate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Here the rights key and mode are both "ImpUccmismatch". As with the KRA import, the shared
    ''' form is reused without CloseFormForImport.
    ''' </summary>
    Private Sub mnuUCCmismatch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUCCmismatch.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
            Exit Sub
        Else
            Dim MenuIndex As String = "ImpUccmismatch"
            Dim SubMenuIndex As String = ""
            If MenuRights(MenuIndex, SubMenuIndex) = False Then

                Exit Sub
            End If

            frmIMTImportExport.MdiParent = Me
            frmIMTImportExport.pcImpexpOption = "ImpUccmismatch"
            frmIMTImportExport.Show()
            mnuUCCmismatch.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This frmRptAll copy gets index 58. Each click creates another instance.
    ''' </summary>
    Private Sub mnurptckycmodify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptckycmodify.ItemClick
        Dim frmRpt As New frmRptAll
        frmRpt.MdiParent = Me
        frmRpt.pnMenuIndex = 58
        frmRpt.Show()
    End Sub

    ''' <summary>
    ''' The rights key "NSDLCorportateSignImport" and the mode "NSDLCorportateSign" are different
    ''' strings, so changing one does not change the other.
    ''' </summary>
    Private Sub mnuimpNSDLCorporateSign_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpNSDLCorporateSign.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            Dim MenuIndex As String = "NSDLCorportateSignImport"
            Dim SubMenuIndex As String = ""
            If Not MenuRights(MenuIndex, SubMenuIndex) Then Exit Sub

            frmIMTImportExport.MdiParent = Me
            frmIMTImportExport.pcImpexpOption = "NSDLCorportateSign"
            frmIMTImportExport.Show()
            mnuimpNSDLCorporateSign.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This handler is guarded by the rights key "Add Name Only for clients". It then shows
    ''' frmDomainName's default instance and disables the item.
    ''' </summary>
    Private Sub mnuDomainname_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDomainname.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            Dim MenuIndex As String = "Add Name Only for clients"
            Dim SubMenuIndex As String = ""
            If MenuRights(MenuIndex, SubMenuIndex) = False Then
                Exit Sub
            End If
            frmDomainName.MdiParent = Me
            frmDomainName.Show()
            mnuDomainname.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A single-line If exits for ICDL. Every other organisation opens the settings form with no
    ''' rights check.
    ''' </summary>
    Private Sub mnuAutoSMSsetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAutoSMSsetting.ItemClick
        If gblOrganisation = enmDepository.ICDL Then Exit Sub
        frmAutoSMSSettings.MdiParent = Me
        frmAutoSMSSettings.Show()
        mnuAutoSMSsetting.Enabled = False
    End Sub

    ''' <summary>
    ''' This frmRptAll copy gets index 59, and no guards apply.
    ''' </summary>
    Private Sub mnurptsmsemaillog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptsmsemaillog.ItemClick
        Dim frmRpt As New frmRptAll
        frmRpt.MdiParent = Me
        frmRpt.pnMenuIndex = 59
        frmRpt.Show()
    End Sub

    ''' <summary>
    ''' There is no rights check. frmreport is shown through its default instance and the menu is
    ''' disabled.
    ''' </summary>
    Private Sub mnuinstclmastnew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuinstclmastnew.ItemClick
        If gblOrganisation = enmDepository.ICDL Then
        Else
            frmreport.MdiParent = Me
            frmreport.Show()
            mnuinstclmastnew.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CloseFormForImport runs first, then a fresh frmRptAccountSummary is created. There is no
    ''' ICDL or rights check, and the menu stays enabled.
    ''' </summary>
    Private Sub mnuRptAccountSummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptAccountSummary.ItemClick
        Call CloseFormForImport()

        Dim frmVolRpt As New frmRptAccountSummary
        frmVolRpt.MdiParent = Me
        frmVolRpt.Show()
    End Sub

    ''' <summary>
    ''' The ICDL exit comes before the rights lookup, so MenuRights is never called for ICDL.
    ''' </summary>
    Private Sub mnuCKYCDataReconcile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCKYCDataReconcile.ItemClick
        If gblOrganisation = enmDepository.ICDL Then Exit Sub 'ICDL disabled
        Dim MenuIndex As String = "CKYCDataRecociliation"
        Dim SubMenuIndex As String = ""

        If MenuRights(MenuIndex, SubMenuIndex) = False Then Exit Sub
        ' A new instance is created per click, and the menu item is not disabled, so repeated
        ' clicks open separate windows.
        Dim frmCKYC As New frmCKYCResponseFile
        frmCKYC.MdiParent = Me
        frmCKYC.Show()
    End Sub

End Class
