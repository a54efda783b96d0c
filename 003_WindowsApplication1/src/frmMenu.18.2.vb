' Handles menu-item clicks on the MDI main form by opening the matching child window as a child of
' this form. Report items create a fresh frmRptAll on every click and tell it which report to run
' through the number in pnMenuIndex, so several report windows can be open at once. Most other
' items use the form's Visual Basic default instance, sometimes behind a Checkrole permission
' test, and may set an option string on it before Show. Many of them then disable their own menu
' item. Option Compare Text makes string comparisons written in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports CCMBusinessLogic.BusinessLogicLayer
Imports CCMBusinessEntities
Imports CCMBusinessEntities.GeneralEntity
Imports DevExpress.Spreadsheet
Imports CCMService.CCMWebService
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraBars
Imports BarItem = DevExpress.XtraBars.BarItem

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Uses the default instance, so repeated clicks bring up the same window rather than a new
    ''' one; this item is not disabled afterwards.
    ''' </summary>
    Private Sub mnuRptBrokReduction_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuRptBrokReduction.ItemClick
        FrmBrokRedemReport.MdiParent = Me
        FrmBrokRedemReport.Show()
    End Sub

    ''' <summary>
    ''' Each click builds a new frmRptAll, and pnMenuIndex must be set before Show so the form has
    ''' its mode from the start. The codes 57 through 64 in this file are each used by exactly one
    ''' handler, and that number is the only thing that sets these handlers apart.
    ''' </summary>
    Private Sub mnuReEkycDataUpdateReport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuReEkycDataUpdateReport.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 57
        frmrptall.Show()

    End Sub

    Private Sub mnurptckycmodify_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnurptckycmodify.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 58
        frmrptall.Show()
    End Sub

    Private Sub mnurptautosmsemaillog_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnurptsmsemaillog.ItemClick
        Dim frmrptall As New frmRptAll
        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 59
        frmrptall.Show()
    End Sub

    ''' <summary>
    ''' MainformDisplay runs before the child is created, and a new summary form is made on every
    ''' click.
    ''' </summary>
    Private Sub mnuRptAccountSummary_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuRptAccountSummary.ItemClick
        MainformDisplay()
        Dim Frmsummary As New frmRptAccountSummary
        Frmsummary.MdiParent = Me
        Frmsummary.Show()
    End Sub

    Private Sub mnuDocumentDetails_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDocumentDetails.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 60
        frmrptall.Show()
    End Sub

    Private Sub mnurptClientBankDetails_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnurptClientBankDetails.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 61
        frmrptall.Show()
    End Sub

    Private Sub mnuRptBeneficiaryDetails_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuRptBeneficiaryDetails.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 62
        frmrptall.Show()
    End Sub

    Private Sub mnuRptStateChargesReport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuRptStateChargesReport.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 63
        frmrptall.Show()
    End Sub

    ''' <summary>
    ''' Only a Yes answer reaches updateLic; answering No leaves the handler with nothing changed.
    ''' </summary>
    Private Sub mnuUpdateLicense_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUpdateLicense.ItemClick
        If XtraMessageBox.Show("Do you want to Import License File", "ZENSATRO - License", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            updateLic()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub mnuRptPanVerifyDetail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuRptPanVerifyDetail.ItemClick
        Dim frmrptall As New frmRptAll

        frmrptall.MdiParent = Me
        frmrptall.pnMenuIndex = 64
        frmrptall.Show()
    End Sub

    ''' <summary>
    ''' Checkrole gates the form: when it returns False the handler leaves before the form is shown,
    ''' and the menu item stays enabled. Most checks in this file pass an empty second argument.
    ''' </summary>
    Private Sub mnuCommDetailsMod_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCommDetailsMod.ItemClick
        Const cModule As String = "CommodityDetailsMod"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        frmCommodityDetMod.MdiParent = Me
        frmCommodityDetMod.Show()
        ' Disabling the item stops further clicks from reaching the single default instance while
        ' it is open.
        mnuCommDetailsMod.Enabled = False
    End Sub

    Private Sub mnuDomainname_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDomainname.ItemClick
        Const cModule As String = "Domainname"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        FrmDomainName.MdiParent = Me
        FrmDomainName.Show()
        mnuDomainname.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the neighbouring items, this one opens its form with no role check.
    ''' </summary>
    Private Sub mnuAutoSMSsetting_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuAutoSMSsetting.ItemClick
        frmAutosmsmailsetting.MdiParent = Me
        frmAutosmsmailsetting.Show()
        mnuAutoSMSsetting.Enabled = False
    End Sub

    Private Sub mnuDishonorExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDishonorExport.ItemClick
        frmDishonorEntry.MdiParent = Me
        frmDishonorEntry.Show()
        mnuDishonorExport.Enabled = False
    End Sub
    Private Sub mnuCommoditymaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCommoditymaster.ItemClick
        frmCommoditymaster.MdiParent = Me
        frmCommoditymaster.Show()
        mnuCommoditymaster.Enabled = False

    End Sub

    ''' <summary>
    ''' These three brokerage items show their default instances without a role check and without
    ''' disabling the menu item.
    ''' </summary>
    Private Sub mnuBrokerageRedem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuBrokerageRedem.ItemClick
        FrmBrokerageRedem.MdiParent = Me
        FrmBrokerageRedem.Show()
    End Sub

    Private Sub mnuBrokerageRedemconf_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuBrokerageRedemconf.ItemClick
        FrmBrokRedemConf.MdiParent = Me
        FrmBrokRedemConf.Show()
    End Sub

    Private Sub mnuBrokFileGen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuBrokFileGen.ItemClick
        FrmBrokFileGen.MdiParent = Me
        FrmBrokFileGen.Show()
    End Sub

    Private Sub mnuinstclmastnew_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuinstclmastnew.ItemClick
        frmclmastinst.MdiParent = Me
        frmclmastinst.Show()
        mnuinstclmastnew.Enabled = False
    End Sub

    ''' <summary>
    ''' frmImpData is one shared default instance that serves several import items. pcImpexpOption
    ''' is assigned before Show so the form opens in the requested import mode. Choosing another
    ''' import item later writes a new option into that same object.
    ''' </summary>
    Private Sub mnuKRAstatusUpdate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuKRAstatusUpdate.ItemClick
        Const cModule As String = "KRAstatusUpdate"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "KRA Status Update"
        frmImpData.Show()
        mnuKRAstatusUpdate.Enabled = False
    End Sub

    Private Sub mnuUCCmismatch_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUCCmismatch.ItemClick
        Const cModule As String = "UCCmismatchdet"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "UCC Mismatch Details"
        frmImpData.Show()
        mnuUCCmismatch.Enabled = False
    End Sub

    Private Sub mnuimpNSDLCorporateSign_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuimpNSDLCorporateSign.ItemClick
        Const cModule As String = "IMPNSDLCORPOSIGN"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NSDL Corporate Signatory Import"
        frmImpData.Show()
        mnuimpNSDLCorporateSign.Enabled = False
    End Sub

    ''' <summary>
    ''' The NACH import goes through the same shared form but skips the role check that the other
    ''' import items perform.
    ''' </summary>
    Private Sub mnuNachImp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNachImp.ItemClick
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NACH IMPORT"
        frmImpData.Show()
        mnuNachImp.Enabled = False
    End Sub

    Private Sub mnuPANReconimport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPANReconimport.ItemClick

        Const cModule As String = "PANRECONCILIATION"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "PAN Reconciliation Import"
        frmImpData.Show()
        mnuPANReconciliation.Enabled = False
    End Sub
    ''' <summary>
    ''' Exports follow the same pattern through the shared frmexpdata instance. MainformDisplay is
    ''' called only after the role check passes, so a refused user never triggers it.
    ''' </summary>
    Private Sub mnuEstamping_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuEstamping.ItemClick

        Const cModule As String = "Estampingexport"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Export E-Stamping"
        frmexpdata.Show()
        mnuEstamping.Enabled = False
    End Sub

    ''' <summary>
    ''' This export has no role check, so MainformDisplay and the option assignment run on every
    ''' click.
    ''' </summary>
    Private Sub mnuNachReport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNachReport.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Nach Export"
        frmexpdata.Show()
        mnuNachReport.Enabled = False
    End Sub

    ''' <summary>
    ''' This is the only check in the file with a non-empty second argument, and that argument
    ''' matches the export option text set below.
    ''' </summary>
    Private Sub mnuOmenesysPOAExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuOmenesysPOAExport.ItemClick
        Const cModule As String = "ExportOmenesysPOA"
        Const cModule1 As String = "Export Omenesys POA"
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Export Omenesys POA"
        frmexpdata.Show()
        mnuOmenesysPOAExport.Enabled = False
    End Sub

    Private Sub mnuextrabrokexport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuextrabrokexport.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Export Extra Brokerage"
        frmexpdata.Show()
        mnuextrabrokexport.Enabled = False
    End Sub


    Private Sub mnuLdClientImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuLdClientImport.ItemClick
        frmLDClientImport.MdiParent = Me
        frmLDClientImport.Show()
        mnuLdClientImport.Enabled = False
    End Sub

    ''' <summary>
    ''' Creates a new response-file form on each click and does not disable the menu item, so
    ''' several of these forms can be open together. Its role check uses the same module key as the
    ''' consent-setting item below, so the same permission gates both items.
    ''' </summary>
    Private Sub mnuCKYCDataReconcile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCKYCDataReconcile.ItemClick

        Const cModule As String = "CKYCConsentsetting"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        Dim frmckycresp As New frmCKYCResponseFile

        frmckycresp.MdiParent = Me
        frmckycresp.Show()
    End Sub

    ''' <summary>
    ''' Uses the default instance and disables its item only after the form has been shown.
    ''' </summary>
    Private Sub mnuCKYCConsentsetting_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCKYCConsentsetting.ItemClick

        Const cModule As String = "CKYCConsentsetting"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub

        frmCKYCConsentSetting.MdiParent = Me
        frmCKYCConsentSetting.Show()
        mnuCKYCConsentsetting.Enabled = False
    End Sub
End Class
