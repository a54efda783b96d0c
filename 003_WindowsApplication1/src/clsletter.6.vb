' Builds one PL/SQL text for a bank modification letter report, sends it to the database through
' g_clsDataaccess.sb_GetOracleTable and returns the resulting DataTable. Modification_Bank first
' turns the client-selection arguments into an extra WHERE fragment. It then writes a
' declare/begin header that loads several S_Case lookup values from s_uds, followed by two
' near-identical SELECT branches joined by UNION ALL, each ending with that fragment. Date and
' client-bound values pass through fn_EscapeLiteral before being embedded. The class fields
' g_cOracleTable, g_cOracleErrormessage and g_bQueryresult carry the call's table, error text and
' success flag, and p_bRecordfound exposes that flag to callers once the call returns. Option
' Compare Text makes every string = and <> test in this file case-insensitive.
Option Compare Text

Imports System.DirectoryServices
Imports LdSchil
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json.Nodes
Imports GOauth
Imports System.Security
Imports System.Text.Json
Imports Renci.SshNet
Imports WMPLib
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports System.Web
Imports DevExpress.DataAccess.Native.Web
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Contracts
Imports CCMService.Authentication
Imports CCMService.Common
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraPrinting
Imports ChilkatDotNet4
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.Spreadsheet.Functions
Imports DevExpress.XtraRichEdit
Imports WindowsApplication1.clsDocument
Imports DevExpress.XtraRichEdit.API.Native
Imports TORVEDOR.ZENSATRO
Partial Public Class clsletter
    '03.01.2019
    Private g_cOracleTable As DataTable
    Private g_cOracleErrormessage As String
    Private g_bQueryresult As Boolean
    ''' <summary>
    ''' Set by Modification_Bank on each call: True only when the first query returned a non-empty
    ''' table, False for a missing or empty table or on any exception.
    ''' </summary>
    Public Property p_bRecordfound As Boolean

    ''' <summary>
    ''' Returns the report table and sets p_bRecordfound. The SQL is shaped by the dates, client
    ''' selection and bounds, UDS values, report condition and database type, and the credentials
    ''' are used for the call. The date strings must be in YYYY/MM/DD form, because the SQL parses
    ''' them with to_date and that mask.
    ''' </summary>
    Public Function Modification_Bank(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim l_cSqlstring As String = ""
        Dim l_cClientfilter As String = ""
        Try

            'Client Selection Condition
            If p_nEntireClient = 0 Then
                ' Both bounds must be non-blank, otherwise no range filter is added. And does not
                ' short-circuit, so the second Trim runs even when the first test fails.
                If p_cClientSelection = gc_ccususameasaccess Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        l_cClientfilter &= " and s_rgacc.cingac between '" & fn_EscapeLiteral(p_cClientFrom) & "' and"
                        l_cClientfilter &= " '" & fn_EscapeLiteral(p_cClientTo) & "'"
                    End If

                ElseIf p_cClientSelection = gc_ccusclass Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        l_cClientfilter &= " and s_rgacc.cclscod between '" & fn_EscapeLiteral(p_cClientFrom) & "' and"
                        l_cClientfilter &= " '" & fn_EscapeLiteral(p_cClientTo) & "'"
                    End If

                ElseIf p_cClientSelection = gc_ccususds Then
                    If p_cUdsstr.Trim() <> "" Then
                        ' Chooses the connector that opens the UDS clause: a blank condition gives
                        ' AND, gc_ccusnotin gives AND NOT, and any other value gives OR. p_cUdsstr
                        ' is appended as given after 'in(', so the caller's string must supply the
                        ' list and its closing parenthesis.
                        l_cClientfilter &= IIf(p_cUdscond.Trim() = "", " AND", IIf(p_cUdscond.Trim() = gc_ccusnotin, " AND NOT ", " OR"))
                        l_cClientfilter &= " s_uds.prvval in" & "(" & p_cUdsstr.Trim()
                    End If
                End If

            End If

            '24.09.2020
            l_cClientfilter &= p_cReportcond

            ' When g_CommDbConn is False, the shared g_cCommonSql is reset to a comment-only
            ' header. When it is True, whatever g_cCommonSql already holds is prepended unchanged.
            If Not g_CommDbConn Then
                g_cCommonSql = ""
                g_cCommonSql = " /* common header */ "
                g_cCommonSql &= " "
                g_cCommonSql &= " "
            End If


            l_cSqlstring = ""
            l_cSqlstring &= g_cCommonSql

            ' l_dofad and l_doead hold the parsed from-date and to-date. The other locals receive
            ' S_Case codes from s_uds, which Notice_Type compares against account status and case
            ' process fields.
            l_cSqlstring &= "declare "
            l_cSqlstring &= " l_dofad,l_doead date;"
            l_cSqlstring &= " l_udsval s_uds.prvval%type;"
            l_cSqlstring &= " l_cnotice varchar2(30);"
            l_cSqlstring &= " l_cprocess varchar2(30);"
            l_cSqlstring &= " l_crecon varchar2(30); "
            l_cSqlstring &= " l_ccolstatus varchar2(30); "
            l_cSqlstring &= " l_cinterest varchar2(30); "
            l_cSqlstring &= " l_ndefault varchar2(30);  l_nappcons varchar2(30); "
            l_cSqlstring &= " l_nleagal varchar2(30); "
            l_cSqlstring &= " l_nwrittenoff varchar2(30);  l_nsettled varchar2(30); "
            l_cSqlstring &= " begin "
            ' The escaped date text sits inside to_date with the mask YYYY/MM/DD, so a value in
            ' another layout makes Oracle raise a conversion error when the block runs.
            l_cSqlstring &= "   l_dofad:=to_date('" & fn_EscapeLiteral(p_cFromDate) & "','YYYY/MM/DD')"
            l_cSqlstring &= ";   l_doead:=to_date('" & fn_EscapeLiteral(p_cTodate) & "','YYYY/MM/DD') "

            ' Each SELECT INTO must match exactly one s_uds row: Oracle raises NO_DATA_FOUND for
            ' none and TOO_MANY_ROWS for several, and this block has no handler of its own. Trim
            ' on both sides lets padded cmodtyp and cmodcod values still match.
            l_cSqlstring &= ";   select prvval into l_udsval from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('Notice');"
            l_cSqlstring &= "   select prvval into l_cinterest from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('Interest');"
            l_cSqlstring &= "   select prvval into l_ndefault from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('Default');"
            l_cSqlstring &= "   select prvval into l_nappcons from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('AppointmentConsentOrder');"
            l_cSqlstring &= "   select prvval into l_nleagal from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('Legal');"
            l_cSqlstring &= "   select prvval into l_nwrittenoff from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('WrittenOff');"
            l_cSqlstring &= "   select prvval into l_nsettled from s_uds where trim(cmodtyp)=trim('S_Case') and trim(cmodcod)=trim('Settled');"

            'Main Query
            l_cSqlstring &= " CREATE OR REPLACE VIEW LAWCIRCLULARREPORT1 AS "
            ' Notice_Type takes the first matching case: a court Doconjmt after the to-date gives
            ' Conjunct Case, then cstacc equal to the Notice code, then the Default process with
            ' Interest status, then Legal with AppointmentConsentOrder status, then WrittenOff,
            ' then Settled, else an empty string. With no s_court row the first test compares a
            ' null and falls through. Total_Arrears is nbilout minus nvl(namrem,0) minus napspay,
            ' for example 1000 - 200 - 300 = 500.
            l_cSqlstring &= " select s_rgacc.cingac Loan_No,s_rgacc.cexttno1 NIC,s_application.applicationName"

            '1.5.1
            l_cSqlstring &= "  ,case when trunc(s_court.Doconjmt)>l_doead then 'Conjunct Case' else Case when trim(s_rgacc.cstacc) = (to_char(l_udsval)) then 'New Case Notice' else Case when (trim(s_case.Cprccod)=to_char(l_ndefault)and s_case.Cprccodsta=trim(l_cinterest)) then 'Default Case Notice' else Case when(trim(s_case.Cprccod)=to_char(l_nleagal) and trim(s_case.Cprccodsta)=trim(l_nappcons)) then 'Appointment of Consent Order' else Case when trim(s_rgacc.cstacc) = (to_char(l_nwrittenoff))   then 'written off notice' else Case when trim(s_rgacc.cstacc) = (to_char(l_nsettled))   then 'settled notice' else '' end  end end end end end end as Notice_Type"

            '20.04.2020
            l_cSqlstring &= "  ,trunc(s_rgacc.dlstpay) Settlemnt_Date, case when trunc(s_court.Doconjmt)>l_doead then trunc(s_court.Doconjmt) else trunc(s_rgacc.Dnotlet) end Date_of_Emf_Letter,trunc(s_rgacc.dlstpay) Date_of_Settlemnt,s_rgaps.napsbal Apps_Balance,(s_rgaps.nautamt+nvl(s_rgaps.namcost,0)) Legal_Cost,s_rgacc.nbilout-NVL(s_rgaps.namrem,0)-s_rgacc.napspay Total_Arrears, 3500 As Registration_Fee,s_rgaps.nsestax Tax_On_Security"

            '27.04.2020
            l_cSqlstring &= "  ,nvl(s_rgaps.namrem,0) Remditation,0 Manual_Installment,0 New_Manual_Arrears,s_application.cerrloc Error_Type,s_application.cerrdet Error_Description "

            ' Date_of_Emf_Letter above uses the court date under the same test that yields
            ' Conjunct Case, else Dnotlet. Registration_Fee is the fixed 3500, while
            ' Manual_Installment and New_Manual_Arrears are constant zeros.
            l_cSqlstring &= " ,trunc(s_rgacc.Ddisbur) as disbursmentdate"

            ' The (+) marks make s_court, s_rgaps, s_case and s_application Oracle outer joins, so
            ' an account without rows there still appears, with nulls in their columns.
            l_cSqlstring &= "  from s_rgaps,s_rgacc,s_application,s_case,s_court where s_court.cclino(+)=s_rgacc.cclino and  s_rgaps.capsno(+)=s_rgacc.capsno and s_rgacc.cclino=s_case.cclino(+) and "
            l_cSqlstring &= " trunc(s_rgacc.dappass) <= l_doead and s_rgacc.cclino=s_application.cclino(+) "
            ' For a non-null last payment, NOT BETWEEN together with the later test dlstpay >
            ' l_doead leaves only payments after the to-date. A payment before the from-date
            ' passes NOT BETWEEN but fails that later test.
            l_cSqlstring &= " and trunc(s_rgacc.dlstpay) not between to_date('" & fn_EscapeLiteral(p_cFromDate) & "','YYYY/MM/DD')"
            l_cSqlstring &= " and to_date('" & fn_EscapeLiteral(p_cTodate) & "','YYYY/MM/DD') "
            l_cSqlstring &= " and trim(s_rgacc.cstacc) not in ( '2414') "
            ' The scalar subquery must return at most one row, or Oracle raises an error for the
            ' whole statement.
            l_cSqlstring &= " and (trim(s_rgacc.cstacc)<> (select tm.prvval from s_uds tm where tm.cmodtyp='General' and tm.cmodcod='Settlemnt')) "
            l_cSqlstring &= " and (trim(s_rgacc.cstacc)<>'1114' )"
            l_cSqlstring &= "  and (trunc(s_rgacc.dlstpay) > l_doead or s_rgacc.dlstpay is null)"
            ' l_cClientfilter, which also carries p_cReportcond unchanged, closes this branch's
            ' WHERE clause, so each non-empty piece must begin with its own connector such as AND.
            l_cSqlstring &= l_cClientfilter

            ' The second branch repeats the first and adds only the s_rgaps.nsestax IS NULL test.
            ' An account that passes every test and has a null nsestax therefore satisfies both
            ' branches, and UNION ALL keeps both copies.
            l_cSqlstring &= "  union all "

            l_cSqlstring &= " select s_rgacc.cingac Loan_No,s_rgacc.cexttno1 NIC,s_application.applicationName"

            '1.5.1
            l_cSqlstring &= "  ,case when trunc(s_court.Doconjmt)>l_doead then 'Conjunct Case' else Case when trim(s_rgacc.cstacc) = (to_char(l_udsval)) then 'New Case Notice' else Case when (trim(s_case.Cprccod)=to_char(l_ndefault)and s_case.Cprccodsta=trim(l_cinterest)) then 'Default Case Notice' else Case when(trim(s_case.Cprccod)=to_char(l_nleagal) and trim(s_case.Cprccodsta)=trim(l_nappcons)) then 'Appointment of Consent Order' else case when trim(s_rgacc.cstacc) = (to_char(l_nwrittenoff))   then 'written off notice' else Case when trim(s_rgacc.cstacc) = (to_char(l_nsettled))   then 'settled notice' else '' end  end end end end end end as Notice_Type"

            '20.04.2020
            l_cSqlstring &= "  ,trunc(s_rgacc.dlstpay) Settlemnt_Date, case when trunc(s_court.Doconjmt)>l_doead then trunc(s_court.Doconjmt) else trunc(s_rgacc.Dnotlet) end Date_of_Emf_Letter,trunc(s_rgacc.dlstpay) Date_of_Settlemnt,s_rgaps.napsbal Apps_Balance,(s_rgaps.nautamt+nvl(s_rgaps.namcost,0)) Legal_Cost,s_rgacc.nbilout-NVL(s_rgaps.namrem,0)-s_rgacc.napspay Total_Arrears, 3500 As Registration_Fee,s_rgaps.nsestax Tax_On_Security"

            '27.04.2020
            l_cSqlstring &= "  ,nvl(s_rgaps.namrem,0) Remditation,0 Manual_Installment,0 New_Manual_Arrears,s_application.cerrloc Error_Type,s_application.cerrdet Error_Description "
            l_cSqlstring &= " ,trunc(s_rgacc.Ddisbur) as disbursmentdate"

            l_cSqlstring &= "  from s_rgaps,s_rgacc,s_application,s_case,s_court where s_court.cclino(+)=s_rgacc.cclino and  s_rgaps.capsno(+)=s_rgacc.capsno and  s_rgacc.cclino=s_case.cclino(+) and trunc(s_rgacc.dlstpay) not between to_date('" & fn_EscapeLiteral(p_cFromDate) & "','YYYY/MM/DD')"
            l_cSqlstring &= " and to_date('" & fn_EscapeLiteral(p_cTodate) & "','YYYY/MM/DD') "
            l_cSqlstring &= " and s_rgaps.nsestax is null "
            l_cSqlstring &= " and trunc(s_rgacc.dappass) <= l_doead and s_rgacc.cclino=s_application.cclino(+) "
            l_cSqlstring &= " and trim(s_rgacc.cstacc) not in ( '2414') "
            l_cSqlstring &= " and (trim(s_rgacc.cstacc) <> (select tm.prvval from s_uds tm where tm.cmodtyp='General' and tm.cmodcod='Settlemnt')) "
            l_cSqlstring &= " and (trim(s_rgacc.cstacc)<>'1114' )"
            l_cSqlstring &= "  and (trunc(s_rgacc.dlstpay) > l_doead or s_rgacc.dlstpay is null)"

            ' The same client fragment closes the second branch, so both halves of the union are
            ' narrowed alike.
            l_cSqlstring &= l_cClientfilter

            ' When the configured type matches gc_codbtype, a tilde and an Rnd value (0 up to but
            ' below 1) are appended and stored in the shared g_cRandomno. The plain text is
            ' logged, then the whole string is encrypted with CommonCryptoEngine and logged again
            ' before it is sent.
            If gc_cDbtype = gc_codbtype Then
                g_cRandomno = CStr(Rnd())
                l_cSqlstring = l_cSqlstring & "~" & g_cRandomno
                Logger.WriteLog(LogCategory.ActivityLog, "Letter :" & l_cSqlstring)
                l_cSqlstring = CommonCryptoEngine.EncryptSql(l_cSqlstring, CommonCryptoEngine.c_cEncryptKey)
                Logger.WriteLog(LogCategory.ActivityLog, "Letter encrypted:" & l_cSqlstring)
            End If
            ' The new DataTable is replaced at once by whatever sb_GetOracleTable returns, which
            ' may be Nothing.
            g_cOracleTable = New DataTable
            g_cOracleTable = g_clsDataaccess.sb_GetOracleTable(l_cSqlstring, p_cUserId, p_cUserPassword, p_cDatabaseString, g_cOracleErrormessage, gc_cDbtype)
            g_bQueryresult = True
            ' A missing table and a table with zero rows are treated alike: the user sees
            ' gc_csystemerror with the caption gc_cunexpectederror, and the flag drops to False.
            If g_cOracleTable Is Nothing Then
                Dim l_result = XtraMessageBox.Show(gc_csystemerror, gc_cunexpectederror)
                g_bQueryresult = False
            ElseIf g_cOracleTable.Rows.Count <= 0 Then
                Dim l_result = XtraMessageBox.Show(gc_csystemerror, gc_cunexpectederror)
                g_bQueryresult = False
            End If
            If g_bQueryresult = False Then
                ' Only for the file output option, a follow-up block truncates cc_clx_holdr and
                ' ignores any error such as a missing table. It then tries to create that table,
                ' printing Error through dbms_output if creation fails. Its result replaces
                ' g_cOracleTable, so the caller receives that table rather than the empty one.
                If p_cOutputoption = gc_cfileoption Then
                    l_cSqlstring = " BEGIN"

                    l_cSqlstring &= " BEGIN EXECUTE IMMEDIATE 'truncate table cc_clx_holdr'; EXCEPTION WHEN OTHERS THEN NULL; END;"
                    l_cSqlstring &= " EXECUTE IMMEDIATE 'CREATE TABLE cc_clx_holdr(ccntrno Varchar2(10),napscod Varchar2(10),cmapno Varchar2(10),"
                    l_cSqlstring &= "crecno Varchar2(10),dgensys Date,cbtcapno Varchar2(100),lapscod Long,"
                    l_cSqlstring &= "cdividarr Varchar2(10),nprevbalarr Number(18,2),ndiviarr Number(18,2),"
                    l_cSqlstring &= "cpripayonly Varchar2(10),syscode Varchar2(100))';"
                    l_cSqlstring &= " Exception"
                    l_cSqlstring &= "   WHEN OTHERS THEN"
                    l_cSqlstring &= " dbms_output.put_line('Error');"
                    l_cSqlstring &= " END;"

                    g_cOracleTable = New DataTable
                    ' Encoded the same way as the main query before sending.
                    If gc_cDbtype = gc_codbtype Then
                        g_cRandomno = CStr(Rnd())
                        l_cSqlstring = l_cSqlstring & "~" & g_cRandomno
                        Logger.WriteLog(LogCategory.ActivityLog, "Letter :" & l_cSqlstring)
                        l_cSqlstring = CommonCryptoEngine.EncryptSql(l_cSqlstring, CommonCryptoEngine.c_cEncryptKey)
                        Logger.WriteLog(LogCategory.ActivityLog, "Letter encrypted:" & l_cSqlstring)
                    End If
                    g_cOracleTable = g_clsDataaccess.sb_GetOracleTable(l_cSqlstring, p_cUserId, p_cUserPassword, p_cDatabaseString, g_cOracleErrormessage, gc_cDbtype)

                End If

            End If

            ' The flag reflects only the first query; the follow-up block never sets it back to
            ' True.
            p_bRecordfound = g_bQueryresult
            Return g_cOracleTable

        Catch ex As Exception
            ' No Return follows in this path, so after logging through sb_error_logs the function
            ' yields Nothing.
            p_bRecordfound = False
            sb_error_logs(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal, for example AB'C
    ''' becomes AB''C. Nothing comes back as Nothing, which VB concatenation with &amp; treats as an
    ''' empty string.
    ''' </summary>
    Private Shared Function fn_EscapeLiteral(ByVal p_cValue As String) As String
        If p_cValue Is Nothing Then Return Nothing
        Return p_cValue.Replace("'", "''")
    End Function

End Class
