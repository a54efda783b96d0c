' Looks up a client by UCC code and fills the brokerage-redemption screen. When the code box is
' validated, the handler builds queries through m_objMaster.getmBrokerageRedem, runs each one on
' the ledger database through m_ClsConnect.GetData, and fills in the client name, any proposed
' delivery and job percentages already entered, limit figures from LdShicl, and the current
' delivery and job code and percentage. The client row, its DelJob number, the ledger date and the
' "proposal entered" flags are kept in form fields so they outlive the handler. A shared KeyPress
' filter limits both proposed-percentage boxes to numeric keys, and validating the proposed
' delivery percentage looks up its matching code.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports TORVEDOR
Imports WindowsApplication1.clsMain
Partial Public Class FrmBrokerageRedem
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the client lookup result; row 0 supplies clientName, DelJob, cUccCode and runcode
    ''' further down the handler.
    ''' </summary>
    Dim m_dtUccCode As DataTable
    ''' <summary>
    ''' Becomes True when any status row has a nonzero proposed delivery percentage.
    ''' </summary>
    Dim m_bIsPropDelEntered As Boolean
    Dim m_bIsPropJobEntered As Boolean
    ''' <summary>
    ''' Ends up holding the ledger date of the last status row read.
    ''' </summary>
    Dim m_dLedgerDate As Date
    ''' <summary>
    ''' Set from the client's DelJob column and passed as the numeric argument to the mode 4 and
    ''' mode 5 queries.
    ''' </summary>
    Dim m_iDelJob As Integer
    Dim m_objMaster As clsMasterother

    Private Sub cTxtUccCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTxtUccCode.Validated
        Try
            ' Save starts disabled, so every early exit below leaves it disabled until the client
            ' and status checks pass.
            CmdSave.Enabled = False
            If cTxtUccCode.Text.Trim = "" Then
                XtraMessageBox.Show(Msg.Enter_UccCode, Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If

            Dim strSQL As String = String.Empty
            ' Mode 3 with the UCC code and ledger account builds the client lookup.
            strSQL = m_objMaster.getmBrokerageRedem(gs_ControlCode, 3, "", "", cTxtUccCode.Text, gs_Ledgeracno, 0, "", "", Nothing)

            If gs_Control_Server = ScreenMode.gs_Control_Server_SQL Then
                strSQL &= GetSqlServerClause("", "")
            End If

            ' Option Compare Text makes this "Y" test case-insensitive. On encrypted ledgers a
            ' fresh random key is appended before encryption, and the query is logged both before
            ' and after encryption.
            If gs_Ledger_IsEncrypt = "Y" Then
                gs_RandomKey = CStr(Rnd())
                strSQL = strSQL & BrkRedem.strRamdomKey & gs_RandomKey
                Logger.WriteLog(LogCategory.Query, "SQL ====>> " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Query, "Crypt SQL ====>> " & strSQL)

            End If

            Dim strError As String = String.Empty
            m_dtUccCode = New DataTable
            m_dtUccCode = m_ClsConnect.GetData(strSQL, gs_Ledger_Server, gs_Ledger_Database, gs_RepCode(0), strError, gs_Ledger_IsEncrypt)
            ' GetData reports its status in the first two characters of strError, and the rest of
            ' the string is the message shown to the user.
            If strError.Substring(0, 2) <> SysConstant.EX_OK Then
                Dim dr = XtraMessageBox.Show(strError.Substring(2), Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If
            If m_dtUccCode.Rows.Count = 0 Then
                Dim dr = XtraMessageBox.Show(Msg.UCC_code_does_not_exist, Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            End If
            cTxtClientName.Text = m_dtUccCode.Rows(0).Item("clientName")
            m_iDelJob = m_dtUccCode.Rows(0).Item("DelJob")
            ' Mode 4 with the DelJob number fetches any proposal rows already recorded for this
            ' client.
            strSQL = m_objMaster.getmBrokerageRedem(gs_ControlCode, 4, "", "", "", "", m_iDelJob, "", "", gs_Ledger_IsEncrypt)
            Dim dtTempStatus As New DataTable
            dtTempStatus = m_ClsConnect.GetData(strSQL, gs_Ledger_Server, gs_Ledger_Database, gs_RepCode(0), strError, gs_Ledger_IsEncrypt)

            If strError.Substring(0, 2) <> SysConstant.EX_OK Then
                Dim dr = XtraMessageBox.Show(strError.Substring(2), Me.Text)
                Exit Sub
            End If
            Dim jStatus As LdSchil.LdShicl
            Dim DSLimit As DataSet
            If dtTempStatus.Rows.Count > 0 Then
                ' If proposals exist, the user must confirm before going on; answering No returns
                ' focus and leaves Save disabled.
                If XtraMessageBox.Show(Msg.PropReleasedOrNot, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    cTxtUccCode.Focus()
                    Exit Sub
                End If
                ' Each row overwrites the previous values, but rows with a zero percentage are
                ' skipped, so earlier nonzero values survive. For example, nPropDelPer rows of 2
                ' then 0 leave the box showing 2.
                For i = 0 To dtTempStatus.Rows.Count - 1
                    m_dLedgerDate = dtTempStatus.Rows(i).Item("dLedgerDate")
                    If dtTempStatus.Rows(i).Item("nPropDelPer") <> 0 Then
                        m_bIsPropDelEntered = True
                        lePropDelPer.Text = dtTempStatus.Rows(i).Item("nPropDelPer")
                        cTxtPropDelCode.Text = dtTempStatus.Rows(i).Item("cPropDelCode")
                    End If
                    If dtTempStatus.Rows(i).Item("nPropJobPer") <> 0 Then
                        m_bIsPropJobEntered = True
                        lePropJoblPer.Text = dtTempStatus.Rows(i).Item("nPropJobPer")
                        cTxtPropJobCode.Text = dtTempStatus.Rows(i).Item("cPropJobCode")
                    End If

                    ' The remark is read from the first status row on every pass.
                    cTxtRemark.Text = dtTempStatus.Rows(0).Item("cRemark")
                Next
            End If
            ' Save is enabled before the limit and rate lookups run, so a failure in those later
            ' queries exits with Save still enabled.
            CmdSave.Enabled = True
            ' The limit boxes are cleared so that a table with no rows does not leave figures from
            ' the previous client on screen.
            cTxtLastTurn.Text = ""
            cTxtLastBrok.Text = ""
            cTxtCurrTurn.Text = ""
            cTxtCurrBrok.Text = ""
            cTxtNoOfChqSub.Text = ""
            cTxtValueOfChqSub.Text = ""
            cTxtFinBal.Text = ""
            cTxtClearBal.Text = ""
            cTxtBounceChq.Text = ""
            cTxtBounceDate.Text = ""
            cTxtDpHold.Text = ""

            jStatus = New LdSchil.LdShicl
            DSLimit = New DataSet
            ' The returned DataSet is read by table name, Table through Table4, and each table is
            ' used only when it has rows. A Nothing result leaves every box blank.
            DSLimit = jStatus.getLimitrequestdetails(m_dtUccCode.Rows(0).Item("cUccCode").ToString.Trim, m_dtUccCode.Rows(0).Item("runcode").ToString.Trim)
            ' Panels 1 to 3 are shown or hidden to match PanelControl4.
            PanelControl3.Visible = PanelControl4.Visible
            PanelControl2.Visible = PanelControl4.Visible
            PanelControl1.Visible = PanelControl4.Visible
            cTxtBounceDate.Text = ""

            If Not IsNothing(DSLimit) Then
                If DSLimit.Tables("Table").Rows.Count > 0 Then
                    ' FormatNumber keeps two decimals, so a turnover of 1234.567 displays as
                    ' 1,234.57 under grouping locales.
                    cTxtLastTurn.Text = FormatNumber(DSLimit.Tables("Table").Rows(0).Item("CurrTurnOver"), 2)
                    cTxtLastBrok.Text = FormatNumber(DSLimit.Tables("Table").Rows(0).Item("nBrokerage"), 2)
                End If
                If DSLimit.Tables("Table1").Rows.Count > 0 Then
                    cTxtCurrTurn.Text = FormatNumber(DSLimit.Tables("Table1").Rows(0).Item("CurrTurnOver"), 2)
                    cTxtCurrBrok.Text = FormatNumber(DSLimit.Tables("Table1").Rows(0).Item("nBrokerage"), 2)
                End If
                If DSLimit.Tables("Table2").Rows.Count > 0 Then
                    cTxtDpHold.Text = DSLimit.Tables("Table2").Rows(0).Item("cReason")
                End If
                If DSLimit.Tables("Table3").Rows.Count > 0 Then
                    cTxtNoOfChqSub.Text = DSLimit.Tables("Table3").Rows(0).Item("nNoOfChqSub")
                    cTxtValueOfChqSub.Text = FormatNumber(DSLimit.Tables("Table3").Rows(0).Item("nValueOfChqSub"), 2)
                    cTxtFinBal.Text = FormatNumber(DSLimit.Tables("Table3").Rows(0).Item("FinalBal"), 2)
                    cTxtClearBal.Text = FormatNumber(DSLimit.Tables("Table3").Rows(0).Item("ClrBal"), 2)
                End If
                If DSLimit.Tables("Table4").Rows.Count > 0 Then
                    cTxtBounceChq.Text = DSLimit.Tables("Table4").Rows(0).Item("BounceChq")
                    cTxtBounceDate.Text = FormatDateTime(DSLimit.Tables("Table4").Rows(0).Item("dBounceDate"), DateFormat.ShortDate)
                End If
            End If

            '==============Show Current Del Job Percentage====================
            m_iDelJob = m_dtUccCode.Rows(0).Item("DelJob")
            ' Mode 5 with "CdsIncP" returns the current job code and percentage for this DelJob.
            strSQL = m_objMaster.getmBrokerageRedem(gs_ControlCode, 5, "", "CdsIncP", "", "", m_iDelJob, "", "", gs_Ledger_IsEncrypt)
            Dim dt As New DataTable
            dt = m_ClsConnect.GetData(strSQL, gs_Ledger_Server, gs_Ledger_Database, gs_RepCode(0), strError, gs_Ledger_IsEncrypt)
            If strError.Substring(0, 2) <> SysConstant.EX_OK Then
                Dim dr = XtraMessageBox.Show(strError.Substring(2), Me.Text)
                Exit Sub
            End If

            ' These boxes are cleared first so an empty result shows blanks rather than stale
            ' values.
            cTxtCurJobCode.Text = ""
            nTxtCurJobPer.Text = ""
            If dt.Rows.Count > 0 Then
                cTxtCurJobCode.Text = dt.Rows(0).Item("cCode")
                nTxtCurJobPer.Text = dt.Rows(0).Item("nPerc")
            End If
            '==============Show Current Del Job Percentage====================
            strSQL = m_objMaster.getmBrokerageRedem(gs_ControlCode, 5, "", "CdsDelCode", "", "", m_iDelJob, "", "", gs_Ledger_IsEncrypt)
            dt = m_ClsConnect.GetData(strSQL, gs_Ledger_Server, gs_Ledger_Database, gs_RepCode(0), strError, gs_Ledger_IsEncrypt)
            If strError.Substring(0, 2) <> SysConstant.EX_OK Then
                XtraMessageBox.Show(strError.Substring(2), Me.Text)
                Exit Sub
            End If

            cTxtCurDelCode.Text = ""
            nTxtCurDelPer.Text = ""
            If dt.Rows.Count > 0 Then
                cTxtCurDelCode.Text = dt.Rows(0).Item("cCode")
                nTxtCurDelPer.Text = dt.Rows(0).Item("nPerc")
            End If

            ' On success, focus moves to the proposed delivery percentage for data entry.
            lePropDelPer.Focus()
        Catch ex As Exception
            ' Any exception is passed to M_sge_Error instead of escaping the event.
            M_sge_Error(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' This filter is shared by both percentage boxes. It lets through digits (48–57), backspace
    ''' (8), Enter (13), space (32), period (46) and minus (45); for example, 'a' (97) becomes 0 and
    ''' is swallowed.
    ''' </summary>
    Private Sub lePropJoblPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lePropDelPer.KeyPress, lePropJoblPer.KeyPress
        Try
            Dim nAscii As Integer = Asc(e.KeyChar)
            Select Case nAscii
                Case 48 To 57, 8, 13, 32, 46
                ' The empty minus branch keeps nAscii nonzero, so the key is accepted.
                Case 45
                Case Else
                    nAscii = 0
            End Select

            If nAscii = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            M_sge_Error(ex, Nothing)
        End Try
    End Sub


    Private Sub lePropDelPer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lePropDelPer.Validating
        Try
            ' A blank box skips the lookup, so the field may be left empty.
            If String.IsNullOrWhiteSpace(lePropDelPer.Text) Then
                Exit Sub
            End If


            Dim strSQL As String = String.Empty
            Dim strError As String = String.Empty
            ' Mode 7 matches the typed percentage against "CdsDelCode" entries.
            strSQL = m_objMaster.getmBrokerageRedem(gs_ControlCode, 7, "", "CdsDelCode", "", "", 0, lePropDelPer.Text, "", gs_Ledger_IsEncrypt)

            Dim dtt As New DataTable
            dtt = m_ClsConnect.GetData(strSQL, gs_Ledger_Server, gs_Ledger_Database, gs_RepCode(0), strError, gs_Ledger_IsEncrypt)
            If strError.Substring(0, 2) <> SysConstant.EX_OK Then
                XtraMessageBox.Show(strError.Substring(2), Me.Text)
                Exit Sub
            End If

            ' With no match, a message is shown and focus returns to the box.
            If dtt.Rows.Count = 0 Then
                Dim dr = XtraMessageBox.Show(Msg.Please_fill_valid_Prop_Del_per, Me.Text)
                lePropDelPer.Focus()
                Exit Sub
            End If
            ' The first matching row's cIncPCode fills the proposed delivery code.
            cTxtPropDelCode.Text = dtt.Rows(0).Item("cIncPCode")

        Catch ex As Exception
            M_sge_Error(ex, Nothing)
        End Try
    End Sub
End Class
