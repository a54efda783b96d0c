' Menu click handlers of the main MDI form open child windows for CDSL holder-deletion responses,
' ECS mandate entry and verification, ECS mandate import and export, and NSDL DP modification
' export. The import and export handlers act only when gcConnectioMode is not "Online". They pass
' a key to clsOnlineProcess.OnlineAccessCheck, call OnlineFormClosed, then set the shared option
' form's mode string before Show. The ECS mandate handlers build a new frmECSMandateMaster each
' time and pass the mode through pcOption. Option Compare Text makes the "Online" test ignore
' case.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports TORVEDOR

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuNsdlImpMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCdslDeleteHolderResponce.ItemClick
        ' Because comparison ignores case, "ONLINE" also skips the handler, while any other value,
        ' including an empty one, goes on.
        If gcConnectioMode <> "Online" Then
            Dim Path As String = "CdslDeleteHolderResponce"
            Dim Str As String = ""
            ' A False result ends the handler before any form is touched; Path holds the same key
            ' that is later given to the form.
            If Not clsOnlineProcess.OnlineAccessCheck(Path, Str) Then Exit Sub
            OnlineFormClosed()
            frmImpExpOption.MdiParent = Me
            ' The mode string is set before Show so the form opens in the chosen import mode.
            frmImpExpOption.pcImpexpOption = "CdslDeleteHolderResponce"
            frmImpExpOption.Show()
            mnuCdslDeleteHolderResponce.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Unlike the import and export handlers, no connection-mode or access check runs here.
    ''' </summary>
    Private Sub mnuECSMandate_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuECSMandate.ItemClick

        Dim frmECSMandate As New frmECSMandateMaster
        frmECSMandate.MdiParent = Me
        frmECSMandate.pcOption = "ECSMANDATE"
        frmECSMandate.Show()
        mnuECSMandate.Enabled = False
    End Sub
    Private Sub mnuECSMandateVerify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuECSMandateVerify.ItemClick
        Dim frmECSMandate As New frmECSMandateMaster
        frmECSMandate.MdiParent = Me
        frmECSMandate.pcOption = "ECSMANDATEVERIFY"
        frmECSMandate.Text = "ECS MANDATE VERIFY"
        frmECSMandate.Show()
        mnuECSMandateVerify.Enabled = False
    End Sub
    ''' <summary>
    ''' Unlike the other handlers, this one leaves its menu item enabled after showing the form.
    ''' </summary>
    Private Sub mnuecsimport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuecsimport.ItemClick
        If gcConnectioMode <> "Online" Then
            Dim Path As String = "ECSMandateResponse"
            Dim Str As String = ""
            If Not clsOnlineProcess.OnlineAccessCheck(Path, Str) Then Exit Sub
            OnlineFormClosed()
            frmImpExpOption.MdiParent = Me
            frmImpExpOption.pcImpexpOption = "ECSMandateResponse"
            frmImpExpOption.Show()
        End If
    End Sub
    Private Sub mnuecsexport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuecsexport.ItemClick
        If gcConnectioMode <> "Online" Then
            Dim Path As String = "ECSMandateReqExp"
            Dim Str As String = ""
            If Not clsOnlineProcess.OnlineAccessCheck(Path, Str) Then Exit Sub
            OnlineFormClosed()
            frmExportOption.MdiParent = Me
            frmExportOption.pcImpExpOption = "ECSMandateReqExp"
            frmExportOption.Show()
            mnuecsexport.Enabled = False
        End If
    End Sub
    Private Sub mnuDPModificationnsdl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPModificationnsdl.ItemClick
        If gcConnectioMode <> "Online" Then
            Dim Path As String = "NSDLDPModificationDetails"

            Dim Str As String = ""
            If Not clsOnlineProcess.OnlineAccessCheck(Path, Str) Then Exit Sub
            OnlineFormClosed()
            frmExportOption.MdiParent = Me
            frmExportOption.pcImpExpOption = "NSDLDPModificationDetails"
            frmExportOption.Show()
            mnuDPModificationnsdl.Enabled = False
        End If
    End Sub
End Class
