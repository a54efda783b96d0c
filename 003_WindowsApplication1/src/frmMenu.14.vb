' Handles the main MDI window's menu clicks by checking the login type and, for most master-data
' entries, the user's rights, then opening the matching child form inside this window. Master-data
' entries call modGlobal.GetUserRight with a right token such as "{IPMAST:W}" and a second token,
' clear the workspace through cleaning(), attach a shared form instance as an MDI child and
' disable their menu item. Report entries skip both checks and open a new report form selected by
' pnMenuIndex. The private GetUserRight here reads the user's AppRights row and shows a role alert
' when access is refused. Option Compare Text makes every string = comparison in the file
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Decides whether the current user may open pcForm. Users matched by login detail or UserId
    ''' get True without a query. Everyone else is decided by the first AppRights row for their
    ''' UserId. Because pcRights defaults to "N", a caller passing only pcForm is refused unless
    ''' that row triggers a refusal earlier.
    ''' </summary>
    Private Function GetUserRight(ByVal pcForm As String, Optional ByVal pcRights As Char = "N") As Boolean
        Dim rsSqlData As DataTable
        Dim lsQStr As String
        Dim lsRights As String
        Dim lsErrMsg As String = ""
        Dim pcMsg As String = ""

        ' Login detail 16 matching one of these fixed values, or UserType "N", grants access at
        ' once, with no query and no alert.
        If modGlobal.LoginDetails(16) = "1099793" Or modGlobal.LoginDetails(16) = "85573" _
        Or modGlobal.LoginDetails(16) = "1186813" Or modGlobal.LoginDetails(16) = "1099802" _
        Or modGlobal.UserType = "N" Then
            GetUserRight = True
        Else
            If modGlobal.UserId = "C" Then
                GetUserRight = True
            Else
                ' The query is built by plain concatenation with modGlobal.UserId, so the user id
                ' text goes straight into the SQL.
                lsQStr = "select * from AppRights "
                lsQStr += " where RightsStr like '%"
                lsQStr = lsQStr & " and UserId = '" & modGlobal.UserId & "'"
                ' On this branch a random value from Rnd() is stored in modGlobal.RandomKey and
                ' appended to the SQL before CommonCryptoEngine encrypts it. The text is logged
                ' both before and after encryption.
                If modGlobal.EncryptFlag = "" Then
                    modGlobal.RandomKey = CStr(Rnd())
                    lsQStr = lsQStr & "" & modGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, "" & lsQStr)
                    lsQStr = CommonCryptoEngine.EncryptSql(lsQStr, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lsQStr)
                End If

                ' EncryptFlag is passed along with the query, so the data layer can tell whether
                ' lsQStr is plain or encrypted SQL; errors come back through lsErrMsg.
                rsSqlData = ClsDb.Get_DT_BySqlStr_SEC(lsQStr, modGlobal.UserId, modGlobal.ModuleName, modGlobal.ServerInfo(0), lsErrMsg, modGlobal.EncryptFlag)

                If lsErrMsg.Substring(0, 2) = "" Then
                    ' A user with no AppRights row gets a message box here and then also the role
                    ' alert below, since GetUserRight is left False.
                    If rsSqlData.Rows.Count = 0 Then
                        Dim lnResult As DialogResult = XtraMessageBox.Show("", "C", MessageBoxButtons.OK)
                        GetUserRight = False
                    Else
                        ' Only the first row is read even if the user has several, and surrounding
                        ' spaces are trimmed before the comparison.
                        lsRights = Trim(rsSqlData.Rows(0)("RIGHTSSTR").ToString)
                        ' A rights string equal to this fixed pattern is refused whatever pcRights
                        ' says; pcForm only selects the text passed to the alert.
                        If lsRights = "XXXXXXXXXXXXXXXXXXXXXXXNNNNNNNNNNNNNNN" Then
                            If pcForm = "" Then
                                pcMsg = ""
                            ElseIf pcForm = "" Then
                                pcMsg = ""
                            ElseIf pcForm = "" Then
                                pcMsg = ""
                            ElseIf pcForm = "" Then
                                pcMsg = ""
                            End If
                            GetUserRight = False
                        Else
                            ' For example, a user whose row exists and differs from the pattern,
                            ' called as GetUserRight("X"), gets pcRights "N" and is refused;
                            ' passing any other character returns True. With Option Compare Text,
                            ' "n" is also refused.
                            If pcRights = "N" Then
                                pcMsg = ""
                                GetUserRight = False
                            Else
                                GetUserRight = True
                            End If
                        End If
                    End If

                    If GetUserRight = False Then
                        ' Frame 1 is the method that called GetUserRight, so the role message is
                        ' looked up by the name of the caller's class, not this one.
                        Dim laStackTrace As StackTrace = New StackTrace
                        Dim lamsg As Object = modGlobal.GetRoleMessage(laStackTrace.GetFrame(1).GetMethod().ReflectedType.Name)
                        laStackTrace = Nothing

                        Dim lframe As New RoleMessageForm
                        lframe.ShowAlert(lamsg, pcMsg)
                    End If
                    ' The alert is raised only on the query path; the bypass and error branches
                    ' return without it.
                    Return GetUserRight
                Else
                    ' A database error is shown as-is and access is denied without a role alert.
                    XtraMessageBox.Show(lsErrMsg, "C", MessageBoxButtons.OK)
                    GetUserRight = False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Menu handlers follow one order: leave on LoginType "N", check rights, run cleaning(), parent
    ''' the form to this window, show it, then disable the item. The disabled item is not re-enabled
    ''' in this file.
    ''' </summary>
    Private Sub mnuIpMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuIpMaster.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{IPMAST:W}"
            Dim lpcStr_Nrejection = ""
            ' These handlers call the shared modGlobal.GetUserRight with two right tokens, not the
            ' private function above.
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = False Then Exit Sub

            cleaning()
            ' frmUtiTmaster is used as the default form instance, so disabling the menu item is
            ' what stops a second open from this menu.
            frmUtiTmaster.MdiParent = Me
            frmUtiTmaster.Show()
            mnuIpMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuctclbranchcode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuctclbranchcode.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{CTCLBRANCH:W}"
            Dim lpcStr_Nrejection = ""
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = False Then Exit Sub

            cleaning()
            frmClientBankMaster.MdiParent = Me
            frmClientBankMaster.Show()
            mnuctclbranchcode.Enabled = False
        End If
    End Sub
    Private Sub mnuIpandBranchMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuIpandBranchMaster.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{IPBRMAS:W}"
            Dim lpcStr_Nrejection = ""
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = False Then Exit Sub

            cleaning()
            frmUtiDPmaster.MdiParent = Me
            frmUtiDPmaster.Show()
            mnuIpandBranchMaster.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Certificate details and the next entries open without any rights check; only LoginType "N"
    ''' blocks them.
    ''' </summary>
    Private Sub mnuexchangecreation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuexchangecreation.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            cleaning()
            frmCertDetails.MdiParent = Me
            frmCertDetails.Show()
            mnuexchangecreation.Enabled = False
        End If
    End Sub
    Private Sub mnuAccountGroup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuAccountGroup.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            cleaning()
            acgsetup.MdiParent = Me
            acgsetup.Show()
            mnuAccountGroup.Enabled = False
        End If
    End Sub
    Private Sub mnubooktypesetup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnubooktypesetup.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else

            cleaning()
            booktypesetup.MdiParent = Me
            booktypesetup.Show()
            mnubooktypesetup.Enabled = False
        End If
    End Sub
    Private Sub mnubranchctclmaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnubranchctclmaster.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{CTCLMAS:W}"
            Dim lpcStr_Nrejection = ""
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = False Then Exit Sub

            cleaning()
            frmClientBankCode.MdiParent = Me
            frmClientBankCode.Show()
            mnubranchctclmaster.Enabled = False
        End If
    End Sub
    Private Sub mnurptutipoa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnurptutipoa.ItemClick
        cleaning()
        ' Report entries create a new frmComRpt_new on each click, so several copies can be open.
        ' pnMenuIndex selects which report the shared form shows.
        Dim Frm1 As New frmComRpt_new
        Frm1.MdiParent = Me
        Frm1.pnMenuIndex = 27
        Frm1.Show()
    End Sub
    Private Sub mnurptutisa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnurptutisa.ItemClick
        cleaning()
        Dim Frm1 As New frmComRpt_new
        Frm1.MdiParent = Me
        Frm1.pnMenuIndex = 28
        Frm1.Show()
    End Sub
    ''' <summary>
    ''' Unlike the other report entries, this one opens without calling cleaning(), so existing
    ''' child windows are left as they are.
    ''' </summary>
    Private Sub mnuutirpt7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuutirpt7.ItemClick
        Dim Frm1 As New frmComRpt_new
        Frm1.MdiParent = Me
        Frm1.pnMenuIndex = 19
        Frm1.Show()
    End Sub
    Private Sub mnuIMPKRA_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuIMPKRA.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{IMPKRA:W}"
            Dim lpcStr_Nrejection = ""
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = False Then Exit Sub

            cleaning()
            frmImpExp.MdiParent = Me
            ' pcImpexpOption is set before Show so the shared import/export form already knows it
            ' is running the KRA import when it loads.
            frmImpExp.pcImpexpOption = "KRA"
            frmImpExp.Show()
            mnuIMPKRA.Enabled = False
        End If
    End Sub
    Private Sub mnurptkra_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnurptkra.ItemClick
        cleaning()
        Dim Frm1 As New frmRptAll
        Frm1.MdiParent = Me
        Frm1.pnMenuIndex = 29
        Frm1.Show()
    End Sub
    Private Sub mnuldcompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuldcompany.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            cleaning()
            frmUticompmaster.MdiParent = Me
            frmUticompmaster.Show()
            mnuldcompany.Enabled = False
        End If
    End Sub
    Private Sub mnurptageing_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnurptageing.ItemClick
        cleaning()
        Dim Frm1 As New frmRptAll
        Frm1.MdiParent = Me
        Frm1.pnMenuIndex = 30
        Frm1.Show()
    End Sub
    Private Sub mnuBrokslabverify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuBrokslabverify.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{BROKSLAB:V}"
            ' A read-type right is checked here, with the write token passed as the second
            ' argument.
            Dim lpcStr_Nrejection = "{BROKSLAB:W}"
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = False Then Exit Sub

            cleaning()
            frmverify_BrokSlab.MdiParent = Me
            ' Here the item is disabled before Show, the reverse of the master-data handlers.
            mnuBrokslabverify.Enabled = False
            frmverify_BrokSlab.Show()
        End If
    End Sub
    Private Sub mnuBrokslabtransmit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles mnuBrokslabtransmit.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{BROKSLAB:L}"
            Dim lpcStr_Nrejection = "{BROKSLAB:W}"
            ' Same check written as a positive branch; when the right is refused nothing happens
            ' here.
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = True Then

                cleaning()
                frmTransmit_Brokslab.MdiParent = Me
                mnuBrokslabtransmit.Enabled = False
                frmTransmit_Brokslab.Show()
            Else

            End If
        End If
    End Sub
    Private Sub clverifyforretransm_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
Handles clverifyforretransm.ItemClick
        If modGlobal.LoginType = "N" Then
            Exit Sub
        Else
            Dim lpcStr = "{RetDel_R:R}"
            Dim lpcStr_Nrejection = "{RetDel_R:W}"
            If modGlobal.GetUserRight(lpcStr, lpcStr_Nrejection) = True Then

                cleaning()
                frmcoldbverretranFinal.MdiParent = Me
                ' Opening retransmission verification also disables the VerifyInfi menu item, so
                ' the two verification screens cannot be opened together from the menu.
                VerifyInfi.Enabled = False
                ' gcVerifyoption "R" must be set before Show so the shared verification form
                ' starts in retransmission mode.
                frmcoldbverretranFinal.gcVerifyoption = "R"
                frmcoldbverretranFinal.Show()
                clverifyforretransm.Enabled = False
            End If
        End If

    End Sub
End Class
