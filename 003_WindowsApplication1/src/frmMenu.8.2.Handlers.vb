Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub VerifyInfi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VerifyInfi.ItemClick
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            ' The connection test runs before Check_Checker, so a failed login never reaches it.
            If Check_Checker("V", "N"c) = True Then
                MainformDisplay()
                frmClientVerify.MdiParent = Me
                frmClientVerify.Show()
                ' The retransmit-verify entry is disabled too while the verify screen is open.
                VerifyInfi.Enabled = False
                ' Items opening a default form instance are disabled after Show, so a second click
                ' cannot open the same instance again.
                clverifyforretransm.Enabled = False
            End If
        End If

    End Sub

    Private Sub mnuClientUnverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientUnverify.ItemClick
        Dim prole As String = "Clientunverify"
        Dim pchoice As String = ""
        ' The role check comes first, so users without the role never trigger a connection
        ' attempt.
        If Checkrole(prole, pchoice) = False Then Exit Sub
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            If Check_Checker("U", "N"c) = True Then
                MainformDisplay()
                frmClientUnverify.MdiParent = Me
                frmClientUnverify.Show()

                mnuClientUnverify.Enabled = False
                mnuClientUnverifyRetransmit.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuClientRetransmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientRetransmit.ItemClick
        If Check_Checker("R", "N"c) = True Then
            MainformDisplay()
            frmClientReTransmit.MdiParent = Me
            frmClientReTransmit.Show()
            mnuClientRetransmit.Enabled = False
        End If
    End Sub

    Private Sub Transmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Transmit.ItemClick
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            If Check_Checker("T", "N"c) = True Then
                Dim prole As String = "CLIENTTRANSMIT"
                Dim pchoice As String = ""
                ' Here the role check follows the connection test, so connection error messages
                ' appear even to users who lack the CLIENTTRANSMIT role.
                If Checkrole(prole, pchoice) = False Then Exit Sub
                frmClientTransmit.MdiParent = Me
                MainformDisplay()
                Transmit.Enabled = False
                frmClientTransmit.Show()
            End If
        End If
    End Sub

    Private Sub mnurptclient_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptclient.ItemClick

        MainformDisplay()
        ' Each click creates a new report form, so several can be open at once and this menu item
        ' stays enabled.
        Dim frmrept As New frmRptAll
        frmrept.MdiParent = Me
        frmrept.pnMenuIndex = 1
        frmrept.Show()
    End Sub

    Private Sub mnurptverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptverify.ItemClick
        MainformDisplay()
        Dim frmrept As New frmRptAll
        frmrept.MdiParent = Me
        frmrept.pnMenuIndex = 2
        frmrept.Show()
    End Sub

    Private Sub mnurptnverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptnverify.ItemClick
        Dim frmrept As New frmRptAll
        MainformDisplay()
        frmrept.MdiParent = Me
        frmrept.pnMenuIndex = 3
        frmrept.Show()
    End Sub

    Private Sub DisplayInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DisplayInfo.ItemClick
        Dim prole As String = "Displaysetting"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then
            Exit Sub
        End If
        frmDisplaySetting.MdiParent = Me
        frmDisplaySetting.Show()
        MainformDisplay()
        DisplayInfo.Enabled = False
    End Sub

    Private Sub mnuInitBatch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInitBatch.ItemClick
        Dim prole As String = "Reinitbatch"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub
        MainformDisplay()
        frmReInitBatch.MdiParent = Me
        frmReInitBatch.Show()
        mnuInitBatch.Enabled = False
    End Sub

    Private Sub mnusetmenulevel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusetmenulevel.ItemClick
        Dim prole As String = "setresetmenu"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub
        MainformDisplay()
        frmMenuSec.MdiParent = Me
        frmMenuSec.Show()
        mnusetmenulevel.Enabled = False
    End Sub

    Private Sub mnuutireport11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport11.ItemClick
        Dim frmscommon2 As New frmcomrpt
        MainformDisplay()
        frmscommon2.MdiParent = Me
        frmscommon2.pnMenuIndex = 17
        frmscommon2.Show()
    End Sub

    Private Sub cdslpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cdslpoa.ItemClick
        MainformDisplay()
        frmMasterPOA.MdiParent = Me
        frmMasterPOA.Show()
        cdslpoa.Enabled = False
    End Sub

    Private Sub nsdlpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles nsdlpoa.ItemClick
        frmNSDLPOAmaster.MdiParent = Me
        frmNSDLPOAmaster.Show()
        nsdlpoa.Enabled = False
    End Sub

    Private Sub menuclquery_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles menuclquery.ItemClick

        MainformDisplay()
        frmQueryClient.MdiParent = Me
        frmQueryClient.Show()
        menuclquery.Enabled = False
    End Sub

    Private Sub mnuutireport1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport1.ItemClick
        Dim frmscommon20 As New frmcomrpt
        frmscommon20.MdiParent = Me
        frmscommon20.pnMenuIndex = 4
        frmscommon20.Show()
    End Sub

    Private Sub mnuScan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScan.ItemClick
        Dim prole As String = "ScanSignature"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub

        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            frmScanSignature.MdiParent = Me
            frmScanSignature.Show()
        End If
    End Sub

    Private Sub mnuScandoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScandoc.ItemClick
        Dim prole As String = "ScanDocument"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub

        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            frmScanDocument.MdiParent = Me
            frmScanDocument.Show()
        End If
    End Sub

    Private Sub mnuReceiveFranking_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReceiveFranking.ItemClick
        Dim prole As String = "ReceiveFranking"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub

        ' The franking mode global is reset to "N" before the shared franking form is shown.
        pSendfrankingCalled = "N"
        MainformDisplay()
        frmClientfranking.MdiParent = Me
        frmClientfranking.Show()
        mnuReceiveFranking.Enabled = False
    End Sub

    Private Sub mnuutireport2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport2.ItemClick
        Dim frmscommon20 As New frmcomrpt
        frmscommon20.MdiParent = Me
        frmscommon20.pnMenuIndex = 5
        frmscommon20.Show()
    End Sub

    Private Sub mnuidbiclientdetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiclientdetails.ItemClick
        ' This uses the default frmcomrpt instance, unlike the other utility reports, which create
        ' a new form. A later click reuses the same window with the new pnMenuIndex.
        frmcomrpt.MdiParent = Me
        frmcomrpt.pnMenuIndex = 11
        frmcomrpt.Show()
    End Sub

    Private Sub mnuEvlaliaWelcome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEvlaliaWelcome.ItemClick
        ' All four letter entries share the default frmComRptLet instance and set its pnMenuIndex,
        ' so they are disabled together. Otherwise another entry could change the index of the
        ' open letter form.
        frmComRptLet.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.pnMenuIndex = 14
        frmComRptLet.Show()
    End Sub

    Private Sub mnuNORBENOWelcomeOnlineOffline_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 13
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

End Class
