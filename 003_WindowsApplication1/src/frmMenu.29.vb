' Click handlers for the main MDI menu; each one opens a child window inside this form. Most
' handlers first do nothing when gUSERID equals "U0000". Many then call checkmenutranaval with a
' menu name and stop if it returns False. Reused windows are the VB default instances of their
' forms, and several of them take a mode string set before Show. Each report item builds a new
' frmRptAll with a pnMenuIndex, and the handler disables its menu item after opening the window.
' Option Compare Text makes every string comparison here, including the gUSERID tests,
' case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuCKYCConsentsetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCKYCConsentsetting.ItemClick

        ' For "U0000", or the same text in any letter case, the empty branch makes the click a
        ' no-op; all real work sits in the Else branch.
        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "CKYC Consent setting"
            Dim MenuDesc As String = ""

            ' The menu name passed here must be the text checkmenutranaval checks against; on
            ' False the handler leaves before any form is touched, so the menu item stays enabled.
            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            ' frmCKYCDataMod is used by its type name, so this is the shared default instance
            ' rather than a new window.
            frmCKYCDataMod.MdiParent = Me

            frmCKYCDataMod.Show()
            ' Disabling the item after Show stops further clicks from reaching this handler while
            ' the window exists, so the default instance is not shown twice.
            mnuCKYCConsentsetting.Enabled = False

        End If

    End Sub

    Private Sub mnuDishonorExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDishonorExport.ItemClick

        If gUSERID = "U0000" Then

        Else

            ' Unlike the neighbouring handlers, no checkmenutranaval call guards this window; only
            ' the gUSERID test applies.
            frmDishonourExport.MdiParent = Me
            frmDishonourExport.Show()
            mnuDishonorExport.Enabled = False

        End If

    End Sub

    Private Sub mnuEstamping_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEstamping.ItemClick

        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "E-stamping"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            ' initvariable runs before the option string is assigned, so the mode set on the next
            ' lines is what the form sees when it is shown.
            initvariable()

            frmImptExpt.MdiParent = Me
            ' One default frmImptExpt instance serves E-Stamping, "BOI Bank Nach Export", "Extra
            ' Brokerage Export" and "CDSL Fees Export"; only this string, set before Show, tells
            ' the modes apart.
            frmImptExpt.pcImpExpOption = "E-Stamping"


            frmImptExpt.Show()
            mnuEstamping.Enabled = False

        End If


    End Sub

    Private Sub mnuNachReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNachReport.ItemClick

        If gUSERID = "U0000" Then

        Else



            initvariable()

            frmImptExpt.MdiParent = Me
            frmImptExpt.pcImpExpOption = "BOI Bank Nach Export"


            frmImptExpt.Show()
            mnuNachReport.Enabled = False

        End If


    End Sub

    Private Sub mnuNachImp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNachImp.ItemClick

        ' Exit Sub gives the same result as the empty If branch the other handlers use: a no-op
        ' for this user.
        If gUSERID = "U0000" Then
            Exit Sub
        End If

        frmNachImporr.MdiParent = Me
        ' frmNachImporr is likewise shared by "Nach Import", "PAN Reconciliation", "Commodity
        ' Branch Change" and "CKYC Date Modification", chosen through pcImpexpOption.
        frmNachImporr.pcImpexpOption = "Nach Import"

        frmNachImporr.Show()
        mnuNachImp.Enabled = False


    End Sub

    Private Sub mnuDocumentDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDocumentDetails.ItemClick


        ' Each report click builds a fresh frmRptAll without a user check or disabling, so several
        ' report windows can be open at once.
        Dim document0154 As New frmRptAll
        document0154.MdiParent = Me
        ' pnMenuIndex picks the report and must be set before Show; across this file the values
        ' run 60 to 66, for example 60 here, 61 for client bank details and 66 for the inward
        ' rejection log.
        document0154.pnMenuIndex = 60
        document0154.Show()


    End Sub

    Private Sub mnurptClientBankDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptClientBankDetails.ItemClick


        Dim rptClientBankDetails As New frmRptAll
        rptClientBankDetails.MdiParent = Me
        rptClientBankDetails.pnMenuIndex = 61
        rptClientBankDetails.Show()

    End Sub

    Private Sub mnuRptBeneficiaryDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptBeneficiaryDetails.ItemClick


        Dim rptBeneficiriDetails As New frmRptAll
        rptBeneficiriDetails.MdiParent = Me
        rptBeneficiriDetails.pnMenuIndex = 62
        rptBeneficiriDetails.Show()




    End Sub

    Private Sub mnuRptStateChargesReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptStateChargesReport.ItemClick


        Dim rptStateCharges As New frmRptAll
        rptStateCharges.MdiParent = Me
        rptStateCharges.pnMenuIndex = 63
        rptStateCharges.Show()

    End Sub

    Private Sub mnuUpdateLicense_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUpdateLicense.ItemClick

        ' Only a Yes answer reaches SetNewLisenceKey; No closes the dialog and nothing changes.
        If XtraMessageBox.Show("Are you sure to update system Licence", "License Pass", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Call SetNewLisenceKey()

        Else
            ' Return here has the same effect as reaching End Sub.
            Return
        End If

    End Sub

    Private Sub mnuextrabrokexport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuextrabrokexport.ItemClick

        If gUSERID = "U0000" Then

        Else


            initvariable()

            frmImptExpt.MdiParent = Me
            frmImptExpt.pcImpExpOption = "Extra Brokerage Export"


            frmImptExpt.Show()
            mnuextrabrokexport.Enabled = False

        End If


    End Sub

    Private Sub mnuLdClientImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdClientImport.ItemClick

        If gUSERID = "U0000" Then

        Else



            frmLdClientImport.MdiParent = Me
            frmLdClientImport.Show()
            mnuLdClientImport.Enabled = False

        End If

    End Sub

    Private Sub mnuRptPanVerifyDetail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptPanVerifyDetail.ItemClick


        ' The index 64 is what separates this PAN verify report from the other frmRptAll menus.
        Dim rptPanverify As New frmRptAll
        rptPanverify.MdiParent = Me
        rptPanverify.pnMenuIndex = 64
        rptPanverify.Show()

    End Sub

    Private Sub mnuCommDetailsMod_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCommDetailsMod.ItemClick

        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "Commodity Details Modification"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            ' This window opens only after the "Commodity Details Modification" check passes.
            frmCommodityModification.MdiParent = Me

            frmCommodityModification.Show()
            mnuCommDetailsMod.Enabled = False

        End If

    End Sub

    Private Sub mnuCommoditymaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCommoditymaster.ItemClick
        If gUSERID = "U0000" Then

        Else


            ' The commodity master window has no checkmenutranaval guard, so the gUSERID test is
            ' its only condition.
            frmcommdity.MdiParent = Me
            frmcommdity.Show()
            mnuCommoditymaster.Enabled = False

        End If

    End Sub

    Private Sub mnuPANReconimport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPANReconimport.ItemClick

        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "PAN Reconciliation"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            frmNachImporr.MdiParent = Me
            ' This handler reuses the shared frmNachImporr, so the option string assigned here
            ' replaces whatever mode an earlier click left on it.
            frmNachImporr.pcImpexpOption = "PAN Reconciliation"

            frmNachImporr.Show()
            mnuPANReconciliation.Enabled = False

        End If

    End Sub

    Private Sub mnuCombranchchange_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCombranchchange.ItemClick

        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "Commodity branch change"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            frmNachImporr.MdiParent = Me
            ' The mode text "Commodity Branch Change" differs in case from the menu name checked
            ' above; both are separate literals.
            frmNachImporr.pcImpexpOption = "Commodity Branch Change"

            frmNachImporr.Show()
            mnuCombranchchange.Enabled = False

        End If

    End Sub

    Private Sub mnuInPersonVer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInPersonVer.ItemClick

        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "In Person Verification Import"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            ' Like the other default-instance windows, this importer stays single because its menu
            ' item is disabled right after Show.
            FrmInPersvftnImporter.MdiParent = Me

            FrmInPersvftnImporter.Show()
            mnuInPersonVer.Enabled = False

        End If

    End Sub

    Private Sub mnuActionAuditReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuActionAuditReport.ItemClick

        ' initvariable runs before the report window is created, unlike the other report items,
        ' which skip it.
        initvariable()

        Dim rptActionAudit As New frmRptAll
        rptActionAudit.MdiParent = Me
        rptActionAudit.pnMenuIndex = 65
        rptActionAudit.Show()

    End Sub

    Private Sub mnuInwardRejectionLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInwardRejectionLog.ItemClick

        initvariable()

        Dim rptInwardRejection As New frmRptAll
        rptInwardRejection.MdiParent = Me
        rptInwardRejection.pnMenuIndex = 66
        rptInwardRejection.Show()

    End Sub

    Private Sub mnuREkyc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuREkyc.ItemClick

        If gUSERID = "U0000" Then

        Else


            Dim menuname As String = "R-eKYC"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If

            frmReKeYC.MdiParent = Me

            frmReKeYC.Show()
            mnuREkyc.Enabled = False

        End If

    End Sub

    Private Sub mnuCKYCDataMod_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCKYCDataMod.ItemClick

        If gUSERID = "U0000" Then
            Exit Sub
        End If

        frmNachImporr.MdiParent = Me
        ' The string "CKYC Date Modification" selects this mode of frmNachImporr; like the Nach
        ' import item, this one skips checkmenutranaval.
        frmNachImporr.pcImpexpOption = "CKYC Date Modification"

        frmNachImporr.Show()
        mnuCKYCDataMod.Enabled = False


    End Sub

    Private Sub mnuCDSLFessExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLFessExport.ItemClick

        If gUSERID = "U0000" Then

        Else


            initvariable()

            frmImptExpt.MdiParent = Me
            frmImptExpt.pcImpExpOption = "CDSL Fees Export"


            frmImptExpt.Show()
            mnuCDSLFessExport.Enabled = False

        End If

    End Sub

    Private Sub mnuClosingStage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClosingStage.ItemClick


        If gUSERID = "U0000" Then

        Else

            ' Here the menu item is disabled before Show, the reverse of the other handlers, so it
            ' is already off while the window loads.
            initvariable()
            mnuClosingStage.Enabled = False

            FrmClosingStage.MdiParent = Me
            FrmClosingStage.Show()

        End If

    End Sub

    Private Sub mnuAutoprocessaccount_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAutoprocessaccount.ItemClick

        If gUSERID = "U0000" Then

        Else

            Dim menuname As String = "Auto Process Account"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If


            ' A new frmAutoProcessAccount is created on each permitted click instead of using a
            ' default instance; disabling the item is what prevents duplicates.
            Dim fm As frmAutoProcessAccount
            fm = New frmAutoProcessAccount
            fm.MdiParent = Me

            fm.Show()
            mnuAutoprocessaccount.Enabled = False

        End If

    End Sub

    Private Sub mnuAutoProcessSetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAutoProcessSetting.ItemClick

        If gUSERID = "U0000" Then

        Else

            Dim menuname As String = "Auto Process setting"
            Dim MenuDesc As String = ""

            If checkmenutranaval(menuname, MenuDesc) = False Then
                Exit Sub
            End If


            Dim fm As frmAutoProcessSetting
            ' The settings window follows the same pattern: a new instance, opened only when the
            ' "Auto Process setting" check passes.
            fm = New frmAutoProcessSetting
            fm.MdiParent = Me

            fm.Show()
            mnuAutoProcessSetting.Enabled = False

        End If

    End Sub

    Private Sub mnuRealFamilyMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRealFamilyMaster.ItemClick

        If gUSERID = "U0000" Then

        Else

            ' This new instance opens after the gUSERID test alone, since no checkmenutranaval
            ' call precedes it.
            Dim fm As frmLdRealFamilyMaster
            fm = New frmLdRealFamilyMaster
            fm.MdiParent = Me

            fm.Show()
            mnuRealFamilyMaster.Enabled = False

        End If

    End Sub

End Class
