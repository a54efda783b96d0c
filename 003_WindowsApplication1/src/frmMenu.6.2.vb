' Menu click handlers for the main MDI form, plus a routine that hides the NSDL or CDSL menu
' groups. Most handlers follow one pattern: an optional Checkrole gate, a MainformDisplay call,
' then setting this form as the child form's MdiParent, showing it and disabling the clicked item.
' The import and export items share two form instances, frmImpData and frmexpdata, and pick that
' form's mode by setting its pcImpexpOption or pcImpExpOption string before Show.
' CheckForThirdParty sets the Visibility of fixed groups of bar items from two "Y"/other flags.
Imports DevExpress.XtraBars
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compares each flag to "Y" without regard to case, so ("y", "N") hides the NSDL items and
    ''' leaves the CDSL items shown. Both visibilities start at Always, so a later call with non-"Y"
    ''' flags makes items visible again after an earlier call hid them. Neither argument may be
    ''' Nothing, because ToString is called on it.
    ''' </summary>
    Private Sub CheckForThirdParty(pcThirdPartyNSDL As String, pcThirdPartyCDSL As String)
        ' lcMasterUsage drives the NSDL items and lcMasterUsageNo drives the CDSL items.
        Dim lcMasterUsage As DevExpress.XtraBars.BarItemVisibility = DevExpress.XtraBars.BarItemVisibility.Always
        Dim lcMasterUsageNo As DevExpress.XtraBars.BarItemVisibility = DevExpress.XtraBars.BarItemVisibility.Always

        If pcThirdPartyNSDL.ToString.ToUpper.Equals("Y") Then
            lcMasterUsage = DevExpress.XtraBars.BarItemVisibility.Never
        End If

        If pcThirdPartyCDSL.ToString.ToUpper.Equals("Y") Then
            lcMasterUsageNo = DevExpress.XtraBars.BarItemVisibility.Never
        End If
        ' NSDL group: masters, front-office and POA exports, the BO response import, POA and the
        ' KRA export in NSDL format.
        mnunsdlmasters.Visibility = lcMasterUsage
        mnuexpNSDLFront.Visibility = lcMasterUsage
        mnuexpNSDLClientPoaMapping.Visibility = lcMasterUsage
        mnuexpnsdlmodclpoa.Visibility = lcMasterUsage
        mnuNsdlImpMaster.Visibility = lcMasterUsage
        nsdlpoa.Visibility = lcMasterUsage
        mnukraexportinnsdlformat.Visibility = lcMasterUsage
        ' CDSL group: masters, front- and back-office exports, the bank, BO master and PIN
        ' imports, POA link and the KRA export in CDSL format.
        mnucdslmasters.Visibility = lcMasterUsageNo
        mnuExpCDSLFront.Visibility = lcMasterUsageNo
        mnuexpCDSLBack.Visibility = lcMasterUsageNo
        mnuCDSLImpBank.Visibility = lcMasterUsageNo
        mnuexpCDSLMasPOA.Visibility = lcMasterUsageNo
        mnuImpBOMaster.Visibility = lcMasterUsageNo
        mnuPOALink.Visibility = lcMasterUsageNo
        mnuCDSLImpPin.Visibility = lcMasterUsageNo
        mnukraexportincdslformat.Visibility = lcMasterUsageNo

    End Sub

    Private Sub mnuChgPassword_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuChgPassword.ItemClick
        ' A failed role check returns before any form is opened or any shared flag is touched.
        If Not Checkrole("changepassword", "") Then
            Exit Sub
        End If
        MainformDisplay()
        ' The shared pPasswordExpired flag is cleared before the form is shown, so FrmChangePswd
        ' opened from this menu finds it False.
        pPasswordExpired = False
        FrmChangePswd.MdiParent = Me
        FrmChangePswd.Show()
        ' The item is disabled only after Show, so a repeat click does nothing until the item is
        ' enabled again.
        mnuChgPassword.Enabled = False
    End Sub

    Private Sub mnusubproduct_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnusubproduct.ItemClick
        MainformDisplay()
        FrmSubProductMaster.MdiParent = Me
        FrmSubProductMaster.Show()
        mnusubproduct.Enabled = False
    End Sub


    Private Sub mnumandatory_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnumandatory.ItemClick
        ' This handler does not call MainformDisplay.
        If Not Checkrole("setresetmandatory", "") Then
            Exit Sub
        End If
        ' The four company-setup items are disabled together, so neither the set-mandatory form
        ' nor the reset form can be opened from the menu alongside the other.
        mnucompparameter.Enabled = False
        mnCompany.Enabled = False
        mnumandatory.Enabled = False
        mnuResetDisplay.Enabled = False

        FrmSetMandatory.MdiParent = Me
        FrmSetMandatory.Show()
        mnucompparameter.Enabled = False
    End Sub

    Private Sub mnuResetDisplay_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuResetDisplay.ItemClick
        ' This uses the same "setresetmandatory" role and disables the same four items as the
        ' mandatory handler.
        If Not Checkrole("setresetmandatory", "") Then
            Exit Sub
        End If
        mnucompparameter.Enabled = False
        mnCompany.Enabled = False
        mnumandatory.Enabled = False
        mnuResetDisplay.Enabled = False

        frmReset.MdiParent = Me
        frmReset.Show()
    End Sub
    Private Sub mnubractivation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnubractivation.ItemClick
        ' The second Checkrole argument is a caption here, while the password and mandatory
        ' handlers pass an empty string.
        If Checkrole("BRANCHACTIVATION", "Branch Activation") = False Then Exit Sub
        MainformDisplay()
        frmBranchActivation.MdiParent = Me
        frmBranchActivation.Show()
        mnubractivation.Enabled = False
    End Sub

    Private Sub mnuutisubbrok_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuutisubbrok.ItemClick
        MainformDisplay()
        frmUtisubbrokerMast.MdiParent = Me
        frmUtisubbrokerMast.Show()
        mnuutisubbrok.Enabled = False

    End Sub

    Private Sub mnuSendFranking_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuSendFranking.ItemClick
        If Not Checkrole("SendFranking", "") Then Exit Sub
        ' pSendfrankingCalled is set to "Y" before Show, so it already holds "Y" when
        ' frmClientfranking loads.
        pSendfrankingCalled = "Y"
        MainformDisplay()
        frmClientfranking.MdiParent = Me
        frmClientfranking.Show()
        mnuSendFranking.Enabled = False
    End Sub

    Private Sub mnuutibank_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuutibank.ItemClick
        MainformDisplay()
        frmUtiBankMast.MdiParent = Me
        frmUtiBankMast.Show()
        mnuutibank.Enabled = False
    End Sub

    Private Sub mnuutitaxsubstatus_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuutitaxsubstatus.ItemClick
        MainformDisplay()
        frmUtiTaxStMast.MdiParent = Me
        frmUtiTaxStMast.Show()
        mnuutitaxsubstatus.Enabled = False
    End Sub

    Private Sub mnuCDSLComp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCDSLComp.ItemClick
        MainformDisplay()
        FrmCDSLCompany.MdiParent = Me
        FrmCDSLCompany.Show()
        mnuCDSLComp.Enabled = False
    End Sub

    Private Sub mnuNSDLComp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnunsdlcomp.ItemClick
        MainformDisplay()
        FrmNSDLCompany.MdiParent = Me
        FrmNSDLCompany.Show()
        mnunsdlcomp.Enabled = False


    End Sub


    ''' <summary>
    ''' frmImpData is one instance shared by every import item, and pcImpexpOption selects its mode.
    ''' For example, this item sets "BankDetails" and the DPA5 item sets "BO Details DPA5". The
    ''' option is assigned before Show so the form sees the new mode when it appears.
    ''' </summary>
    Private Sub mnuCDSLImpBank_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCDSLImpBank.ItemClick
        If Not Checkrole("Importcdslbankcd10", "") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "BankDetails"
        frmImpData.Show()
        mnuCDSLImpBank.Enabled = False
    End Sub

    ''' <summary>
    ''' The DPA5 and DPE4 POA master items both pass "POA Setup Details" and have no role check.
    ''' </summary>
    Private Sub mnuMasterPOADPA5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuMasterPOADPA5.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "POA Setup Details"
        frmImpData.Show()
        mnuMasterPOADPA5.Enabled = False
    End Sub

    Private Sub mnuMasterPOADPE4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuMasterPOADPE4.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "POA Setup Details"
        frmImpData.Show()
        mnuMasterPOADPE4.Enabled = False
    End Sub

    Private Sub mnuImpDPA5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImpDPA5.ItemClick
        ' The role name and the import option differ per item: Importcdsldpa5 pairs with "BO
        ' Details DPA5", and the DPE4 handler below pairs Importcdsldpe4 with "BO Details DPE4".
        If Not Checkrole("Importcdsldpa5", "BO Details DPA5") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "BO Details DPA5"
        frmImpData.Show()
        mnuImpDPA5.Enabled = False
    End Sub

    Private Sub mnuImoDPE4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImoDPE4.ItemClick
        If Not Checkrole("Importcdsldpe4", "BO Details DPE4") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "BO Details DPE4"
        frmImpData.Show()
        mnuImoDPE4.Enabled = False
    End Sub

    Private Sub mnuNsdlImpMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNsdlImpMaster.ItemClick
        ' NSDL BO response import, hidden by CheckForThirdParty when the NSDL flag is "Y".
        If Not Checkrole("Importnsdlboresponce", "NSDL BO Response") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NSDL BO Response"
        frmImpData.Show()
        mnuNsdlImpMaster.Enabled = False
    End Sub

    Private Sub mnuPOALink_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPOALink.ItemClick
        ' The POA link import runs with no role check and is hidden with the CDSL group.
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "POA Link Details"
        frmImpData.Show()
        mnuPOALink.Enabled = False

    End Sub
    Private Sub mnuExpCDSLFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuExpCDSLFront.ItemClick
        ' frmexpdata is the shared export form, and pcImpExpOption picks the export. This item
        ' requests "BO Details for CDSL Front-Office" after the Exportbodetforcdslfrontoffice role
        ' check.
        If Not Checkrole("Exportbodetforcdslfrontoffice", "Export BO Details for CDSL Front Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BO Details for CDSL Front-Office"
        frmexpdata.Show()
        mnuExpCDSLFront.Enabled = False
    End Sub

    Private Sub mnuexpCDSLBack_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpCDSLBack.ItemClick
        ' Same export form as the front-office item, with the back-office option string and its
        ' own role.
        If Not Checkrole("Exportbodetforcdslbackoffice", "Export BO Details for CDSL Back Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BO Details for CDSL Back-Office"
        frmexpdata.Show()
        mnuexpCDSLBack.Enabled = False
    End Sub

    Private Sub mnuexpNSDLClientPoaMapping_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpNSDLClientPoaMapping.ItemClick
        ' The role caption speaks of POA details for the NSDL front office, while the option
        ' passed is "NSDL Client Poa Mapping Front-Office".
        If Not Checkrole("Exportpoadetfornsdlfront", "Export POA Details for NSDL Front Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "NSDL Client Poa Mapping Front-Office"
        frmexpdata.Show()
        mnuexpNSDLClientPoaMapping.Enabled = False
    End Sub

    Private Sub mnuexpNSDLFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpNSDLFront.ItemClick
        ' NSDL front-office BO export, one of the items hidden when the NSDL flag is "Y".
        If Not Checkrole("Exportbodetfornsdlfrontoffice", "Export BO Details for NSDL Front Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BO Details for NSDL Front-Office"
        frmexpdata.Show()
        mnuexpNSDLFront.Enabled = False
    End Sub

    Private Sub mnuutiexport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuutiexport.ItemClick
        ' The Asian CERC export reuses frmexpdata with the "Asian CERC Export File" option and is
        ' not touched by CheckForThirdParty.
        If Not Checkrole("ExportAsiancerc", "Export Asian CERC File") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Asian CERC Export File"
        frmexpdata.Show()
        mnuutiexport.Enabled = False

    End Sub

End Class
