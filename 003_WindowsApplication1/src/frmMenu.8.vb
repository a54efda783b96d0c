' Menu handlers for the main MDI form: a click runs a chain of gates and, if all pass, clears the
' main area, shows a child form inside this window and usually disables the item that opened it.
' The gates are the GN_MenuSegPassRights flag, a GetSysConfig result of "Y", CheckMenuAccess with
' a menu key, and VerifyPassword with a password key. Each handler uses its own subset and order,
' and it returns silently at the first gate that fails. Report items instead create a fresh
' frmRptAll and choose its content through pnMenuIndex. Two timers refresh the status bar, a
' scrolling address label and a memory readout. Option Compare Text makes each "Y" comparison here
' case-insensitive, so "y" also matches.
Option Compare Text

Imports System.Drawing.Printing.PrinterSettings
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Proxy
Imports TORVEDOR.Common
Imports TORVEDOR.Execute
Imports TORVEDOR.Security
Imports TORVEDOR.UI

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the latest GetSysConfig result; each handler that tests it overwrites it first, so no
    ''' value carries meaning from one click to the next.
    ''' </summary>
    Private MsRtn As String

    ''' <summary>
    ''' Opens without the flag, config or password gates that most other maintenance items use.
    ''' </summary>
    Private Sub mnuproductmast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuproductmast.ItemClick

        ResetMainArea()
        ' frmScanDoc is used as its default instance, so later access reaches the same window
        ' until that window is disposed.
        frmScanDoc.MdiParent = Me
        frmScanDoc.Show()
        ' Disabling the item keeps a second click from re-showing the same form.
        mnuproductmast.Enabled = False

    End Sub

    ''' <summary>
    ''' Once the form is open, both this item and clverifyforretransm are disabled, so neither can
    ''' open frmVerifyImageDEAP again from here.
    ''' </summary>
    Private Sub VerifyInfi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VerifyInfi.ItemClick
        If GN_MenuSegPassRights = "Y" Then Exit Sub

        MsRtn = GetSysConfig()
        If MsRtn = "Y" Then
            If CheckMenuAccess("MENU_VERIFY", "N"c) Then
                ResetMainArea()
                frmVerifyImageDEAP.MdiParent = Me
                frmVerifyImageDEAP.Show()
                VerifyInfi.Enabled = False
                clverifyforretransm.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' The password is asked before the system config and menu access checks, so the prompt appears
    ''' even when those later checks would refuse.
    ''' </summary>
    Private Sub mnuClientUnverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientUnverify.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        Dim LsPass As String = "PASS_UNVERIFY"
        Dim LsPassword As String = ""

        If VerifyPassword(LsPass, LsPassword) = False Then Exit Sub

        MsRtn = GetSysConfig()
        If MsRtn = "Y" Then
            If CheckMenuAccess("MENU_UNVERIFY", "N"c) Then
                ResetMainArea()
                frmUnVerifyClientDEAP.MdiParent = Me
                frmUnVerifyClientDEAP.Show()
                mnuClientUnverify.Enabled = False
                mnuClientUnverifyRetransmit.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the flag and menu access are checked here; there is no config or password gate.
    ''' </summary>
    Private Sub mnuClientRetransmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientRetransmit.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub
        If CheckMenuAccess("MENU_RETRANSMIT", "N"c) Then
            ResetMainArea()
            frmClientRetransmit.MdiParent = Me
            frmClientRetransmit.Show()
            mnuClientRetransmit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The password is checked last, after config and menu access have passed, so users without
    ''' access never see the prompt.
    ''' </summary>
    Private Sub Transmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Transmit.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        MsRtn = GetSysConfig()

        If MsRtn = "Y" Then
            If CheckMenuAccess("MENU_TRANSMIT", "N"c) Then
                Dim LsPass As String = "PFTPCS"

                Dim LsPassword As String = ""

                If VerifyPassword(LsPass, LsPassword) = False Then Exit Sub

                frmUpload.MdiParent = Me
                ResetMainArea()
                Me.Transmit.Enabled = False
                frmUpload.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each report item creates a new frmRptAll rather than using a default instance, so several
    ''' report windows can be open at once. pnMenuIndex (1 here, 2 and 3 below, 17 for the utility
    ''' item) is set before Show.
    ''' </summary>
    Private Sub mnurptclient_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptclient.ItemClick
        ResetMainArea()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 1
        frm.Show()
    End Sub

    Private Sub mnurptverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptverify.ItemClick
        ResetMainArea()
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 2
        frm.Show()
    End Sub

    Private Sub mnurptnverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptnverify.ItemClick
        Dim frm As New frmRptAll
        ResetMainArea()
        frm.MdiParent = Me
        frm.pnMenuIndex = 3
        frm.Show()
    End Sub

    Private Sub mnurptClmast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptClmast.ItemClick
        Dim frm As New frmComRptClmast
        ResetMainArea()
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' A nonzero GetKeyState result, meaning the key is toggled on or held down, shows CAPS.
    ''' DebuggerStepThrough keeps the debugger from stepping into this timer-driven routine.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub ChkStatusCaps()
        Dim aRet As Integer = 0
        aRet = GetKeyState(&H14)
        If aRet Then
            stBarCaps.Caption = "CAPS"
        Else
            stBarCaps.Caption = ""
        End If
    End Sub

    ''' <summary>
    ''' Same test as ChkStatusCaps, applied to the Num Lock key.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub ChkStatusNum()
        Dim aRet As Integer = 0
        aRet = GetKeyState(&H90)
        If aRet Then
            stBarNum.Caption = "NUM"
        Else
            stBarNum.Caption = ""
        End If
    End Sub

    ''' <summary>
    ''' On each tick the label moves 5 pixels left; once its right edge reaches 0 it jumps to the
    ''' form's width and re-enters from the right. For example, with Width 200 and Left -195, the
    ''' tick sets Left to -200, the sum is 0, and Left becomes Me.Width. The same tick refreshes the
    ''' key indicators and the clock, which "hh" and "tt" render in 12-hour form with an AM/PM
    ''' marker.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub tmScrollAddress_Tick(sender As Object, e As EventArgs) Handles tmScrollAddress.Tick
        lblCompanyAddress.Left = lblCompanyAddress.Left - 5
        If (lblCompanyAddress.Left + lblCompanyAddress.Width) <= 0 Then lblCompanyAddress.Left = Me.Width
        ChkStatusCaps()
        ChkStatusNum()
        Me.stBarCurTime.Caption = Format(Now, "dd/MM/yyyy hh:mm:ss tt")
    End Sub

    ''' <summary>
    ''' Reads this process's private working set in bytes and divides it by 1,000,000, giving
    ''' decimal megabytes with a fraction. For example, 52,428,800 bytes shows as "Memory: 52.4288
    ''' MB". The counter is created and disposed on every tick.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub tmemory_Tick(sender As Object, e As EventArgs) Handles tmemory.Tick
        Dim myProcessName As String = Process.GetCurrentProcess().ProcessName
        Using pc As New PerformanceCounter("Process", "Working Set - Private", myProcessName)

            lblmemory.Text = String.Format("Memory: {0} MB", pc.RawValue / 1000000)
        End Using
    End Sub

    ''' <summary>
    ''' Uses only the flag and the password gate; there is no config or menu access check.
    ''' </summary>
    Private Sub DisplayInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DisplayInfo.ItemClick
        If GN_MenuSegPassRights = "Y" Then Exit Sub

        Dim LsPass As String = "PASS_DISPLAYINFO"
        Dim LsPassword As String = ""

        If VerifyPassword(LsPass, LsPassword) = False Then Exit Sub

        frmDisplayInfo.MdiParent = Me
        frmDisplayInfo.Show()
        ResetMainArea()
        DisplayInfo.Enabled = False
    End Sub

    Private Sub mnUser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnUser.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        ResetMainArea()
        frmMainUsers.MdiParent = Me
        frmMainUsers.Show()
        mnUser.Enabled = False

    End Sub

    ''' <summary>
    ''' Passes a non-empty second argument to VerifyPassword, unlike the other password-gated items.
    ''' </summary>
    Private Sub mnulabel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulabel.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        Dim LsPass As String = "PASS_LABEL"
        Dim LsPassword As String = "DEFAULT_PASSWORD"

        If VerifyPassword(LsPass, LsPassword) = False Then Exit Sub

        ResetMainArea()
        frmEbateParameterMaster.MdiParent = Me
        frmEbateParameterMaster.Show()

        mnulabel.Enabled = False
    End Sub

    Private Sub mnuInitBatch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInitBatch.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        Dim LsPass As String = "PASS_INITBATCH"
        Dim LsPassword As String = ""

        If VerifyPassword(LsPass, LsPassword) = False Then Exit Sub

        ResetMainArea()
        frmClaim.MdiParent = Me
        frmClaim.Show()
        mnuInitBatch.Enabled = False

    End Sub

    Private Sub mnusetmenulevel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusetmenulevel.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        Dim LsPass As String = "PASS_MENULEVEL"
        Dim LsPassword As String = ""

        If VerifyPassword(LsPass, LsPassword) = False Then Exit Sub

        ResetMainArea()
        frmSetMenuLevel.MdiParent = Me
        frmSetMenuLevel.Show()
        Me.mnusetmenulevel.Enabled = False

    End Sub

    Private Sub mnecommbrmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnecommbrmaster.ItemClick

        If GN_MenuSegPassRights = "Y" Then Exit Sub

        ResetMainArea()
        frmComMasterRecord.MdiParent = Me
        frmComMasterRecord.Show()
        mnecommbrmaster.Enabled = False

    End Sub

    Private Sub mnuutireport11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport11.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 17
        frm.Show()
    End Sub

    ''' <summary>
    ''' While a drag is over the logo panel, the panel is sent behind its sibling controls; DragOver
    ''' repeats this on every move, and DragLeave brings the panel back to the front.
    ''' </summary>
    Private Sub PnlCntrApexlogo_DragEnter(sender As Object, e As DragEventArgs) Handles PnlCntrApexlogo.DragEnter
        PnlCntrApexlogo.SendToBack()
    End Sub

    Private Sub PnlCntrApexlogo_DragLeave(sender As Object, e As EventArgs) Handles PnlCntrApexlogo.DragLeave
        PnlCntrApexlogo.BringToFront()
    End Sub

    Private Sub PnlCntrApexlogo_DragOver(sender As Object, e As DragEventArgs) Handles PnlCntrApexlogo.DragOver
        PnlCntrApexlogo.SendToBack()
    End Sub

    Private Sub cdslpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cdslpoa.ItemClick
        If GN_MenuSegPassRights = "Y" Then Exit Sub

        ResetMainArea()
        frmCdslPoa.MdiParent = Me
        frmCdslPoa.Show()
        Me.cdslpoa.Enabled = False
    End Sub

    Private Sub nsdlpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles nsdlpoa.ItemClick
        If GN_MenuSegPassRights = "Y" Then Exit Sub
        frmDemateDepositoryPoa.MdiParent = Me
        frmDemateDepositoryPoa.Show()
        Me.nsdlpoa.Enabled = False
    End Sub
End Class
