' Handles the client-code field on the client master form once it loses focus and passes
' validation. For a new client keyed by an internal reference code, it looks up that code in
' log_ClientCode_genenration and, if found, loads general and KRA data and copies shared contact
' details into the LD, CDSL and NSDL sections. Which sections get copied depends on comparing the
' requested account type with the type already recorded. Otherwise it checks the code for spaces
' and copies it into section fields that are configured for manual entry. Both paths then apply
' rights-specific control states. Option Compare Text makes every string equality test in this
' file case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.Win32
Imports CCMBusiness.Service
Imports System.Runtime.InteropServices
Imports Renci.SshNet
Imports System.Net.Security
Imports System.Net.Http
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports DevExpress.Utils
Imports DevExpress.XtraPdfViewer.Native
Imports CCMBusiness
Imports CCMService
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs in two modes. The lookup path needs cashMode "New Client" with clientCodeMode
    ''' "internalrefcode". Every other state takes the entry path, which exits at once when
    ''' clientCodeMode is empty.
    ''' </summary>
    Private Sub ctxtClientCode_Validated(sender As Object, e As EventArgs) Handles ctxtClientCode.Validated
        Dim rsscommon As DataTable
        Dim spacePos As Integer = 0
        Dim qrystr As String = String.Empty
        Try
            ' Because of Option Compare Text, "new client" or "INTERNALREFCODE" would also match
            ' here.
            If cashMode = "New Client" And clientCodeMode = "internalrefcode" Then
                If ctxtClientCode.Text.ToString().Trim() = "" Then
                    Exit Sub
                End If

                Dim objcf As New LDcommonFunctions
                Dim ErrMsg As String = String.Empty
                qrystr = ""
                qrystr += " SELECT NVL(nsdlclientcode,'') CLTCODE,NVL(cdslclientcode,'') cdslcltcode "
                qrystr += " ,NVL(UPPER(company_name),'') CmpName FROM log_ClientCode_genenration where nvl(STATUS,'0')='0' "
                qrystr += " AND NVL(STATUS,'0')='0' "

                ' Only the regional company filters by exchange. Other companies match the code
                ' across all exchange rows.
                If CurrentCompany = Company.Regional Then
                    qrystr += " AND EXCHANGE_CODE ='" & Nse_Exchange_Seg.ToString() & "' "
                End If
                ' Single quotes in the typed code are doubled so the value stays inside the SQL
                ' literal.
                qrystr += " AND nsdlclientcode='" & ctxtClientCode.Text.ToString().Trim.Replace("'", "''") & "' "

                ' When encryption is on, a random "x = x" predicate is appended. It is always
                ' true, so the rows are unchanged but the SQL text differs on each call. The plain
                ' query is logged, then encrypted before SelectRecord receives it along with the
                ' flag.
                If CDbl(SqlEncryptFlag) = 1 Then

                    Rndvalue = Rnd()
                    qrystr += " And " & Rndvalue & " = " & Rndvalue & ""

                    Logger.WriteLog(LogCategory.DB, "Query For paaword for nsdl and cdsl :=" + qrystr)

                    qrystr = CommonCryptoEngine.EncryptSql(qrystr, "SQL_ENCRYPTION_KEY")
                End If

                ' A Nothing result skips all section filling without a message. An error text, if
                ' any, is left in ErrMsg.
                rsscommon = SelectRecord(qrystr, ExConnection, ExTrans, commandTimeout(0), ErrMsg, SqlEncryptFlag)
                If rsscommon IsNot Nothing Then
                    ' With no matching row the handler stops before strClientCode or any section
                    ' is touched. With several rows only the first is used.
                    If rsscommon.Rows.Count = 0 Then Exit Sub
                    strClientCode = ctxtClientCode.Text.ToString().Trim
                    mnpcommonclientnumber = rsscommon.Rows(0).Item("CLTCODE")
                    existingAccountType = rsscommon.Rows(0).Item("cdslcltcode")

                    ' The requested account type is read from the combo. The bit tests below use
                    ' it.
                    AccountTypeValue = leAcType.EditValue

                    ' Calls the firm-name lookup's Enter handler directly, so its logic runs as if
                    ' the user had entered that control.
                    loUsrLDDetails.leldfirmname_Enter(loUsrLDDetails.leldfirmname, e)

                    ' The mode is cleared while the general, KRA and GRC loaders run and restored
                    ' afterwards. If this handler is re-entered in the meantime, the empty mode
                    ' sends it to the entry branch, which exits immediately.
                    clientCodeMode = ""
                    If ClientInfoRights(16) = "OT1232" Then
                        loUsrGenInfo.ctxtGenCommonBranch.Enabled = False
                    End If

                    Flg_Addrecord = True
                    ShowGeneralinfo()
                    ShowKRADetails()

                    ChkinGRCstring() 'GRC

                    'New Code For Client Generation on 30/05/2021
                    GenerateMfmfservicebranchid(mnpcommonclientnumber)

                    clientCodeMode = "internalrefcode"


                    ' Account types act as bit sets: 1, 2 and 4 each select one section, and 3, 5,
                    ' 6 and 7 combine them. This block runs when the requested type has bit 1 and
                    ' the existing type (2, 4 or 6) lacks it. Example: requested 3 and existing 2
                    ' sets newAccountFlag to 1. The bit-2 block below then skips, because 2 is not
                    ' in 1, 4 or 5. A later matching block overwrites newAccountFlag.
                    If (AccountTypeValue = 1 Or AccountTypeValue = 3 Or AccountTypeValue = 5 Or AccountTypeValue = 7) Then

                        If (existingAccountType = 2 Or existingAccountType = 4 Or existingAccountType = 6) Then

                            newAccountFlag = 1

                            '----------------------------------
                            'Line Added on 06-07-2020

                            Select Case TerminalType
                                Case "hht"
                                    ' For hht terminals, the own code and terminal ID both become
                                    ' the client code.
                                    loUsrLDDetails.ctxtldowncode.Text = ctxtClientCode.Text.Trim()
                                    loUsrLDDetails.ctxtldterminalID.Text = loUsrLDDetails.ctxtldowncode.Text.Trim()

                            End Select

                            '------------------------

                            loUsrLDDetails.ctxtldcontactinfoemail.Text = loUsrGenInfo.ctxtGencorreemail.Text.Trim()
                            ' Each copied field takes its AccessibleDescription along with its
                            ' Text, so the pair stays consistent across sections.
                            loUsrLDDetails.ctxtldcontactinfoemail.Properties.AccessibleDescription = loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.Trim()

                            loUsrLDDetails.ctxtldcontactinfopangirno.Text = loUsrGenInfo.ctxtGenpan.Text.Trim()
                            loUsrLDDetails.ctxtldcontactinfopangirno.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim()
                            '13-01-2021
                            'Here DPID Also Set


                            loUsrLDDetails.ctxtincomiingno1.Text = loUsrGenInfo.ctxtGenmobileno.Text
                            ' All three incoming numbers and the LD contact mobile get the same
                            ' general mobile number.
                            loUsrLDDetails.ctxtincomiingno2.Text = loUsrGenInfo.ctxtGenmobileno.Text
                            loUsrLDDetails.ctxtincomiingno3.Text = loUsrGenInfo.ctxtGenmobileno.Text
                            loUsrLDDetails.ctxtldcontactinfomobile.Text = loUsrGenInfo.ctxtGenmobileno.Text

                            loUsrLDDetails.ctxtincomiingno1.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription
                            loUsrLDDetails.ctxtincomiingno2.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription
                            loUsrLDDetails.ctxtincomiingno3.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription
                            loUsrLDDetails.ctxtldcontactinfomobile.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription


                            loUsrLDDetails.ctxtcontactinfotelephone2.Text =
                                        loUsrGenInfo.ctxtGenofficeno.Text.Trim()
                            loUsrLDDetails.leldfirmname.Enabled = True

                            SetDPDetails("LDDetailsUser")
                            ' A CDSL BO ID is only used when it is exactly 16 characters. This
                            ' length guarantees that both 8-character Substring calls below
                            ' succeed.
                            If loUsrCDSLDetails.ctxtcdslboid.Text.ToString().Trim() <> "" And Len(loUsrCDSLDetails.ctxtcdslboid.Text.ToString().Trim()) = 16 Then
                                Dim DPIdBOId As String = loUsrCDSLDetails.ctxtcdslboid.Text.ToString().Trim()
                                Dim rsdp As New DataTable
                                qrystr = ""
                                qrystr += " SELECT NVL(db_name_link,'') db_name_link,NVL(office_code,'') office_code FROM cis.office_list WHERE company_code='" & CInt(Branch.CDSL) & "'"

                                If CDbl(SqlEncryptFlag) = 1 Then

                                    Rndvalue = Rnd()
                                    qrystr += " And " & Rndvalue & " = " & Rndvalue & ""

                                    Logger.WriteLog(LogCategory.DB, "Query For paaword for nsdl and cdsl :=" + qrystr)

                                    qrystr = CommonCryptoEngine.EncryptSql(qrystr, "SQL_ENCRYPTION_KEY")
                                End If

                                rsdp = SelectRecord(qrystr, ExConnection, ExTrans, commandTimeout(0), ErrMsg, SqlEncryptFlag)
                                rsdp.Clear()


                                Dim drdp As DataRow = rsdp.NewRow()

                                ' The BO ID is split in two. For example, "1234567800001234" gives
                                ' DP ID "12345678" from the first half and DP code "00001234" from
                                ' the second.
                                loUsrLDDetails.ctxtdpcode.Text = DPIdBOId.Substring(8, 8)
                                loUsrLDDetails.ctxtdpid.Text = DPIdBOId.Substring(0, 8)

                                ' SetDPPoa receives the split values and the selected firm before
                                ' the non-empty check below.
                                SetDPPoa(loUsrLDDetails.ctxtdpcode.Text.Trim, loUsrLDDetails.ctxtdpid.Text.Trim, loUsrLDDetails.leldfirmname.EditValue)
                                If (loUsrLDDetails.ctxtdpcode.Text.Trim <> "" And _
                                    loUsrLDDetails.ctxtdpid.Text.Trim <> "") Then

                                    ' The row index is reset to 0, so this fills the first grid
                                    ' row. The counter ends at 1 for later rows.
                                    grdpdetailshistoryrowno = 0
                                    With loUsrLDDetails.grVwdpdetails

                                        .SetRowCellValue(grdpdetailshistoryrowno, "clientcode", loUsrLDDetails.ctxtdpcode.Text.ToString())
                                        .SetRowCellValue(grdpdetailshistoryrowno, "clientnumber", loUsrLDDetails.ctxtdpid.Text.ToString()) '23-04-2021
                                        'added on 31-08-2023 start
                                        .SetRowCellValue(grdpdetailshistoryrowno, "accountnumber", loUsrLDDetails.ctxtbeneficiaryac.Text.ToString())
                                        'added on 31-08-2023 end
                                        .SetRowCellValue(grdpdetailshistoryrowno, "id", "")
                                        ' The slip number comes from uuidrecord, and the new row
                                        ' is marked active and uploaded with zero amounts.
                                        .SetRowCellValue(grdpdetailshistoryrowno, "active_inactive_slipno", uuidrecord) '20-10-2023
                                        .SetRowCellValue(grdpdetailshistoryrowno, "active_inactive", True) '12-12-2022

                                        .SetRowCellValue(grdpdetailshistoryrowno, "profile_active_inactive", 0)
                                        .SetRowCellValue(grdpdetailshistoryrowno, "dp_oldold_status", 0)

                                        .SetRowCellValue(grdpdetailshistoryrowno, "branch_code", BreadCrum.Branch)

                                        .SetRowCellValue(grdpdetailshistoryrowno, "DP_Type", orgdp.NSDL)

                                        .SetRowCellValue(grdpdetailshistoryrowno, "applicationdate", Date.Today)

                                        .SetRowCellValue(grdpdetailshistoryrowno, "orgamount", 0)
                                        .SetRowCellValue(grdpdetailshistoryrowno, "amount", 0)

                                        .SetRowCellValue(grdpdetailshistoryrowno, "uploaded_updated", 1)

                                        'added on 17-05-2023
                                        .SetRowCellValue(grdpdetailshistoryrowno, "televerified", True)

                                        grdpdetailshistoryrowno = grdpdetailshistoryrowno + 1

                                    End With
                                End If

                            End If
                        End If
                    End If

                    ' Bit 2 block: runs when the requested type has bit 2 (2, 3, 6 or 7) and the
                    ' existing type (1, 4 or 5) lacks it. It copies the permanent address and
                    ' contact details into the CDSL section.
                    If (AccountTypeValue = 2 Or AccountTypeValue = 3 Or AccountTypeValue = 6 Or AccountTypeValue = 7) Then
                        If (existingAccountType = 1 Or existingAccountType = 4 Or existingAccountType = 5) Then


                            newAccountFlag = 2

                            loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = loUsrGenInfo.ctxtGenpermline1.Text
                            loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = loUsrGenInfo.ctxtGenpermline2.Text
                            loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = loUsrGenInfo.ctxtGenpermline3.Text
                            loUsrCDSLDetails.ctxtcdslpermanentcity.Text = loUsrGenInfo.ctxtGenpermcity.Text

                            ' The country is set as both EditValue and Text, using the
                            ' right-trimmed general-info country.
                            loUsrCDSLDetails.lecdslpermanentcountry.EditValue = RTrim(loUsrGenInfo.ctxtGenpermcountry.Text)
                            loUsrCDSLDetails.lecdslpermanentcountry.Text = RTrim(loUsrGenInfo.ctxtGenpermcountry.Text)


                            loUsrCDSLDetails.ctxtcdslpermanentstate.Text = loUsrGenInfo.leGenpermstate.Text.Trim()
                            loUsrCDSLDetails.ctxtcdslpermanentpin.Text = loUsrGenInfo.ctxtGenpermpin.Text
                            ' Comparison is case-insensitive, so "India" also sets the KRA
                            ' correspondence country code to "IN".
                            If loUsrGenInfo.ctxtGenpermcountry.Text.Trim() = "INDIA" Then
                                loUsrKRADetails.lefhkracorraddresscountry.EditValue = "IN"  '16-02-2021
                                loUsrKRADetails.lefhkracorraddresscountry.Text = "INDIA"    '16-02-2021
                            End If
                            ' Holders of right "OT1232" keep the CDSL internal reference and POA
                            ' ID unchanged. Everyone else gets the client code in both fields.
                            If (ClientInfoRights(16) <> "OT1232") Then
                                loUsrCDSLDetails.ctxtcdslinternalref.Text = ctxtClientCode.Text.Trim()
                            End If

                            loUsrCDSLDetails.ctxtcdslmobile1.Text = loUsrGenInfo.ctxtGenmobileno.Text


                            loUsrCDSLDetails.ctxtcdslmobile1.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription

                            If (ClientInfoRights(16) <> "OT1232") Then
                                loUsrCDSLDetails.ctxtcdslpoaid.Text = ctxtClientCode.Text.Trim()
                            End If

                            '19-04-2021
                            loUsrCDSLDetails.cTxtcdsltitle.Text = loUsrGenInfo.leGenprefix.EditValue
                            loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = ""
                        End If
                    End If


                    ' Bit 4 block: runs when the requested type has bit 4 (4 to 7) and the
                    ' existing type (1 to 3) lacks it. It fills the NSDL section.
                    If (AccountTypeValue = 4 Or AccountTypeValue = 5 Or AccountTypeValue = 6 Or AccountTypeValue = 7) Then
                        If (existingAccountType = 1 Or existingAccountType = 2 Or existingAccountType = 3) Then

                            newAccountFlag = 4

                            loUsrNSDLDetails.ctxtnsdldprefno.Text = ctxtClientCode.Text.Trim()

                            ' The opening date is today's date, formatted and converted back, so
                            ' its time part is midnight.
                            loUsrNSDLDetails.ddpnsdlacopeningdt.DateTime = Format(Today, "dd-MMM-yyyy")
                            loUsrNSDLDetails.ctxtnsdlemail.Text = loUsrGenInfo.ctxtGencorreemail.Text.Trim()
                            loUsrNSDLDetails.ctxtnsdlemail.Properties.AccessibleDescription = loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.Trim()

                            loUsrNSDLDetails.ctxtnsdlmobile.Text = loUsrGenInfo.ctxtGenmobileno.Text.Trim()
                            loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription

                            loUsrNSDLDetails.ctxtnsdltelephone.Text = loUsrGenInfo.ctxtGenofficeno.Text.Trim()
                        End If
                    End If

                    ' When the existing type already has bit 1, the LD firm and own code are
                    ' locked. The terminal ID stays editable only for right "OT0697".
                    If (existingAccountType = 1 Or existingAccountType = 3 Or existingAccountType = 5) Then
                        loUsrLDDetails.leldfirmname.Enabled = False
                        loUsrLDDetails.ctxtldowncode.Enabled = False
                        If ClientInfoRights(16) <> "OT0697" Then 'changed as per md sir req
                            loUsrLDDetails.ctxtldterminalID.Enabled = False
                        End If
                    End If

                    ' The general-info Validated handlers are called directly with this event's
                    ' arguments, so their logic runs on the values just loaded.
                    loUsrGenInfo.ctxtGenfirstname_Validated(loUsrGenInfo.ctxtGenfirstname, e)
                    loUsrGenInfo.ctxtGenmiddlename_Validated(loUsrGenInfo.ctxtGenmiddlename, e)
                    loUsrGenInfo.ctxtGenresidence_Validated(loUsrGenInfo.ctxtGenresidence, e)

                    rsscommon.Dispose()
                End If
            Else

                ' The entry path needs a non-empty mode. Otherwise nothing below runs, including
                ' the rights checks at the end.
                If clientCodeMode = "" Then Exit Sub
                Dim m As Integer = 1
                ' Trailing spaces are trimmed before the search, so only leading or inner spaces
                ' are rejected. For example, "AB 12" gives position 3 and is refused.
                spacePos = InStr(m, RTrim(ctxtClientCode.Text), " ", vbTextCompare)
                If spacePos > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Client Code Can't Contain Space. Please Enter Another Code..!!", "Space Error") ' changed text on 26-08-2023
                    ctxtClientCode.Focus()
                    Exit Sub
                End If

                ' With manual client-code generation and a right other than empty or "OT1232", the
                ' typed code becomes the CDSL POA ID and internal reference.
                If Clientcodeautogeneratetype = "Manual" Then

                    If ClientInfoRights(16) <> "" And ClientInfoRights(16) <> "OT1232" Then

                        If ClientInfoRights(16) <> "OT1232" Then
                            loUsrCDSLDetails.ctxtcdslpoaid.Text = ctxtClientCode.Text.Trim()
                        End If
                        loUsrCDSLDetails.ctxtcdslinternalref.Text = ctxtClientCode.Text.Trim()
                    End If
                End If

                qrystr = "select * from log_ClientCode_genenration where nvl(STATUS,'0')='0' AND nsdlclientcode='" & ctxtClientCode.Text.Trim().Replace("'", "''") & "'"

                If AccountTypeValue = 1 Or AccountTypeValue = 3 Or AccountTypeValue = 5 Or AccountTypeValue = 7 Then

                    ' Right "1099793" always sets the LD own code, terminal ID and label
                    ' identifier 4 to the code. Other rights set the codes only for hht terminals
                    ' when terminalFlag is 1.
                    If ClientInfoRights(16) = "1099793" Then 'added on 09-08-2023
                        loUsrLDDetails.ctxtldowncode.Text = ctxtClientCode.Text.Trim()
                        loUsrLDDetails.ctxtldterminalID.Text = loUsrLDDetails.ctxtldowncode.Text.Trim()
                        loUsrLDDetails.ctxtldlabelidentifier4.Text = ctxtClientCode.Text.Trim()
                    Else
                        If terminalFlag = 1 Then

                            ' For right "1379546" in "childhht" mode the handler returns here.
                            ' This skips the manual-copy steps, the KRA application number and the
                            ' rights checks below.
                            If (ClientInfoRights(16) = "1379546" And clientCodeMode = "childhht") Then
                                Exit Sub
                            End If

                            If TerminalType = "hht" Then
                                loUsrLDDetails.ctxtldowncode.Text = ctxtClientCode.Text.Trim()
                                loUsrLDDetails.ctxtldterminalID.Text = loUsrLDDetails.ctxtldowncode.Text.Trim()
                            End If

                        End If
                    End If

                End If


                If Clientcodeautogeneratetype = "Manual" Then


                    ' The account type is matched by its displayed text, not by the numeric bits
                    ' used above.
                    If leAcType.Text.Trim = "DP" Or leAcType.Text.Trim = "DP1" Or leAcType.Text.Trim = "BOTH" Or leAcType.Text.Trim = "CMOD-MF" Then
                        If clientCodeMode = "internalrefcode" Then


                            loUsrCDSLDetails.ctxtcdslinternalref.Text = ctxtClientCode.Text.Trim()

                            loUsrCDSLDetails.ctxtcdslclstatus.Text = "ACTIVE"

                        End If
                    End If

                End If

                ' NSDL generation is configured separately from client-code generation, so either,
                ' both or neither copy can apply.
                If Nsdlcodeautogeneratetype = "Manual" Then


                    If leAcType.Text.Trim = "CMOD" Or leAcType.Text.Trim = "TM" Or leAcType.Text.Trim = "VIP" Or leAcType.Text.Trim = "CMOD-MF" Then
                        If clientCodeMode = "internalrefcode" Then
                            loUsrNSDLDetails.ctxtnsdldprefno.Text = ctxtClientCode.Text.Trim()

                        End If
                    End If

                End If


                ' documentno is read late-bound from sender and resolved at run time. If the
                ' member is missing, the Catch below handles it.
                loUsrKRADetails.ctxtfhkraapplno.Text = sender.documentno    '19-02-2021'

            End If


            ' This runs after either path unless that path exited early. For right "1379802", rate
            ' mode "Manual" enables the interest rate and pass-on checkbox and "hht" disables
            ' them. Any other mode leaves them as they are.
            If ClientInfoRights(16) = "1379802" And LdRateMode = "Manual" Then
                loUsrLDDetails.ntxtinterestrate.Enabled = True
                loUsrLDDetails.chkldpassonlotbrok.Enabled = True
            Else
                If ClientInfoRights(16) = "1379802" And LdRateMode = "hht" Then
                    loUsrLDDetails.ntxtinterestrate.Enabled = False
                    loUsrLDDetails.chkldpassonlotbrok.Enabled = False
                End If
            End If

            ' For right "1997815", the CDSL check runs when the type has bit 2 and the KRA panel
            ' check when it has bit 4. Type 6 or 7 runs both.
            If ClientInfoRights(16) = "1997815" Then

                If AccountTypeValue = 2 Or AccountTypeValue = 3 Or AccountTypeValue = 6 Or AccountTypeValue = 7 Then
                    ChkinCDSLstring()
                End If

                If AccountTypeValue = 4 Or AccountTypeValue = 5 Or AccountTypeValue = 6 Or AccountTypeValue = 7 Then
                    PnlDigiKRAstring()
                End If

            End If


        Catch ex As Exception
            ' Any exception is logged and swallowed. Fields already filled before the failure keep
            ' their new values.
            WriteErrorLog(ex, Nothing)
        End Try

    End Sub

End Class
