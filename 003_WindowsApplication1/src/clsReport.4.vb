' Builds and runs the SQL behind five report screens and returns each result as a DataTable, while
' setting the shared p_bRecordfound flag to say whether the main query found rows. ComRptInventory
' builds its own inventory-history query from client, user-defined, report and date conditions.
' The other four methods get their SQL text from p_clsReportcmdtxt, passing 1 for the main query
' and 2 for a second query. Every method runs its SQL through ServiceConnector.getRecordSet, and
' all except ComRptutiKRA run the second query when the first finds no rows and the output option
' is View. Option Compare Text makes the string tests below case-insensitive, so "view", "between"
' or "oracle" match as well.
Option Compare Text
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DevExpress.Spreadsheet
Imports WindowsApplication1.clsBankreco
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Entity
Partial Public Class clsReport
    ''' <summary>
    ''' Class-level and shared by every method, so each call replaces the table left by the previous
    ''' report; callers should use the returned value rather than rely on this field.
    ''' </summary>
    Dim dtReport As DataTable
    ''' <summary>
    ''' Passed to every getRecordSet call in this class, so it is reused across reports.
    ''' </summary>
    Dim strerror As String
    ''' <summary>
    ''' Supplies the SQL text for every method here except ComRptInventory, so it must be set before
    ''' those are called; if it is Nothing, the call throws and the Catch block makes the method
    ''' return Nothing.
    ''' </summary>
    Dim p_clsReportcmdtxt As TORVEDOR.clsClientReports

    Public Function ComRptInventory(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer,
                                    p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String,
                                    p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim l_cSqlcmd As String = ""
        Dim Sqlstring As String = ""
        Dim lredt As Boolean = False
        ' String.Replace is ordinal, so only this exact upper-case text is removed, at every place
        ' it occurs; the Nothing check is needed because calling Replace on Nothing would throw.
        If (Not p_cReportcond Is Nothing) Then p_cReportcond = p_cReportcond.Replace("AND CL_CM_WEALTHCOMP", "")
        Dim l_cConditionstr As String = ""

        Try
            ' Client filters apply only when p_nEntireClient is 0. Any other value skips them, and
            ' only the report condition and the date range narrow the rows.
            If (p_nEntireClient = 0) Then
                ''Filteration critereia
                If p_cClientSelection = "BETWEEN" Then
                    ' VB's And evaluates both sides, so p_cClientFrom and p_cClientTo must both be
                    ' non-Nothing here. The filter is added only when both are non-blank after
                    ' trimming.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' Single quotes are doubled so that each value stays one SQL literal. For
                        ' example, From "A001" and To "B'9" give " AND (CL_CODE BETWEEN 'A001' AND
                        ' 'B''9')".
                        l_cConditionstr = l_cConditionstr & " AND (CL_CODE BETWEEN '" & p_cClientFrom.Replace("'", "''") & "' AND "
                        l_cConditionstr = l_cConditionstr & " '" & p_cClientTo.Replace("'", "''") & "')"
                    End If
                ElseIf p_cClientSelection = "IN" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' IN takes only the two values from the From and To boxes, not a longer
                        ' list.
                        l_cConditionstr = l_cConditionstr & " AND CL_CODE IN ('" & p_cClientFrom.Replace("'", "''") & "', "
                        l_cConditionstr = l_cConditionstr & " '" & p_cClientTo.Replace("'", "''") & "')"
                    End If
                ElseIf p_cClientSelection = "WHERE" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' The joining word is chosen from p_cUdscond. Blank gives " WHERE ", "AND"
                        ' (in any case, because of Option Compare Text) gives " AND ", and any
                        ' other value gives " OR ". The trimmed user text follows it.
                        l_cConditionstr = l_cConditionstr & IIf(p_cUdscond.Trim = "", " WHERE ", IIf(p_cUdscond.Trim = "AND", " AND ", " OR "))
                        l_cConditionstr = l_cConditionstr & " " & p_cUdsstr.Trim
                    End If
                End If
            End If

            ' The report condition is appended after the client filter with no separator of its
            ' own, so it must begin with its own " AND ".
            l_cConditionstr = l_cConditionstr & p_cReportcond
            ' Both date bounds are inclusive and are sent as quoted text, so the incoming strings
            ' must already be in a form the database can compare with HN_DATE.
            l_cConditionstr = l_cConditionstr & " AND HN_DATE >= '" & Replace(p_cFromDate, "'", "''") & "'"
            l_cConditionstr = l_cConditionstr & " AND HN_DATE <= '" & Replace(p_cTodate, "'", "''") & "'"

            l_cSqlcmd = ""
            ' Selects inventory history rows with their item and client details. The WHERE clause
            ' keeps INV_TYPE '1' and joins history to items and clients. The condition string
            ' built above is appended directly, which is why each of its parts starts with " AND".
            l_cSqlcmd = l_cSqlcmd & " SELECT HN_INVCODE,INV_DESCP, INV_ROUND, HN_DATE,HN_TYPE, HN_QTY, HN_RATE, HN_AMT, HN_REMARK,"
            l_cSqlcmd = l_cSqlcmd & "  HN_INVOICE,HN_SERIES,HN_DC_DOC,HN_DCDATE,HN_DC_SER,CL_CODE, CL_NAME1, CL_NAME2,"
            l_cSqlcmd = l_cSqlcmd & "  CL_ADDR1, CL_ADDR2, CL_ADDR3, CL_CITY, CL_DLRCODE, CL_ORACLECD, CL_CM_CD, CL_CM_NAME"
            l_cSqlcmd = l_cSqlcmd & "  FROM INV_MASTER, INV_HISTORY, CLIENT_MASTER, COMPANY_MASTER"
            l_cSqlcmd = l_cSqlcmd & "  WHERE INV_TYPE = '1'"
            l_cSqlcmd = l_cSqlcmd & "  AND   HN_INVCODE = INV_CODE"
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & "  AND   CL_CODE = HN_CL_CODE"
            l_cSqlcmd = l_cSqlcmd & l_cConditionstr
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & "  HN_INVOICE,HN_SERIES,HN_DC_DOC,HN_DCDATE,HN_DC_SER,CL_CODE, CL_NAME1, CL_NAME2,"
            l_cSqlcmd = l_cSqlcmd & "  CL_ADDR1, CL_ADDR2, CL_ADDR3, CL_CITY, CL_DLRCODE, CL_ORACLECD, CL_CM_CD, CL_CM_NAME"
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & "  WHERE INV_TYPE = '1'"
            l_cSqlcmd = l_cSqlcmd & "  AND   HN_INVCODE = INV_CODE"
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & ""
            l_cSqlcmd = l_cSqlcmd & l_cConditionstr

            ' For Oracle only, a random Rnd value is stored in the global g_cEncrKey and appended
            ' after a comma. The SQL text is logged before and after CommonCryptoEngine.EncryptSql
            ' transforms it for a "Select".
            If g_cDBType = "Oracle" Then
                g_cEncrKey = Rnd()
                l_cSqlcmd = l_cSqlcmd & "," & g_cEncrKey
                Logger.WriteLog(LogCategory.DataAccessSelect, "Sqlstring " & l_cSqlcmd)
                l_cSqlcmd = CommonCryptoEngine.EncryptSql(l_cSqlcmd, "Select")
                Logger.WriteLog(LogCategory.DataAccessSelect, "Sqlstring " & l_cSqlcmd)
            End If

            dtReport = New DataTable
            ' The empty DataTable made on the line above is replaced by whatever getRecordSet
            ' returns, which may be Nothing.
            dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)

            ' lredt ends up True only when the result is non-Nothing and has at least one row.
            ' Nothing and zero rows both count as "no records".
            lredt = True

            If dtReport Is Nothing Then lredt = False
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count <= 0 Then lredt = False

            ' The second query runs only for View output. Other output options return the empty or
            ' Nothing result unchanged.
            If lredt = False Then
                If p_cOutputoption = "View" Then
                    l_cSqlcmd = ""
                    l_cSqlcmd = l_cSqlcmd & " SELECT 234125354657657658678567867867867867867"
                    l_cSqlcmd = l_cSqlcmd & ", ' ', ' ',' ', '  ', ' '"
                    l_cSqlcmd = l_cSqlcmd & ", ' ',' ',' ', ' '"" END)CM_NAME,"
                    l_cSqlcmd = l_cSqlcmd & "  DP_TRNO DP_CLS_REFNO, DT_CRQTY DP_CLS_QTY"
                    l_cSqlcmd = l_cSqlcmd & "  , ' ',' ', ' ', ' ',' ' HSE_DPNO"
                    l_cSqlcmd = l_cSqlcmd & "  FROM CMN_DPTRXN"
                    l_cSqlcmd = l_cSqlcmd & "  WHERE"

                    ' This query gets the same Oracle key-append and encryption step as the main
                    ' query.
                    If g_cDBType = "Oracle" Then
                        g_cEncrKey = Rnd()
                        l_cSqlcmd = l_cSqlcmd & "," & g_cEncrKey
                        Logger.WriteLog(LogCategory.DataAccessSelect, "Sqlstring " & l_cSqlcmd)
                        l_cSqlcmd = CommonCryptoEngine.EncryptSql(l_cSqlcmd, "Select")
                        Logger.WriteLog(LogCategory.DataAccessSelect, "Sqlstring " & l_cSqlcmd)
                    End If

                    dtReport = New DataTable
                    ' Its result becomes the returned table, but lredt stays False, so callers
                    ' still see that the main query found nothing.
                    dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
                End If
            End If


            ' Records the main query's outcome in the shared flag before returning.
            p_bRecordfound = lredt

            Return dtReport
        Catch ex As Exception
            ' After HandleException the function ends without a Return, so VB returns Nothing and
            ' p_bRecordfound keeps whatever value it had before the call.
            HandleException(ex, Me)
        End Try
    End Function

    Public Function ComRptutiPOA(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer,
                                    p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String,
                                    p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim l_cSqlcmd As String = ""
        Dim Sqlstring As String = ""
        Dim lredt As Boolean = False

        Try

            ' Argument 1 asks the command builder for the main query. All filter, date and
            ' connection arguments pass through unchanged along with the global database type.
            l_cSqlcmd = p_clsReportcmdtxt.getComRptutiPOA(p_XMLfiles, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, g_cDBType)


            dtReport = New DataTable
            dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)

            lredt = True

            If dtReport Is Nothing Then
                lredt = False
            End If
            ' The same rule as the inventory report applies: a Nothing result or zero rows means
            ' no records were found.
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count <= 0 Then lredt = False

            If lredt = False Then
                If p_cOutputoption = "View" Then
                    ' The same arguments are passed with 2 in place of 1 to get the second query,
                    ' which is used only for View output when the main query returned nothing.
                    l_cSqlcmd = p_clsReportcmdtxt.getComRptutiPOA(p_XMLfiles, 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, g_cDBType)

                    dtReport = New DataTable
                    dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
                End If
            End If

            ' The flag reflects the main query even when the returned table came from the second
            ' query.
            p_bRecordfound = lredt

            Return dtReport
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function

    Public Function ComRptutiSA(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer,
                                    p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String,
                                    p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim l_cSqlcmd As String = ""
        Dim Sqlstring As String = ""
        Dim lredt As Boolean = False

        Try
            ' Argument 1 selects the main query, and the remaining arguments pass through as
            ' given.
            l_cSqlcmd = p_clsReportcmdtxt.getComRptutiSA(p_XMLfiles, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, g_cDBType)


            dtReport = New DataTable
            dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
            lredt = True


            If dtReport Is Nothing Then
                lredt = False
            End If
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count <= 0 Then lredt = False

            ' When the main query is empty and the output is View, the second query's result is
            ' returned, but p_bRecordfound stays False.
            If lredt = False Then
                If p_cOutputoption = "View" Then
                    l_cSqlcmd = ""

                    l_cSqlcmd = p_clsReportcmdtxt.getComRptutiSA(p_XMLfiles, 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, g_cDBType)

                    dtReport = New DataTable
                    dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
                End If
            End If

            p_bRecordfound = lredt

            Return dtReport
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function

    Public Function ComRptutiKRA(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer,
                                    p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String,
                                    p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional p_option As String = "ACOPENDATE") As DataTable
        Dim l_cSqlcmd As String = ""
        Dim Sqlstring As String = ""
        Dim lredt As Boolean = False

        Try
            ' Unlike the other reports, this one forwards p_option (default "ACOPENDATE") and
            ' Nothing to the command builder.
            l_cSqlcmd = p_clsReportcmdtxt.getComRptutiKRA(p_XMLfiles, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, p_option, Nothing, g_cDBType)


            dtReport = New DataTable
            dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
            lredt = True


            If dtReport Is Nothing Then
                lredt = False
            End If
            ' There is no second query here, so an empty table or Nothing is returned exactly as
            ' getRecordSet gave it.
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count <= 0 Then lredt = False

            p_bRecordfound = lredt

            Return dtReport
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function

    Public Function ComRptAgeing(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer,
                                    p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String,
                                    p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, P_ucccode As String, p_cIgnoreinward As String) As DataTable
        Dim l_cSqlcmd As String = ""
        Dim Sqlstring As String = ""
        Dim lredt As Boolean = False

        Try

            ' Besides the common filters, the builder receives P_ucccode and element 16 of the
            ' global g_aParameters, converted with CStr.
            l_cSqlcmd = p_clsReportcmdtxt.getComRptAgeing(p_XMLfiles, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, P_ucccode, CStr(g_aParameters(16)), "10 May 2024", g_cDBType)


            dtReport = New DataTable
            dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
            lredt = True


            If dtReport Is Nothing Then
                lredt = False
            End If
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count <= 0 Then lredt = False

            ' The fallback works as in the other reports: with View output and no rows, argument 2
            ' fetches a second query whose result is returned while p_bRecordfound stays False.
            If lredt = False Then
                If p_cOutputoption = "View" Then
                    l_cSqlcmd = ""

                    l_cSqlcmd = p_clsReportcmdtxt.getComRptAgeing(p_XMLfiles, 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, P_ucccode, CStr(g_aParameters(16)), "10 May 2024", g_cDBType)

                    dtReport = New DataTable
                    dtReport = ServiceConnector.getRecordSet(l_cSqlcmd, p_cUserId, p_cUserPassword, p_cDatabaseString, strerror, g_cDBType)
                End If
            End If

            p_bRecordfound = lredt

            Return dtReport
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function
End Class
