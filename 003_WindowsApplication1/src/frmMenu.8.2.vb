' Handles the MDI main menu: most menu clicks run an optional role check (Checkrole) and, for
' client verify, unverify, transmit and scan actions, a database connection test
' (checkconnection). Only after those pass do they call MainformDisplay, attach a child form to
' this window with MdiParent and show it. Most entries that open a shared form instance then
' disable their own menu item. A timer scrolls the address label and refreshes the Caps, Num and
' clock panels. Option Compare Text makes every string comparison here case-insensitive, so a "y"
' flag passes an = "Y" test.
Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens client verification only when checkconnection returns "Y" and Check_Checker("V", "N"c)
    ''' returns True. The result is kept in the shared lcCheckConnect field rather than a local.
    ''' </summary>
    Private Sub VerifyInfi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VerifyInfi.ItemClick
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            If Check_Checker("V", "N"c) = True Then
                MainformDisplay()
                frmClientVerify.MdiParent = Me
                frmClientVerify.Show()
                ' Both the verify entry and the verify-for-retransmit entry are disabled together,
                ' so neither can be used again from the menu once the form is up.
                VerifyInfi.Enabled = False
                clverifyforretransm.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checkrole runs first, so a user without the "Clientunverify" role never reaches the
    ''' connection test or its error boxes. The same pattern as verify follows, with checker code
    ''' "U".
    ''' </summary>
    Private Sub mnuClientUnverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientUnverify.ItemClick
        Dim prole As String = "Clientunverify"
        Dim pchoice As String = ""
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

    ''' <summary>
    ''' Opens the shared frmMasterPOA instance without any role or connection check and disables
    ''' this entry so the same instance is not shown twice.
    ''' </summary>
    Private Sub cdslpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cdslpoa.ItemClick
        MainformDisplay()
        frmMasterPOA.MdiParent = Me
        frmMasterPOA.Show()
        cdslpoa.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the neighbouring handlers, this one does not call MainformDisplay, so the four
    ''' main-menu items it disables stay enabled while this form is open.
    ''' </summary>
    Private Sub nsdlpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles nsdlpoa.ItemClick
        frmNSDLPOAmaster.MdiParent = Me
        frmNSDLPOAmaster.Show()
        nsdlpoa.Enabled = False
    End Sub

    ''' <summary>
    ''' Uses a New frmComRptClmast each time and leaves the menu item enabled, so several copies of
    ''' this report can be open at once. DebuggerStepThrough makes the debugger step over this
    ''' handler.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub mnurptClmast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptClmast.ItemClick
        Dim frmrept As New frmComRptClmast
        MainformDisplay()
        frmrept.MdiParent = Me
        frmrept.Show()
    End Sub

    ''' <summary>
    ''' Writes "CAPS" to the status bar panel while the key is locked. Otherwise it writes a blank
    ''' caption of spaces, so the panel keeps some text instead of an empty string.
    ''' </summary>
    Private Sub setCapsLockStatus()
        Dim capsLockStatus As Integer = 0
        ' Nonzero while Caps Lock is toggled on (read through WinForms, which also works where user32 is missing).
        capsLockStatus = If(Control.IsKeyLocked(Keys.CapsLock), 1, 0)
        If capsLockStatus <> 0 Then
            stBarCaps.Caption = "CAPS"
        Else
            stBarCaps.Caption = "        "
        End If
    End Sub
    ''' <summary>
    ''' Called from the timer on every tick, so DebuggerStepThrough keeps the debugger from stopping
    ''' in it each time.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub setNumLockStatus()
        Dim NumLockStatus As Integer = 0
        ' Num Lock, read the same way as Caps Lock.
        NumLockStatus = If(Control.IsKeyLocked(Keys.NumLock), 1, 0)
        If NumLockStatus <> 0 Then
            stBarNum.Caption = "NUM"
        Else
            stBarNum.Caption = "   "
        End If
    End Sub
    ''' <summary>
    ''' Each tick moves the company address label 5 pixels left, wraps it, and refreshes the
    ''' lock-key and clock panels. With Left = 10 and Width = 200, the label is reset to Me.Width on
    ''' the tick where Left reaches -200, because -200 + 200 = 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub tmScrollAddress_Tick(sender As System.Object, e As System.EventArgs) Handles tmScrollAddress.Tick
        lblCompanyAddress.Left = lblCompanyAddress.Left - 5
        ' The test uses the right edge, so the label wraps only once it has fully left the form,
        ' not when its left edge does.
        If lblCompanyAddress.Left + lblCompanyAddress.Width <= 0 Then
            lblCompanyAddress.Left = Me.Width
        End If
        setCapsLockStatus()
        setNumLockStatus()
        ' In .NET, "hh" is the 12-hour clock with no AM/PM marker, so 14:05:09 shows as 02:05:09.
        stBarCurTime.Caption = Format(Now(), "hh:mm:ss")
    End Sub

    ''' <summary>
    ''' While a drag is over the logo panel it is sent behind its sibling controls, exposing what
    ''' lies beneath. DragLeave brings it back to the front.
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
    ''' <summary>
    ''' Returns "Y" when every configured database connects and "N" otherwise. Callers compare
    ''' against "Y". It also fills the shared connection flags and credentials (gcLd*, gcCDSL*,
    ''' gcNSDL*) that other code reads.
    ''' </summary>
    Friend Function checkconnection() As String
        Try
            ' Branch logins skip the profile and every connection attempt; all three flags are
            ' forced to "Y" and no database is contacted.
            If gLoginType = LoginType.Branch Then
                gcLdconnection = "Y"
                gcCdslconnection = "Y"
                gcNsdlconnection = "Y"
                Return "Y"
            End If

            Dim prcError As String = ""
            Dim pcconnectstring As String = ""
            Dim pCDSLCheck, pLeaseCheck, pNSDLCheck As String
            ' Presets the function's return value to "N". This covers a profile table with zero
            ' rows, which falls through to the final Return checkconnection.
            pCDSLCheck = "" : pNSDLCheck = "" : pLeaseCheck = "" : checkconnection = "N"
            Dim dtProfile As DataTable
            ' Only row 0 of the profile table is read; any further rows are ignored.
            dtProfile = CryptingEngine.GetProfileDetails()
            If dtProfile IsNot Nothing Then
                If dtProfile.Rows.Count > 0 Then
                    ' Each of the three sources follows the same rule: a blank connect string sets
                    ' its flag to "N" and clears its credentials, while a non-blank one sets "Y"
                    ' and loads the trimmed user name, password and connect string.
                    If dtProfile.Rows(0)("CLDCONNECTSTRING").ToString().Trim() = "" Then
                        gcLdconnection = "N"
                        gcLdUsername = ""
                        gcLdpassword = ""
                        gcLdDatabasestring = ""
                    Else
                        gcLdconnection = "Y"
                        gcLdUsername = IIf(IsDBNull(dtProfile.Rows(0)("CLDUSERNAME").ToString()), "", dtProfile.Rows(0)("CLDUSERNAME").ToString.Trim())
                        gcLdpassword = IIf(IsDBNull(dtProfile.Rows(0)("CLDPASSWORD").ToString()), "", dtProfile.Rows(0)("CLDPASSWORD").ToString.Trim())
                        gcLdDatabasestring = IIf(IsDBNull(dtProfile.Rows(0)("CLDCONNECTSTRING").ToString()), "", dtProfile.Rows(0)("CLDCONNECTSTRING").ToString.Trim())
                    End If

                    If dtProfile.Rows(0)("CLDCDSLCONNECTSTRING").ToString().Trim() = "" Then
                        gcCdslconnection = "N"
                        gcCDSLUsername = ""
                        gcCDSLpassword = ""
                        gcCDSLDatabasestring = ""
                    Else
                        gcCdslconnection = "Y"
                        gcCDSLUsername = IIf(IsDBNull(dtProfile.Rows(0)("CLDCDSLUSERNAME").ToString()), "", dtProfile.Rows(0)("CLDCDSLUSERNAME").ToString.Trim())
                        gcCDSLpassword = IIf(IsDBNull(dtProfile.Rows(0)("CLDCDSLPASSWORD").ToString()), "", dtProfile.Rows(0)("CLDCDSLPASSWORD").ToString.Trim())
                        gcCDSLDatabasestring = IIf(IsDBNull(dtProfile.Rows(0)("CLDCDSLCONNECTSTRING").ToString()), "", dtProfile.Rows(0)("CLDCDSLCONNECTSTRING").ToString.Trim())
                    End If

                    If dtProfile.Rows(0)("CLDNSDLCONNECTSTRING").ToString().Trim() = "" Then
                        gcNsdlconnection = "N"
                        gcNSDLUsername = ""
                        gcNSDLpassword = ""
                        gcNSDLDatabasestring = ""
                    Else
                        gcNsdlconnection = "Y"
                        gcNSDLUsername = IIf(IsDBNull(dtProfile.Rows(0)("CLDNDSLUSERNAME").ToString()), "", dtProfile.Rows(0)("CLDNDSLUSERNAME").ToString.Trim())
                        gcNSDLpassword = IIf(IsDBNull(dtProfile.Rows(0)("CLDNSDLPASSWORD").ToString()), "", dtProfile.Rows(0)("CLDNSDLPASSWORD").ToString.Trim())
                        gcNSDLDatabasestring = IIf(IsDBNull(dtProfile.Rows(0)("CLDNSDLCONNECTSTRING").ToString()), "", dtProfile.Rows(0)("CLDNSDLCONNECTSTRING").ToString.Trim())
                    End If

                    ' When all three connect strings are blank this repeats the clearing done
                    ' above, leaving all three flags at "N".
                    If dtProfile.Rows(0)("CLDNSDLCONNECTSTRING").ToString().Trim() = "" And dtProfile.Rows(0)("CLDCDSLCONNECTSTRING").ToString().Trim() = "" And dtProfile.Rows(0)("CLDCONNECTSTRING").ToString().Trim() = "" Then
                        gcNsdlconnection = "N"
                        gcCdslconnection = "N"
                        gcLdconnection = "N"
                        gcNSDLDatabasestring = ""
                        gcCDSLDatabasestring = ""
                        gcLdDatabasestring = ""
                    End If
                    ' These are String variables, so assigning True stores the text "True". The
                    ' later = False comparisons convert that text back to Boolean.
                    pCDSLCheck = True : pNSDLCheck = True : pLeaseCheck = True

                    ' A source counts as failed when its flag is "N" or its user name or password
                    ' is blank. An unconfigured source therefore makes the whole check fail, not
                    ' just get skipped.
                    If gcCdslconnection = "Y" Then
                        If gcCDSLUsername <> "" And gcCDSLpassword <> "" Then
                            pCDSLCheck = DP_Connect(gcCDSLUsername, gcCDSLpassword, gcCDSLDatabasestring, pcconnectstring)
                        Else
                            pCDSLCheck = False
                        End If
                    Else
                        pCDSLCheck = False
                    End If

                    If gcNsdlconnection = "Y" Then
                        If gcNSDLUsername <> "" And gcNSDLpassword <> "" Then
                            pNSDLCheck = DP_Connect(gcNSDLUsername, gcNSDLpassword, gcNSDLDatabasestring, pcconnectstring)
                        Else
                            pNSDLCheck = False
                        End If
                    Else
                        pNSDLCheck = False
                    End If

                    ' All three DP_Connect attempts run before any result is reported, so every
                    ' configured database is contacted even when an earlier one has already
                    ' failed.
                    If gcLdconnection = "Y" Then
                        If gcLdUsername <> "" And gcLdpassword <> "" Then
                            pLeaseCheck = DP_Connect(gcLdUsername, gcLdpassword, gcLdDatabasestring, pcconnectstring)
                        Else
                            pLeaseCheck = False
                        End If
                    Else
                        pLeaseCheck = False
                    End If

                    ' Failures are reported in a fixed order with one message box each, and the
                    ' first one returns "N". For example, if only the lease connect string is set,
                    ' the second source's check is False, so its message appears and "N" is
                    ' returned even though the lease connection succeeded.
                    If pCDSLCheck = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Cannot Connect to CDSL Database", "ZENSATRO -  Error Connection ")
                        dtProfile = Nothing
                        Return "N"
                    End If
                    If pNSDLCheck = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Cannot Connect to NSDL Database", "ZENSATRO -  Error Connection ")
                        dtProfile = Nothing
                        Return "N"
                    End If
                    If pLeaseCheck = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Cannot Connect to LD Database", "ZENSATRO -  Error Connection ")
                        dtProfile = Nothing
                        Return "N"
                    End If

                    dtProfile = Nothing
                    Return "Y"
                End If
            Else
                ' A Nothing profile table returns "N" with no message to the user.
                Return "N"
            End If

            Return checkconnection
        Catch ex As Exception
            ' On any exception the return value becomes "N" and CatchOperations receives the
            ' exception with this form as owner.
            checkconnection = "N"
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Disables four main-menu items before a child form is opened. The handlers that call it do
    ''' not re-enable them.
    ''' </summary>
    Private Sub MainformDisplay()
        mnucompparameter.Enabled = False
        mnCompany.Enabled = False
        mnumandatory.Enabled = False
        mnuResetDisplay.Enabled = False
    End Sub

    Private Sub mnuIDBIwelcome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
    End Sub

    ''' <summary>
    ''' Uses the shared frmcomrpt instance. The pnMenuIndex value, set before Show, is what
    ''' distinguishes the menu entries that open this same report form (11 here; 17, 4 and 5 below).
    ''' </summary>
    Private Sub mnuidbiclientdetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiclientdetails.ItemClick
        frmcomrpt.MdiParent = Me
        frmcomrpt.pnMenuIndex = 11
        frmcomrpt.Show()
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

    ''' <summary>
    ''' Disables the three sibling letter entries along with this one before setting pnMenuIndex to
    ''' 14 and showing the shared frmComRptLet.
    ''' </summary>
    Private Sub mnuEvlaliaWelcome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEvlaliaWelcome.ItemClick
        frmComRptLet.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.pnMenuIndex = 14
        frmComRptLet.Show()
    End Sub

    ''' <summary>
    ''' Checkrole receives both a role key and a display caption here. Other handlers pass an empty
    ''' caption.
    ''' </summary>
    Private Sub mnulabel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulabel.ItemClick
        Dim prole As String = "Masterlabel"
        Dim pchoice As String = "Master Label Identifier"
        If Checkrole(prole, pchoice) = False Then Exit Sub

        MainformDisplay()
        frmMasterLabel.MdiParent = Me
        frmMasterLabel.Show()
        mnulabel.Enabled = False
    End Sub

    ''' <summary>
    ''' Creates a New frmcomrpt rather than using the shared instance, so this entry stays enabled
    ''' and can open several copies.
    ''' </summary>
    Private Sub mnuutireport11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport11.ItemClick
        Dim frmscommon2 As New frmcomrpt
        MainformDisplay()
        frmscommon2.MdiParent = Me
        frmscommon2.pnMenuIndex = 17
        frmscommon2.Show()
    End Sub

    Private Sub mnuproductmast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuproductmast.ItemClick
        MainformDisplay()
        FrmProductMaster.MdiParent = Me
        FrmProductMaster.Show()
        mnuproductmast.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike verify and transmit, retransmit checks only Check_Checker with code "R"; no
    ''' connection test is made.
    ''' </summary>
    Private Sub mnuClientRetransmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientRetransmit.ItemClick
        If Check_Checker("R", "N"c) = True Then
            MainformDisplay()
            frmClientReTransmit.MdiParent = Me
            frmClientReTransmit.Show()
            mnuClientRetransmit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The order here is connection test, then Check_Checker("T", "N"c), then the "CLIENTTRANSMIT"
    ''' role. A user without the role still triggers the connection attempt and any of its error
    ''' boxes.
    ''' </summary>
    Private Sub Transmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Transmit.ItemClick
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            If Check_Checker("T", "N"c) = True Then
                Dim prole As String = "CLIENTTRANSMIT"
                Dim pchoice As String = ""
                If Checkrole(prole, pchoice) = False Then Exit Sub
                frmClientTransmit.MdiParent = Me
                MainformDisplay()
                Transmit.Enabled = False
                frmClientTransmit.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the three client report entries opens a New frmRptAll. They differ only in
    ''' pnMenuIndex (1, 2 and 3), which is set before Show.
    ''' </summary>
    Private Sub mnurptclient_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptclient.ItemClick

        MainformDisplay()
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

    Private Sub mnujrgschmmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnujrgschmmaster.ItemClick

        MainformDisplay()
        frmVELNEDEXSchemeMaster.MdiParent = Me
        frmVELNEDEXSchemeMaster.Show()
        mnujrgschmmaster.Enabled = False
    End Sub

    Private Sub menuclquery_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles menuclquery.ItemClick

        MainformDisplay()
        frmQueryClient.MdiParent = Me
        frmQueryClient.Show()
        menuclquery.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens a New frmcomrpt with index 4 and without calling MainformDisplay, so the main-menu
    ''' items stay enabled.
    ''' </summary>
    Private Sub mnuutireport1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport1.ItemClick
        Dim frmscommon20 As New frmcomrpt
        frmscommon20.MdiParent = Me
        frmscommon20.pnMenuIndex = 4
        frmscommon20.Show()
    End Sub

    Private Sub mnuReceiveFranking_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReceiveFranking.ItemClick
        Dim prole As String = "ReceiveFranking"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub

        ' The shared pSendfrankingCalled flag is reset to "N" before the franking form is shown.
        pSendfrankingCalled = "N"
        MainformDisplay()
        frmClientfranking.MdiParent = Me
        frmClientfranking.Show()
        mnuReceiveFranking.Enabled = False
    End Sub

    ''' <summary>
    ''' Signature scanning needs the "ScanSignature" role and a passing connection check. It neither
    ''' disables its menu item nor calls MainformDisplay.
    ''' </summary>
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

    ''' <summary>
    ''' Document scanning has the same shape as signature scanning but checks the "ScanDocument"
    ''' role.
    ''' </summary>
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

    Private Sub mnuutireport2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport2.ItemClick
        Dim frmscommon20 As New frmcomrpt
        frmscommon20.MdiParent = Me
        frmscommon20.pnMenuIndex = 5
        frmscommon20.Show()
    End Sub

    ''' <summary>
    ''' Opens user maintenance with no role check and disables its own entry.
    ''' </summary>
    Private Sub mnUser_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnUser.ItemClick
        MainformDisplay()
        frmUser.MdiParent = Me
        frmUser.Show()
        mnUser.Enabled = False
    End Sub
    Private Sub mnecommbrmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnecommbrmaster.ItemClick

        MainformDisplay()
        frmCommonBranchmaster.MdiParent = Me
        frmCommonBranchmaster.Show()
        mnecommbrmaster.Enabled = False
    End Sub

    ''' <summary>
    ''' Only when gCompanyinfo(16) equals "0035" must LdSchil.dll exist in the application's startup
    ''' folder. Otherwise the check is skipped, and a missing file stops the handler before the role
    ''' check.
    ''' </summary>
    Private Sub Clientinfoforretransmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Clientinfoforretransmit.ItemClick
        If gCompanyinfo(16) = "0035" Then
            If Not System.IO.File.Exists(Application.StartupPath & "\LdSchil.dll") Then
                DevExpress.XtraEditors.XtraMessageBox.Show("LdSchil dll Not Found,Please update ", Me.Text)
                Exit Sub
            End If
        End If

        Dim prole As String = "CLIENTMODIFICATION"
        Dim pchoice As String = "Client Modification"
        If Checkrole(prole, pchoice) = False Then Exit Sub
        ' pCalledFromQuickSearch and gcClmastOption are shared values set before
        ' FrmClientMaster_New is shown. Both this entry and MastInfo are disabled while the form
        ' is open.
        pCalledFromQuickSearch = False
        gcClmastOption = "RetrasnmitMasterInfo"
        Clientinfoforretransmit.Enabled = False
        MainformDisplay()
        MastInfo.Enabled = False
        FrmClientMaster_New.MdiParent = Me
        FrmClientMaster_New.Show()
    End Sub


    ''' <summary>
    ''' Opens batch re-initialisation after the "Reinitbatch" role check and disables its entry.
    ''' </summary>
    Private Sub mnuInitBatch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInitBatch.ItemClick
        Dim prole As String = "Reinitbatch"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub
        MainformDisplay()
        frmReInitBatch.MdiParent = Me
        frmReInitBatch.Show()
        mnuInitBatch.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens menu-level security after the "setresetmenu" role check and disables its entry.
    ''' </summary>
    Private Sub mnusetmenulevel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusetmenulevel.ItemClick
        Dim prole As String = "setresetmenu"
        Dim pchoice As String = ""
        If Checkrole(prole, pchoice) = False Then Exit Sub
        MainformDisplay()
        frmMenuSec.MdiParent = Me
        frmMenuSec.Show()
        mnusetmenulevel.Enabled = False
    End Sub

    ''' <summary>
    ''' The display settings form is shown before MainformDisplay runs, unlike most handlers here,
    ''' which disable the main-menu items first.
    ''' </summary>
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
End Class
