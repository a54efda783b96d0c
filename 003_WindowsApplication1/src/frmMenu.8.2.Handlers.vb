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

    Private Sub mnuInitBatch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInitBatch.ItemClick
        Dim prole As String = "Reinitbatch"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub
        MainformDisplay()
        frmReInitBatch.MdiParent = Me
        frmReInitBatch.Show()
        mnuInitBatch.Enabled = False
    End Sub

    Private Sub menuclquery_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles menuclquery.ItemClick

        MainformDisplay()
        frmQueryClient.MdiParent = Me
        frmQueryClient.Show()
        menuclquery.Enabled = False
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
