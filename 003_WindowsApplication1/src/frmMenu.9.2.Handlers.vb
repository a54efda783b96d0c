Option Compare Text

Imports DevExpress.Accessibility
Imports DevExpress.CodeParser
Imports DevExpress.Utils
Imports System.Windows.forms
Imports DevExpress.XtraReports.UI

Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuutireport3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport3.ItemClick
        ' A new report form is created per click, so several report windows can be open together.
        ' pnMenuIndex selects the report and is set before Show.
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 6
        frm.Show()
    End Sub

    Private Sub mnuutireport4_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport4.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 20
        frm.Show()
    End Sub

    Private Sub mnuutirpt12_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt12.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 7
        frm.Show()
    End Sub

    Private Sub mnuutireport6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport6.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 8
        frm.Show()
    End Sub

    Private Sub mnuutirpt11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt11.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 9
        frm.Show()
    End Sub

    Private Sub mnuutirpt10_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt10.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 10
        frm.Show()
    End Sub

    Private Sub mnuutirpt9_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt9.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 15
        frm.Show()
    End Sub

    Private Sub mnuutirpt8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt8.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 16
        frm.Show()
    End Sub

    Private Sub mnuutireport13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport13.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 18
        frm.Show()
    End Sub

    Private Sub mnuEditClCode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEditClCode.ItemClick
        Dim lsrolle As String = "EDITCLIENTCODE"
        Dim lsmenu As String = "Edit Client Code"
        Dim llret As Boolean
        ' The screen opens only when Checkrole returns True.
        llret = Checkrole(lsrolle, lsmenu)
        If llret = False Then
            Exit Sub
        End If
        MainformDisplay()
        frmEditClientcode.MdiParent = Me
        frmEditClientcode.Show()
        mnuEditClCode.Enabled = False
    End Sub

    Private Sub mnuClmastaudittrailreport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RptClientMasterAudittrail.ItemClick
        Dim lfrm = New frmAuditLDReports
        ' mcoption is set to an empty string before Show.
        lfrm.mcoption = ""
        lfrm.MdiParent = Me
        lfrm.Show()
    End Sub

    Private Sub mnuFormtrackerfordispatch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFormtrackerfordispatch.ItemClick

        MainformDisplay()
        frmFormTrackerDispatched.MdiParent = Me
        frmFormTrackerDispatched.Show()
        mnuFormtrackerfordispatch.Enabled = False
    End Sub

    Private Sub mnuFormtrackerforreceipt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFormtrackerforreceipt.ItemClick

        MainformDisplay()
        frmFormTrackerReceived.MdiParent = Me
        frmFormTrackerReceived.Show()
        mnuFormtrackerforreceipt.Enabled = False
    End Sub

    Private Sub mnuldrefmast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldrefmast.ItemClick

        MainformDisplay()
        frmLdReferenceMaster.MdiParent = Me
        frmLdReferenceMaster.Show()
        mnuldrefmast.Enabled = False
    End Sub

    Private Sub mnuInOutMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInOutMaster.ItemClick

        MainformDisplay()
        frmInward.MdiParent = Me
        frmInward.Show()
        mnuInOutMaster.Enabled = False
    End Sub

    Private Sub mnulddefaultfamilysetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulddefaultfamilysetting.ItemClick
        MainformDisplay()
        frmLdFamilysetting.MdiParent = Me
        frmLdFamilysetting.Show()
        mnulddefaultfamilysetting.Enabled = False
    End Sub

    Private Sub mnuclscripbrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclscripbrok.ItemClick
        MainformDisplay()
        frmDisplayClScripBrok.MdiParent = Me
        frmDisplayClScripBrok.Show()
        mnuclscripbrok.Enabled = False
    End Sub

    Private Sub mnuldBankModification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBankModification.ItemClick
        MainformDisplay()
        frmBankDetailMaster.MdiParent = Me
        frmBankDetailMaster.Show()
        mnuldBankModification.Enabled = False
    End Sub

    Private Sub mnumodificationLet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumodificationLet.ItemClick
        ' MainformDisplay is not called here. All four letter menu items are disabled together
        ' while this shared instance is open. pnMenuIndex is set before Show.
        frmComRptLet.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.pnMenuIndex = 15
        frmComRptLet.Show()
    End Sub

    Private Sub mnuCDSLCharges_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLCharges.ItemClick
        MainformDisplay()
        frmCDSLCharges.MdiParent = Me
        frmCDSLCharges.Show()
        mnuCDSLCharges.Enabled = False
    End Sub

    Private Sub mnulddealer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulddealer.ItemClick
        MainformDisplay()
        frmLDDealermaster.MdiParent = Me
        frmLDDealermaster.Show()
        mnulddealer.Enabled = False
    End Sub

    Private Sub mnuwatermark_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuwatermark.ItemClick
        ' MainformDisplay is not called before showing this screen.
        frmwatermark.MdiParent = Me
        frmwatermark.Show()
        mnuwatermark.Enabled = False
    End Sub

    Private Sub mnuldzonal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldzonal.ItemClick
        MainformDisplay()
        frmLDZonalmaster.MdiParent = Me
        frmLDZonalmaster.Show()
        mnuldzonal.Enabled = False
    End Sub

End Class
