' Runs a policy report query and returns its rows as a DataTable. The query's filter is built from
' a client or branch range, a user-defined selection, the caller's report condition and an
' inclusive risk-date window, then passed to GetDataTable. If nothing is found, a no-record
' message is shown; for the export option a second query over agent and instalment-year rows is
' run instead. Under the zonal application each query gets a random runner id appended and goes
' through EncryptSql before running. The found state is kept in m_bFound and copied to
' p_bRecordfound. Option Compare Text makes the Select Case and equality tests below
' case-insensitive.
Option Compare Text

Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Resources
Imports DevExpress.XtraBars

Imports CCMService.Common
Imports DevExpress.XtraReports.UI


Partial Public Class clsletter

#Region "Fields"

    ''' <summary>
    ''' Holds the last result; it is replaced on each query and returned to the caller.
    ''' </summary>
    Private m_dtResult As DataTable
    ''' <summary>
    ''' Passed to GetDataTable with the connection details.
    ''' </summary>
    Private m_cRunnerId As String
    Private m_bFound As Boolean
#End Region

#Region "Properties"
#End Region

#Region "public Methods"


    ''' <summary>
    ''' Only the selection, date, condition, output-option and connection parameters feed the query
    ''' built here.
    ''' </summary>
    Public Function RENRIZA_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lstring As String = ""
        Dim p_cCondstr As String = ""
        Try
            ' The client or branch filter applies only when p_nEntireClient is 0.
            If p_nEntireClient = 0 Then

                Select Case p_cClientSelection
                    Case com_condition
                        ' Both bounds must be non-blank, so a single bound adds no range. The two
                        ' id columns are joined and compared as text, and single quotes are
                        ' doubled so the values stay inside their literals.
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            p_cCondstr = p_cCondstr & " and a.c_climnid||a.c_empnid >= '" & p_cClientFrom.Replace("'", "''") & "'"
                            p_cCondstr = p_cCondstr & " and a.c_climnid||a.c_empnid <= '" & p_cClientTo.Replace("'", "''") & "'"
                        End If
                    Case conn_condition
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            p_cCondstr = p_cCondstr & " and a.c_connid||a.c_branchid >= '" & p_cClientFrom.Replace("'", "''") & "'"
                            p_cCondstr = p_cCondstr & " and a.c_connid||a.c_branchid <= '" & p_cClientTo.Replace("'", "''") & "'"
                        End If
                    Case advc_adivi
                        If p_cUdsstr.Trim() <> "" Then
                            ' The operator is " And " when p_cUdscond is blank, com_equal when it
                            ' matches com_equal, and " <> " otherwise. The trimmed value then
                            ' follows as a quoted literal.
                            p_cCondstr &= IIf(p_cUdscond.Trim = "", " And ", IIf(p_cUdscond.Trim() = com_equal, com_equal, " <> "))
                            p_cCondstr = p_cCondstr & " '" & p_cUdsstr.Trim().Replace("'", "''")
                        End If

                End Select
            End If
            ' String.Replace is case-sensitive, so only " And " in exactly that case is lowered.
            p_cCondstr &= p_cReportcond.Replace(" And ", " and ")
            ' A null N_POLSTSRNO counts as 1, so such rows pass this test.
            p_cCondstr &= " and nvl(a.N_POLSTSRNO,1)=1 "
            p_cCondstr &= " and a.d_risk >= '" & Replace(p_cFromDate, "'", "''") & "'"
            p_cCondstr &= " and a.d_risk <= '" & Replace(p_cTodate, "'", "''") & "'"
            ' Rows are ordered by policy number and then by frequency code, with a null code
            ' sorted as 'D'.
            p_cCondstr &= " and a.c_typeofrisk in (select trim(cpg_Name) from ua_codepg1 where Cpg_Type='21') order by a.c_polno ,nvl(a.n_folicycd,'D')"

            lstring = ""

            ' When RefreshVirtualCodepgData is False, VirtualCodepgSql is reset before it is put
            ' at the front of the query.
            If RefreshVirtualCodepgData = False Then
                VirtualCodepgSql = ""
                VirtualCodepgSql = ""
                VirtualCodepgSql &= ""
                VirtualCodepgSql &= ""
            End If

            lstring = lstring & VirtualCodepgSql & ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= ""
            lstring &= p_cCondstr
            lstring &= ""

            ' For the zonal application, ReportRunnerId gets a new random value that is appended
            ' to the query. The query is logged before and after EncryptSql.
            If CAppName = clsSecurity.AppZonal Then
                ReportRunnerId = CStr(Rnd())
                lstring &= vbCrLf & Chr(13) & Chr(10) & " and ReportRunner_id='" & ReportRunnerId
                Logger.WriteLog(LogCategory.Debug, "Before Encrypt Query:- " & lstring)
                lstring = CCMService.Common.CommonCryptoEngine.EncryptSql(lstring, "BL")
                Logger.WriteLog(LogCategory.Debug, "After Encrypt Query:- " & lstring)
            End If

            m_dtResult = New DataTable
            m_dtResult = GetDataTable(lstring, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cRunnerId, CAppName)
            m_bFound = True
            ' A Nothing result and a table with zero rows are both treated as not found.
            If m_dtResult Is Nothing Then
                Dim xLDialog As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lMsg_norecord, lTital_Norecord)
                m_bFound = False
            ElseIf m_dtResult.Rows.Count() <= 0 Then
                Dim xLDialog As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lMsg_norecord, lTital_Norecord)
                m_bFound = False
            End If
            If m_bFound = False Then
                ' The fallback query runs only for the export output option.
                If p_cOutputoption = exportoption Then
                    lstring = "Select a.c_AgentCd||'/'||substr(c.C_name1,1,30) as Agent_Code,a.C_polno as Policy_no,"
                    lstring &= " a.d_risk as Com_DT,nvl(trim(a.c_clientnm),' ') as Client_Name,a.n_sumass as Sum_Assured,"
                    lstring &= "  a.n_Prmabl as Premium,a.d_Termin as Pay_term,a.d_maturity as Maturity,"
                    lstring &= " a.n_Termin as Per_Term,a.n_maturity as Per_Maturity,"
                    ' Annualized premium is n_annprm * n_modalprm / n_prmabl. For example, 1200 *
                    ' 100 / 100 = 1200. NULLIF turns a zero n_prmabl into null, which NVL maps to
                    ' 0, so the result is then 0.
                    lstring &= "a.n_annprm * NVL (a.n_modalprm / NULLIF (a.n_prmabl, 0), "
                    ' A null frequency reads as Daily, and 1, 3, 6 and 12 map to their named
                    ' modes. Any other code gives a null Mode.
                    lstring &= "0) AS Annualize_Premium , CASE WHEN NVL(a.n_folicycd, '" & "D" & "') = 'D' THEN 'Daily' WHEN a.n_folicycd = 1 then 'Monthly' WHEN a.n_folicycd = 3 Then 'Quarterly' WHEN a.n_folicycd = 6 Then 'Half Yearly' WHEN a.n_folicycd = 12 Then 'Yearly' END as Mode,"
                    ' ch_paytobe is the lowest instalment number whose paid amount is zero for the
                    ' policy.
                    lstring &= " (select min(n_instno) from ua_linstpmntdetl where n_paidamt =0 and a.c_polno=c_polno) as ch_paytobe from ua_agent C ,ua_LIinspmntYear a"
                    ' The agent is outer-joined on the first five characters of the agent code.
                    ' Rows are kept only when outstanding premium (n_prmabl minus N_tranamt, with
                    ' null as 0) is positive.
                    lstring &= " where substr(a.c_Agentcd,1,5) =c.c_Agentcd(+) and a.n_savno =0 and D_fupto is null and (n_prmabl) - (NVL (N_tranamt,0)) > 0  and c_Agentcd is not null "
                    lstring &= ""
                    lstring &= ""
                    m_dtResult = New DataTable
                    If CAppName = clsSecurity.AppZonal Then
                        ReportRunnerId = CStr(Rnd())
                        lstring &= vbCrLf & Chr(13) & Chr(10) & " and ReportRunner_id='" & ReportRunnerId
                        Logger.WriteLog(LogCategory.Debug, "Before Encrypt Query:- " & lstring)
                        lstring = CCMService.Common.CommonCryptoEngine.EncryptSql(lstring, "BL")
                        Logger.WriteLog(LogCategory.Debug, "After Encrypt Query:- " & lstring)
                    End If
                    m_dtResult = GetDataTable(lstring, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cRunnerId, CAppName)
                End If
            End If

            ' m_bFound stays False even when the export fallback returns rows.
            p_bRecordfound = m_bFound
            Return m_dtResult
        Catch ex As Exception
            ' After ProjectError handles the exception, the function falls through and returns
            ' Nothing.
            ProjectError(ex, Nothing)
        End Try
    End Function

#End Region

End Class
