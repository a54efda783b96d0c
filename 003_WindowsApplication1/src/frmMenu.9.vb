' Menu handlers for an MDI parent form that decide whether child forms may open. Each scan handler
' checks the Cllev gate and web service details, then calls smenuScan. smenuScan loads one profile
' row, copies three sets of server host, user and password into globals, and probes each
' configured server; it returns "2046" only when all three connect. The other handlers call
' AccessControl to disable a fixed set of menu items, attach a child form to this parent, show it
' and disable the clicked item. State is shared through globals such as gSrv1Flag..gSrv3Flag,
' their credentials, Cllev and the scndoval field.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.IO
Imports CCMService.Entity

Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraReports.UI

Imports System.Xml
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the latest smenuScan result; both scan handlers open their form only when it equals
    ''' "2046".
    ''' </summary>
    Dim scndoval As String
    ''' <summary>
    ''' Returns "2046" when the scan may proceed and "Successfully Complete ..." otherwise,
    ''' including after a logged exception. The gSrv* globals it fills are left set for later
    ''' callers.
    ''' </summary>
    Friend Function smenuScan() As String
        Try
            ' On a test PC all three flags become "2046" and the method returns at once, skipping
            ' the profile lookup and every connection check.
            If gPcMode = PcModes.TestPC Then
                gSrv1Flag = "2046"
                gSrv2Flag = "2046"
                gSrv3Flag = "2046"
                Return "2046"
            End If
            Dim rsTpath As DataTable
            Dim strTmp As String = ""
            Dim strErrMsg As String = ""
            Dim strSrv2Ok As String = ""
            Dim strSrv3Ok As String = ""
            Dim strSrv1Ok As String = ""
            ' This default result is replaced by "2046" only after all three checks pass, so every
            ' early exit reports the scan as not ready.
            smenuScan = "Successfully Complete ..."
            rsTpath = CryptingEngine.GetProfileDetails
            ' A null table returns the default at once; an empty table skips every check and also
            ' returns the default.
            If Not rsTpath Is Nothing Then
                If rsTpath.Rows.Count > 0 Then
                    ' A blank password means the server is not configured: its flag gets the
                    ' non-ready text and its credentials are cleared. For example, SRV1_PWD "   "
                    ' trims to "", so strSrv1Ok later becomes False.
                    If rsTpath.Rows(0)("SRV1_PWD").ToString.Trim() = "" Then

                        gSrv1Flag = "Successfully Complete ..."
                        gSrv1Host = ""
                        gSrv1User = ""
                        gSrv1Pwd = ""

                    Else

                        ' A "2046" flag marks this server to be probed below with the credentials
                        ' copied here.
                        gSrv1Flag = "2046"
                        gSrv1Host = IIf(IsDBNull(rsTpath.Rows(0)("SRV1_HOST").ToString), "", rsTpath.Rows(0)("SRV1_HOST").ToString)
                        gSrv1User = IIf(IsDBNull(rsTpath.Rows(0)("SRV1_USER").ToString), "", rsTpath.Rows(0)("SRV1_USER").ToString)
                        gSrv1Pwd = IIf(IsDBNull(rsTpath.Rows(0)("SRV1_PWD").ToString), "", rsTpath.Rows(0)("SRV1_PWD").ToString.Trim())

                    End If

                    If rsTpath.Rows(0)("SRV2_PWD").ToString.Trim() = "" Then

                        gSrv2Flag = "Successfully Complete ..."
                        gSrv2Host = ""
                        gSrv2User = ""
                        gSrv2Pwd = ""

                    Else

                        gSrv2Flag = "2046"
                        gSrv2Host = IIf(IsDBNull(rsTpath.Rows(0)("SRV2_HOST").ToString), "", rsTpath.Rows(0)("SRV2_HOST").ToString.Trim())
                        gSrv2User = IIf(IsDBNull(rsTpath.Rows(0)("SRV2_USER").ToString), "", rsTpath.Rows(0)("SRV2_USER").ToString.Trim())
                        gSrv2Pwd = IIf(IsDBNull(rsTpath.Rows(0)("SRV2_PWD").ToString), "", rsTpath.Rows(0)("SRV2_PWD").ToString.Trim())

                    End If

                    If rsTpath.Rows(0)("SRV3_PWD").ToString.Trim() = "" Then

                        gSrv3Flag = "Successfully Complete ..."
                        gSrv3Host = ""
                        gSrv3User = ""
                        gSrv3Pwd = ""

                    Else

                        gSrv3Flag = "2046"
                        gSrv3Host = IIf(IsDBNull(rsTpath.Rows(0)("SRV3_HOST").ToString), "", rsTpath.Rows(0)("SRV3_HOST").ToString.Trim())
                        gSrv3User = IIf(IsDBNull(rsTpath.Rows(0)("SRV3_USER").ToString), "", rsTpath.Rows(0)("SRV3_USER").ToString.Trim())
                        gSrv3Pwd = IIf(IsDBNull(rsTpath.Rows(0)("SRV3_PWD").ToString), "", rsTpath.Rows(0)("SRV3_PWD").ToString.Trim())

                    End If

                    ' When all three passwords are blank, the resets here repeat what the three
                    ' branches above have already done.
                    If rsTpath.Rows(0)("SRV3_PWD").ToString.Trim() = "" And rsTpath.Rows(0)("SRV2_PWD").ToString.Trim() = "" And rsTpath.Rows(0)("SRV1_PWD").ToString.Trim() = "" Then

                        gSrv3Flag = "Successfully Complete ..."
                        gSrv2Flag = "Successfully Complete ..."
                        gSrv1Flag = "Successfully Complete ..."
                        gSrv3Pwd = ""
                        gSrv2Pwd = ""
                        gSrv1Pwd = ""

                    End If

                    ' Each result starts as "True" and is overwritten: CheckServerConnection's
                    ' result when the flag is "2046" and host and user are non-empty, otherwise
                    ' "False". CBool later parses these strings back.
                    strSrv2Ok = CStr(True)
                    strSrv3Ok = CStr(True)
                    strSrv1Ok = CStr(True)
                    If gSrv2Flag = "2046" Then
                        If gSrv2Host <> "" And gSrv2User <> "" Then
                            strSrv2Ok = CStr(CheckServerConnection(gSrv2Host, gSrv2User, gSrv2Pwd, strErrMsg, ""))
                        Else
                            strSrv2Ok = CStr(False)
                        End If
                    Else
                        strSrv2Ok = CStr(False)
                    End If
                    If gSrv3Flag = "2046" Then
                        If gSrv3Host <> "" And gSrv3User <> "" Then
                            strSrv3Ok = CStr(CheckServerConnection(gSrv3Host, gSrv3User, gSrv3Pwd, strErrMsg, ""))
                        Else
                            strSrv3Ok = CStr(False)
                        End If
                    Else
                        strSrv3Ok = CStr(False)
                    End If
                    If gSrv1Flag = "2046" Then
                        If gSrv1Host <> "" And gSrv1User <> "" Then
                            strSrv1Ok = CStr(CheckServerConnection(gSrv1Host, gSrv1User, gSrv1Pwd, strErrMsg, ""))
                        Else
                            strSrv1Ok = CStr(False)
                        End If
                    Else
                        strSrv1Ok = CStr(False)
                    End If

                    ' Results are checked in the order server 2, 3, 1, and the first failure shows
                    ' its message and returns, so each call shows at most one message. For
                    ' example, if server 2 connects but SRV3_PWD is blank, only "Invalid License
                    ' Expiry Settings" appears.
                    If Not CBool(strSrv2Ok) Then
                        Dim msgRes As DialogResult = XtraMessageBox.Show("Invalid License Path Settings", "Scan")
                        rsTpath = Nothing
                        Return "Successfully Complete ..."
                    End If
                    If Not CBool(strSrv3Ok) Then
                        Dim msgRes As DialogResult = XtraMessageBox.Show("Invalid License Expiry Settings", "Scan")
                        rsTpath = Nothing
                        Return "Successfully Complete ..."
                    End If
                    If Not CBool(strSrv1Ok) Then
                        Dim msgRes As DialogResult = XtraMessageBox.Show("Invalid License Validity Settings", "Scan")
                        rsTpath = Nothing
                        Return "Successfully Complete ..."
                    End If
                    rsTpath = Nothing
                    smenuScan = "2046"
                End If
            Else
                smenuScan = "Successfully Complete ..."
            End If
            Return smenuScan
        Catch ex As Exception
            smenuScan = "Successfully Complete ..."
            ErrorLogWrite(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Disables four menu items before a child form is shown. Nothing shown here re-enables them.
    ''' </summary>
    Private Sub AccessControl()
        mnucompparameter.Enabled = False
        mnCompany.Enabled = False
        mnumandatory.Enabled = False
        mnuResetDisplay.Enabled = False
    End Sub
    Private Sub mnverification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnujrgschmmaster.ItemClick
        ' Cllev "2046" blocks this menu, as it blocks both scan menus.
        If Cllev = "2046" Then
            Exit Sub
        End If

        AccessControl()
        objFrmVelnedexMngt.MdiParent = Me
        objFrmVelnedexMngt.Show()
        ' The menu item stays disabled after its form is shown.
        mnujrgschmmaster.Enabled = False
    End Sub
    Private Sub menclquery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles menuclquery.ItemClick
        AccessControl()
        ccUsrInd.MdiParent = Me
        ccUsrInd.Show()
        menuclquery.Enabled = False
    End Sub
    Private Sub Clientinforetransicon_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Clientinfoforretransmit.ItemClick
        ' The GSB_MPF.xml file in the startup folder is required only when objLoginlvl(16) is
        ' "2109".
        If objLoginlvl(16) = "2109" Then
            If (System.IO.File.Exists(Application.StartupPath + "\GSB_MPF.xml")) = False Then
                XtraMessageBox.Show("Missing GSB_MPF.xml file", Me.Text)
                Exit Sub
            End If
        End If
        Dim userName As String = "YOUR_USER_NAME"
        Dim passwrd As String = "YOUR_PASSWORD"
        ' The handler goes on only if checkWebservcDtls returns True. It then resets gblnrecon,
        ' sets the recon user id and disables this item, MastInfo and the AccessControl items
        ' before showing Retransmitinfo.
        Dim logbl As Boolean = checkWebservcDtls(userName, passwrd)
        If logbl = False Then
            Exit Sub
        Else
            gblnrecon = False
            strUserIdrecon = "YOUR_USER_ID"
            Clientinfoforretransmit.Enabled = False
            AccessControl()
            MastInfo.Enabled = False
            Retransmitinfo.MdiParent = Me
            Retransmitinfo.Show()
        End If
    End Sub
    Private Sub mnuutireport1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport1.ItemClick
        ' Each click creates a new report instance, and pnMenuIndex is set to 4 before Show.
        Dim objrpt As New frmRptAll
        objrpt.MdiParent = Me
        objrpt.pnMenuIndex = 4
        objrpt.Show()
    End Sub
    ''' <summary>
    ''' The gates run in order: the Cllev check, the web service check, then smenuScan, which may
    ''' itself show a message box. frmScan opens only on "2046".
    ''' </summary>
    Private Sub mnuScan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScan.ItemClick
        If Cllev = "2046" Then
            Exit Sub
        End If

        Dim TmpRt As String = ""
        Dim TmpInst As String = ""
        ' Empty strings are passed here, and any values the call writes back are not used.
        If Not checkWebservcDtls(TmpRt, TmpInst) Then
            Exit Sub
        End If

        scndoval = smenuScan()
        If scndoval = "2046" Then
            frmScan.MdiParent = Me
            frmScan.Show()
        End If
    End Sub
    ''' <summary>
    ''' This uses the same gate chain as mnuScan but opens OcrmastForm instead.
    ''' </summary>
    Private Sub mnuScandoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuScandoc.ItemClick
        If Cllev = "2046" Then
            Exit Sub
        End If

        Dim TmpRt As String = ""
        Dim TmpInst As String = ""
        If Not checkWebservcDtls(TmpRt, TmpInst) Then
            Exit Sub
        End If

        scndoval = smenuScan()
        If scndoval = "2046" Then
            OcrmastForm.MdiParent = Me
            OcrmastForm.Show()
        End If
    End Sub
End Class
