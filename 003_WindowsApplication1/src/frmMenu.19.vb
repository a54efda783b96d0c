' Option Compare Text makes every = on strings below case-insensitive, so the gblLoginName =
' sUserName test also matches when only letter case differs. The rest of this partial frmMenu
' class holds menu click handlers that open child windows inside this MDI form. Three
' closing-letter items share one default instance of frmGenericClosingLetter and differ only in
' the pnMenuIndex they set. The master-screen items first check the login test, then call
' closechildform, attach and show their form, and disable their own item. The two report items
' create a fresh frmRptAll each time and skip the login check and the disabling.
Option Compare Text
Imports DevExpress.XtraBars
Imports CCMService
Imports DevExpress.XtraNavBar
Imports CCMService.Entity
Imports DevExpress.ClipboardSource.SpreadsheetML
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Index 19 is given to the shared form. Unlike the master handlers, the closing-letter
    ''' handlers run no login check and never call closechildform, so other open children stay open.
    ''' </summary>
    Private Sub mnuDPcloseletter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDPcloseletter.ItemClick
        frmGenericClosingLetter.MdiParent = Me
        ' frmGenericClosingLetter is the project's default form instance, not a new object, so
        ' this assignment is made before Show. The three closing-letter handlers differ only in
        ' this value: 19, 20 or 21.
        frmGenericClosingLetter.pnMenuIndex = 19
        ' After all seven items are disabled, none of them can be clicked again to put a different
        ' pnMenuIndex on the already-open shared form. Nothing in this file enables them again.
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        mnunsdlcloseletter.Enabled = False
        frmGenericClosingLetter.Show()
    End Sub
    ''' <summary>
    ''' This handler has the same steps as the one above, with pnMenuIndex 20 in place of 19.
    ''' </summary>
    Private Sub mnuSegmentCloseletter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuSegmentCloseletter.ItemClick
        frmGenericClosingLetter.MdiParent = Me
        frmGenericClosingLetter.pnMenuIndex = 20
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        mnunsdlcloseletter.Enabled = False
        frmGenericClosingLetter.Show()
    End Sub
    Private Sub mnuTradingMemberDetails_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuTradingMemberDetails.ItemClick
        ' When the two names match, the empty Then branch means the click does nothing: no form
        ' opens and the menu item stays enabled. Only a mismatch reaches the Else branch.
        If gblLoginName = sUserName Then
        Else
            ' closechildform runs before MdiParent is set, so whatever it does to the current
            ' children takes place before this form joins them.
            Call closechildform()
            frmTradingMemberDetails.MdiParent = Me
            frmTradingMemberDetails.Show()
            ' The item is disabled only after Show, so a second click cannot open the same default
            ' instance twice while it is shown.
            mnuTradingMemberDetails.Enabled = False
        End If
    End Sub
    Private Sub mnunsdlcloseletter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnunsdlcloseletter.ItemClick
        frmGenericClosingLetter.MdiParent = Me
        ' The NSDL item gives index 21 to the same shared instance and ends with the same Show
        ' call.
        frmGenericClosingLetter.pnMenuIndex = 21
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        ' This handler disables the same items, including both earlier closing-letter items and
        ' itself.
        mnunsdlcloseletter.Enabled = False
        frmGenericClosingLetter.Show()
    End Sub
    Private Sub mnuldNbfcPoaslipmast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuldNbfcPoaslipmast.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmgenerateslip.MdiParent = Me
            frmgenerateslip.Show()
            mnuldNbfcPoaslipmast.Enabled = False
        End If
    End Sub
    Private Sub mnuLDRiskProfileMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLDRiskProfileMaster.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmAMLRiskprofile.MdiParent = Me
            frmAMLRiskprofile.Show()
            mnuLDRiskProfileMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuldPrefixNumbermast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuldPrefixNumbermast.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmAMLPrefixNumbermast.MdiParent = Me
            frmAMLPrefixNumbermast.Show()
            mnuldPrefixNumbermast.Enabled = False
        End If
    End Sub
    Private Sub mnuAMLMasterProfile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuAMLMasterProfile.ItemClick
        ' Exit Sub here behaves the same as the empty Then branch in the other handlers: when the
        ' names match under text comparison, nothing is opened or disabled.
        If gblLoginName = sUserName Then Exit Sub
        Call closechildform()
        frmAMLMasterProfile.MdiParent = Me
        frmAMLMasterProfile.Show()
        mnuAMLMasterProfile.Enabled = False
    End Sub
    Private Sub mnuLDISINMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLDISINMaster.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmISINMaster.MdiParent = Me
            frmISINMaster.Show()
            mnuLDISINMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuLDcustodianmast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLDcustodianmast.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmCustodianCode.MdiParent = Me
            frmCustodianCode.Show()
            menucustodianmaster.Enabled = False
        End If
    End Sub
    Private Sub mnuLdPoaCategoryMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdPoaCategoryMaster.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmPoaCategory.MdiParent = Me
            frmPoaCategory.Show()
            mnuLdPoaCategoryMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuLdEmployerMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdEmployerMaster.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmEmployer.MdiParent = Me
            frmEmployer.Show()
            mnuLdEmployerMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuLdCategoryMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdCategoryMaster.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmLdCategorymast.MdiParent = Me
            frmLdCategorymast.Show()
            mnuLdCategoryMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuNeatTerminalRegistration_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNeatTerminalRegistration.ItemClick
        ' This item has the same early exit on matching names, then the usual close, attach, show
        ' and disable order.
        If gblLoginName = sUserName Then Exit Sub
        Call closechildform()
        frmNeatTerminalRegistraion.MdiParent = Me
        frmNeatTerminalRegistraion.Show()
        mnuNeatTerminalRegistration.Enabled = False
    End Sub
    Private Sub mnuLdInvestorGroup_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdInvestorGroup.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmInvestorGroup.MdiParent = Me
            frmInvestorGroup.Show()
            mnuLdInvestorGroup.Enabled = False
        End If
    End Sub
    Private Sub mnuLDPledgeeMast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLDPledgeeMast.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmPledgee.MdiParent = Me
            frmPledgee.Show()
            mnuLDPledgeeMast.Enabled = False
        End If
    End Sub
    Private Sub mnuldBulkBrokUpdate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuldBulkBrokUpdate.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            ' Like the other master screens, FrmClientBrokerageDiscountBatch is used through its
            ' default instance. The MdiParent assignment therefore acts on the same object that
            ' Show displays.
            FrmClientBrokerageDiscountBatch.MdiParent = Me
            FrmClientBrokerageDiscountBatch.Show()
            mnuldBulkBrokUpdate.Enabled = False
        End If
    End Sub
    Private Sub mnuLdFiiIcXlsFieldMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdFiiIcXlsFieldMaster.ItemClick
        If gblLoginName = sUserName Then Exit Sub
        Call closechildform()
        FrmLdFiiIcXlsFieldMaster.MdiParent = Me
        FrmLdFiiIcXlsFieldMaster.Show()
        mnuLdFiiIcXlsFieldMaster.Enabled = False
    End Sub
    Private Sub mnuLdChequeBookMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdChequeBookMaster.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmLDChequeBookMaster.MdiParent = Me
            frmLDChequeBookMaster.Show()
            mnuLdChequeBookMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuSlipBookDetails_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuSlipBookDetails.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmSlipBookDetails.MdiParent = Me
            frmSlipBookDetails.Show()
            mnuSlipBookDetails.Enabled = False
        End If
    End Sub
    Private Sub mnuProspectiveClientMast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuProspectiveClientMast.ItemClick
        ' For prospective clients, a click with matching names ends here. Otherwise any open
        ' children go through closechildform before the form is attached.
        If gblLoginName = sUserName Then Exit Sub
        Call closechildform()
        frmProspectiveClient.MdiParent = Me
        frmProspectiveClient.Show()
        mnuProspectiveClientMast.Enabled = False
    End Sub
    Private Sub mnuOpeningBalance_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuOpeningBalance.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmOpeningbalance.MdiParent = Me
            frmOpeningbalance.Show()
            mnuOpeningBalance.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The user level screen keeps the same guard and step order. Only the Else branch opens
    ''' frmUtiUserLevel and disables this item.
    ''' </summary>
    Private Sub mnuUtiuserlevel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUtiuserlevel.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmUtiUserLevel.MdiParent = Me
            frmUtiUserLevel.Show()
            mnuUtiuserlevel.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The user group master repeats the pattern: the login check, then closechildform, MdiParent,
    ''' Show, and finally disabling this item.
    ''' </summary>
    Private Sub mnuUtiUserGroupMast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUtiUserGroupMast.ItemClick
        If gblLoginName = sUserName Then
        Else
            Call closechildform()
            frmUtiUserGroupMster.MdiParent = Me
            frmUtiUserGroupMster.Show()
            mnuUtiUserGroupMast.Enabled = False
        End If
    End Sub
    Private Sub mnuUserlistReport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUserlistReport.ItemClick
        ' Each click builds a new frmRptAll, and the object initializer sets MdiParent and
        ' pnMenuIndex 36 before Show. The item is never disabled, so repeated clicks can open
        ' several report windows at once.
        Dim frm As New frmRptAll With {.MdiParent = Me, .pnMenuIndex = 36}
        frm.Show()
    End Sub
    Private Sub mnurptutiuserlogon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnurptutiuserlogon.ItemClick
        ' This handler is identical apart from pnMenuIndex 34, which is the only thing that sets
        ' this report apart from the user list report above.
        Dim frm As New frmRptAll With {.MdiParent = Me, .pnMenuIndex = 34}
        frm.Show()
    End Sub
End Class
