' Two functions build Oracle closure-letter queries, run them, and return the result as a
' DataTable. Each builds a filter string from the client range or user-defined condition, the
' report condition and the date range. It adds that filter to a fixed SELECT, may encrypt the SQL,
' and passes it to clsOraDbUtils.pfPopulateTable. When no rows come back, each shows a message
' and, for print output, runs a query that always returns no rows. Both write the shared fields
' here and the globals gcShareMaster, gbStartFrInput and gcRandomNo, so running LDClosure_Letter
' first changes how DPClosure_Letter builds its share-master join.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class clsletter
    ''' <summary>
    ''' Holds the table from the most recent query; each function returns it, including the empty
    ''' fallback result on the print path.
    ''' </summary>
    Dim p_tblresult As DataTable
    Dim p_cTypemsg As String
    ''' <summary>
    ''' Working flag for the current call: set True after the query, cleared when the result is
    ''' Nothing or has no rows.
    ''' </summary>
    Dim p_bDetailfound As Boolean
    ''' <summary>
    ''' Callers read this after a call to tell real rows from the fallback table; it is only updated
    ''' on the success path, not when an exception is caught.
    ''' </summary>
    Public Property p_bRecordfound As Boolean
    ''' <summary>
    ''' Builds the filter and the LD query around gcFundClosureAUMPriceAsOf, runs it with the given
    ''' credentials, and returns the table; if gpErrorHandler returns after an exception, the
    ''' function ends without a Return and yields Nothing.
    ''' </summary>
    Public Function LDClosure_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String _
                             , ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String _
                             , ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
                             ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcSpCall As String = ""
        Dim lcTmpUdsStr As String = ""
        Try
            ' Client filtering happens only when p_nEntireClient is 0; any other value skips to
            ' the report and date conditions.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = gceClTP Then
                    ' Both bounds must be non-blank, otherwise no range is added. And evaluates
                    ' both sides, so a Nothing bound throws at Trim and lands in the Catch.
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        ' Single quotes are doubled so the value stays inside the literal, e.g.
                        ' A'B becomes 'A''B'; both bounds are inclusive string comparisons.
                        lcTmpUdsStr &= " and trn.client_id >= '" & Replace(p_cClientFrom, "'", "''") & "' "
                        lcTmpUdsStr &= " and trn.client_id <= '" & Replace(p_cClientTo, "'", "''") & "' "
                    End If
                ElseIf p_cClientSelection = gceCl88 Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcTmpUdsStr &= " and clm.custodian_cd >= '" & Replace(p_cClientFrom, "'", "''") & "' "
                        lcTmpUdsStr &= " and clm.custodian_cd <= '" & Replace(p_cClientTo, "'", "''") & "' "
                    End If
                ElseIf p_cClientSelection = gceClUD Then
                    If p_cUdsstr.Trim() <> "" Then
                        ' Under Option Compare Text, "All" matches case-insensitively: blank gives
                        ' "And", "all" gives "and", anything else gives "or". For example,
                        ' condition "all" with string "x=1" yields "and x=1".
                        lcTmpUdsStr &= IIf(p_cUdscond.Trim() = "", "And", IIf(p_cUdscond.Trim() = "All", "and", "or"))
                        lcTmpUdsStr &= " " & p_cUdsstr.Trim()
                    End If
                End If
            End If
            ' The report condition is appended in every case, with goperator replaced by
            ' glargeoperator.
            lcTmpUdsStr &= p_cReportcond.Replace(goperator, glargeoperator)
            lcTmpUdsStr &= " " & gclowstring
            ' Dates must be strings matching the yyyy-mm-dd mask; the range is inclusive on both
            ' ends and wrapped in its own parentheses.
            lcTmpUdsStr &= "and (trn.trx_dt >= To_Date('" & Replace(p_cFromDate, "'", "''") & "', 'yyyy-mm-dd')"
            lcTmpUdsStr &= " and trn.trx_dt <= To_Date('" & Replace(p_cTodate, "'", "''") & "', 'yyyy-mm-dd')" & ")"
            ' Closes one more parenthesis and names that derived table crs, so the whole filter
            ' must fall inside a subquery left open in the outer statement.
            lcTmpUdsStr &= ") crs " & vbCrLf

            lcSpCall = ""
            ' gcShareMaster is rebuilt as a V_SHAREMASTER join only when gbStartFrInput is False;
            ' otherwise the existing global text is used unchanged.
            If Not gbStartFrInput Then
                gcShareMaster = ""
                gcShareMaster = " left join V_SHAREMASTER ltr "
                gcShareMaster &= "on ltr.new_sid = trn.client_id "
                gcShareMaster &= vbCrLf
            End If
            ' Each row pairs a constant entity label and the ltr address columns with unit and AUM
            ' totals summed per group.
            lcSpCall &= " SELECT 'TORVONIA' as ayus_entity, ltr.client_id client_code, ltr.client_name, " & vbCrLf
            lcSpCall &= " ltr.address1, ltr.address2, ltr.address3, ltr.address4, ltr.city, ltr.postal_cd, ltr.country, " & vbCrLf ' Getting Data AH Address
            lcSpCall &= " trn.client_id clientid,trn.trx_id trxid, trn_ccy ccy, " & vbCrLf
            lcSpCall &= " sum(trn.total_bal_unit) unit, sum(trn.total_aum) naw, trn.book_amount " & vbCrLf
            lcSpCall &= " FROM (" & gcFundClosureAUMPriceAsOf & vbCrLf
            lcSpCall &= " left join (select distinct client_id,trx_ccy total_aum,trx_price aum_price,pub_dt,fund_id,inputdt aum_inputdt,trx_dt aum_trxdt from ap_price " & vbCrLf
            ' Keeps price rows whose trx_dt equals the latest ap_price date for the fund not later
            ' than trx.trx_dt, then also requires valid='Y'.
            lcSpCall &= "  where trx_dt=(select max(trx_dt) from ap_price ap where ap.fund_id = fund_id and ap.trx_dt<=trx.trx_dt) " & vbCrLf
            lcSpCall &= "  and valid='Y' " & vbCrLf
            ' WHERE 1=1 lets every appended filter piece start with "and"; the share-master join
            ' text goes just before it.
            lcSpCall &= " )ap on ap.fund_id=trn.fund_id " & gcShareMaster & " WHERE 1=1 " & vbCrLf
            lcSpCall &= lcTmpUdsStr
            ' The group-by list must cover every non-aggregated select column; output is ordered
            ' by clientid.
            lcSpCall &= " group by ltr.client_id, ltr.client_name, " &
                        "ltr.address1, ltr.address2, ltr.address3, ltr.address4, ltr.city, ltr.postal_cd, ltr.country, " &
                        "clientid, ltr.name, trxid, trn_ccy, total_bal_unit, total_aum, trn.book_amount " &
                        " ORDER BY clientid " & vbCrLf

            ' When goption equals gcSendDB, a random number from Rnd (0 up to below 1) is appended
            ' after gcSqlSeparator. The plain SQL is logged before encryption with cDSCrpSource
            ' and the encrypted text after.
            If goption = gcSendDB Then
                gcRandomNo = CStr(Rnd())
                lcSpCall = lcSpCall & gcSqlSeparator & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, gcLogSqlText & lcSpCall)
                lcSpCall = CommonCryptoEngine.EncryptSql(lcSpCall, cDSCrpSource)
                Logger.WriteLog(LogCategory.Debug, gcLogSqlEncrypted & lcSpCall)
            End If
            p_tblresult = New DataTable
            p_tblresult = clsOraDbUtils.pfPopulateTable(lcSpCall, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cTypemsg, goption)
            ' Assumed True here; the checks below clear it, and a Nothing table and a zero-row
            ' table both show the same message.
            p_bDetailfound = True

            If p_tblresult Is Nothing Then
                Dim lcConfirmation As DialogResult
                lcConfirmation = XtraMessageBox.Show("No record found!", "RM")
                p_bDetailfound = False
            ElseIf p_tblresult.Rows.Count <= 0 Then
                Dim lcConfirmation As DialogResult
                lcConfirmation = XtraMessageBox.Show("No record found!", "RM")
                p_bDetailfound = False
            End If
            If p_bDetailfound = False Then
                ' The fallback runs only for print output; on other options the Nothing or empty
                ' table is returned as is.
                If p_cOutputoption = gcPrintOpt Then
                    ' Every branch has WHERE 0 = 1 and branches are joined by gcUnionSelect, so
                    ' this query returns no rows; its table replaces p_tblresult.
                    lcSpCall = " SELECT * FROM ap_price WHERE 0 = 1 " & vbCrLf
                    lcSpCall &= gcUnionSelect & vbCrLf
                    lcSpCall &= "SELECT * FROM s_tb_m_fund_classa WHERE 0 = 1 " & vbCrLf
                    lcSpCall &= gcUnionSelect & vbCrLf
                    lcSpCall &= "SELECT * FROM s_tb_m_class_undsmn WHERE 0 = 1 " & vbCrLf
                    lcSpCall &= gcUnionSelect & vbCrLf
                    lcSpCall &= "SELECT * FROM " & vbCrLf
                    lcSpCall &= "(" & vbCrLf
                    lcSpCall &= "SELECT  ac_cif_acctno code,sum(toccy) init  FROM zensatro_fund_closure trn WHERE 0 = 1 GROUP BY ac_cif_acctno,fund_id" & vbCrLf
                    lcSpCall &= ")" & vbCrLf
                    p_tblresult = New DataTable

                    If goption = gcSendDB Then
                        gcRandomNo = CStr(Rnd())
                        lcSpCall = lcSpCall & gcSqlSeparator & gcRandomNo
                        Logger.WriteLog(LogCategory.Debug, gcLogSqlText & lcSpCall)
                        lcSpCall = CommonCryptoEngine.EncryptSql(lcSpCall, cDSCrpSource)
                        Logger.WriteLog(LogCategory.Debug, gcLogSqlEncrypted & lcSpCall)
                    End If
                    p_tblresult = clsOraDbUtils.pfPopulateTable(lcSpCall, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cTypemsg, goption)
                End If
            End If

            ' Publishes the outcome; it stays False when the fallback table is returned.
            p_bRecordfound = p_bDetailfound
            Return p_tblresult
        Catch ex As Exception
            gpErrorHandler(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' Same flow as LDClosure_Letter, but the source is a UNION ALL of two price sets joined to the
    ''' AUM and NAV subqueries, and the share-master join uses ClientList.
    ''' </summary>
    Public Function DPClosure_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String _
                             , ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String _
                             , ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, _
                             ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcSpCall As String = ""
        Dim lcTmpUdsStr As String = ""
        Try
            If p_nEntireClient = 0 Then
                ' Select Case True runs the first case whose comparison is True, the same
                ' precedence as the If chain above.
                Select Case True
                    Case p_cClientSelection = gceClTP
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            lcTmpUdsStr &= " and trn.client_id >= '" & Replace(p_cClientFrom, "'", "''") & "' "
                            lcTmpUdsStr &= " and trn.client_id <= '" & Replace(p_cClientTo, "'", "''") & "' "
                        End If
                    Case p_cClientSelection = gceCl88
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            lcTmpUdsStr &= " and clm.custodian_cd >= '" & Replace(p_cClientFrom, "'", "''") & "' "
                            lcTmpUdsStr &= " and clm.custodian_cd <= '" & Replace(p_cClientTo, "'", "''") & "' "
                        End If
                    Case p_cClientSelection = gceClUD
                        If p_cUdsstr.Trim() <> "" Then
                            lcTmpUdsStr &= IIf(p_cUdscond.Trim() = "", "And", IIf(p_cUdscond.Trim() = "All", "and", "or"))
                            lcTmpUdsStr &= " " & p_cUdsstr.Trim()
                        End If
                End Select
            End If
            lcTmpUdsStr &= p_cReportcond.Replace(goperator, glargeoperator)
            lcTmpUdsStr &= " " & gclowstring
            lcTmpUdsStr &= "and (trn.trx_dt >= To_Date('" & Replace(p_cFromDate, "'", "''") & "', 'yyyy-mm-dd')"
            lcTmpUdsStr &= " and trn.trx_dt <= To_Date('" & Replace(p_cTodate, "'", "''") & "', 'yyyy-mm-dd')" & ")"

            ' Here the filtered subquery is joined as crs with an always-true condition, so it is
            ' not a correlated filter on each row.
            lcTmpUdsStr &= ") crs on 1=1 " & vbCrLf
            lcSpCall = ""
            ' After LDClosure_Letter, gcShareMaster starts with " left join V_SHAREMASTER", where
            ' the name sits at index 11. That forces gbStartFrInput to False, and the join is
            ' rebuilt against ClientList. A match at index 0 would not reset the flag.
            If gcShareMaster.IndexOf("V_SHAREMASTER") > 0 Then gbStartFrInput = False
            If Not gbStartFrInput Then
                gcShareMaster = ""
                gcShareMaster = "left join ClientList ltr "
                gcShareMaster &= "on ltr.new_sid = trn.client_id "
                gcShareMaster &= " " & vbCrLf
            End If
            lcSpCall &= " SELECT 'TORVONIA' as ayus_entity, ltr.client_id client_code, ltr.client_name," & vbCrLf
            lcSpCall &= "ltr.address1, ltr.address2, ltr.address3, ltr.address4, ltr.city, ltr.postal_cd, ltr.country," & vbCrLf ' Getting Data AH Address
            lcSpCall &= "trn.client_id clientid,trn.trx_id trxid, trn_ccy ccy, " & vbCrLf
            lcSpCall &= " sum(trn.total_bal_unit) unit, sum(trn.total_aum) naw, trn.book_amount " & vbCrLf
            ' trx is the UNION ALL of the two price-class sets; UNION ALL keeps duplicate rows
            ' from both sides.
            lcSpCall &= " FROM (" & gcPriceFundClass_0 & vbCrLf &
                        "       UNION ALL" & vbCrLf &
                        gcPriceFundClass_h & vbCrLf &
                        "  )trx" & vbCrLf &
                        " left join (" & gcFundClosureAUMPriceAsOf & vbCrLf
            ' Keeps NAV rows whose nav_dt equals the latest ap_nav_dtl date for the fund on or
            ' before trx.trx_dt, with valid='Y'; nav_dt is exposed as trx_dt.
            lcSpCall &= "        left join " & vbCrLf &
                        "         (select distinct client_id,nav_ccy,nav_per_unit, nav_tot_percentage,nav_dt trx_dt,fund_id ,inputdt nav_inputdt" & vbCrLf &
                        "          from ap_nav_dtl " & vbCrLf &
                        "          where nav_dt=(select max(nav_dt) from ap_nav_dtl nav" & vbCrLf &
                        "                        where nav.fund_id = fund_id and nav.nav_dt<=trx.trx_dt)" & vbCrLf &
                        "          and valid='Y'" & vbCrLf &
                        "         )nav on nav.fund_id=trn.fund_id " & vbCrLf & gcShareMaster &
                        " WHERE 1=1 " & vbCrLf
            lcSpCall &= lcTmpUdsStr
            lcSpCall &= " group by ltr.client_id, ltr.client_name, " &
                        "ltr.address1, ltr.address2, ltr.address3, ltr.address4, ltr.city, ltr.postal_cd, ltr.country, " &
                        "clientid, ltr.name, trxid, trn_ccy, total_bal_unit, total_aum, trn.book_amount " &
                        " ORDER BY clientid " & vbCrLf

            If goption = gcSendDB Then
                gcRandomNo = CStr(Rnd())
                lcSpCall = lcSpCall & gcSqlSeparator & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, gcLogSqlText & lcSpCall)
                lcSpCall = CommonCryptoEngine.EncryptSql(lcSpCall, cDSCrpSource)
                Logger.WriteLog(LogCategory.Debug, gcLogSqlEncrypted & lcSpCall)
            End If
            p_tblresult = New DataTable
            p_tblresult = clsOraDbUtils.pfPopulateTable(lcSpCall, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cTypemsg, goption)
            p_bDetailfound = True

            If p_tblresult Is Nothing Then
                ' The dialog result is discarded here; the flag handling matches the zero-row
                ' branch.
                XtraMessageBox.Show("No record found!", "RM")
                p_bDetailfound = False
            ElseIf p_tblresult.Rows.Count <= 0 Then
                Dim lcConfirmation As DialogResult
                lcConfirmation = XtraMessageBox.Show("No record found!", "RM")
                p_bDetailfound = False
            End If
            ' Same print-only empty fallback as in LDClosure_Letter, including the optional
            ' encryption step.
            If p_bDetailfound = False Then
                If p_cOutputoption = gcPrintOpt Then
                    lcSpCall = " SELECT * FROM ap_price WHERE 0 = 1 " & vbCrLf
                    lcSpCall &= gcUnionSelect & vbCrLf
                    lcSpCall &= "SELECT * FROM s_tb_m_fund_classa WHERE 0 = 1 " & vbCrLf
                    lcSpCall &= gcUnionSelect & vbCrLf
                    lcSpCall &= "SELECT * FROM s_tb_m_class_undsmn WHERE 0 = 1 " & vbCrLf
                    lcSpCall &= gcUnionSelect & vbCrLf
                    lcSpCall &= "SELECT * FROM " & vbCrLf
                    lcSpCall &= "(" & vbCrLf
                    lcSpCall &= "SELECT  ac_cif_acctno code,sum(toccy) init  FROM zensatro_fund_closure trn WHERE 0 = 1 GROUP BY ac_cif_acctno,fund_id" & vbCrLf
                    lcSpCall &= ")" & vbCrLf
                    p_tblresult = New DataTable

                    If goption = gcSendDB Then
                        gcRandomNo = CStr(Rnd())
                        lcSpCall = lcSpCall & gcSqlSeparator & gcRandomNo
                        Logger.WriteLog(LogCategory.Debug, gcLogSqlText & lcSpCall)
                        lcSpCall = CommonCryptoEngine.EncryptSql(lcSpCall, cDSCrpSource)
                        Logger.WriteLog(LogCategory.Debug, gcLogSqlEncrypted & lcSpCall)
                    End If
                    p_tblresult = clsOraDbUtils.pfPopulateTable(lcSpCall, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cTypemsg, goption)
                End If
            End If

            ' Callers should check p_bRecordfound rather than the returned table, which may be the
            ' empty fallback.
            p_bRecordfound = p_bDetailfound
            Return p_tblresult
        Catch ex As Exception
            gpErrorHandler(ex, Nothing)
        End Try
    End Function
End Class
