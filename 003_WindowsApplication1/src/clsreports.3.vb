' Builds Oracle SQL text for five audit reports (password-profile changes, user logons, menu
' actions, client inward/outward entries and client status updates), runs each through
' ModDataCall.LD_DataTable and returns the resulting DataTable. Each method takes the same path:
' it turns the client-selection parameters into an "and ..." fragment, concatenates its query,
' executes it with the caller's user id, password and connection string, and shows a "Data Not
' Available" box when nothing comes back. Results travel through the return value and through the
' non-local p_bRecordfound flag, while lodata and lcErrormsg are also shared rather than local.
' Option Compare Text makes every string = test below case-insensitive, so "alphabet" selects the
' same branch as "Alphabet".
Option Compare Text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data


Partial Public Class clsReport
    ''' <summary>
    ''' Returns one table of password-profile audit rows, each showing old and new profile limits,
    ''' merged with rows from the parameter audit where a password-composition rule changed. Of the
    ''' eighteen parameters only the user id, password and connection string reach the executed
    ''' query. If an exception is raised, CatchOperations handles it, no Return runs, and the
    ''' function yields Nothing without touching p_bRecordfound.
    ''' </summary>
    Public Function ComRptutiProfileAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcformula As String = ""
        Dim lcClientstring As String = ""
        Dim lRecordfound As Boolean = False
        Try
            ' A p_nEntireClient of 0 means a client subset was chosen; any other value skips all
            ' three selection branches and leaves lcClientstring empty.
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    ' VB's And does not short-circuit, so both p_cClientFrom and p_cClientTo must
                    ' be non-Nothing even when one is blank; otherwise Trim throws and control
                    ' goes to the Catch block.
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' A blank p_cUdscond or one equal to "and" (any case, under Option Compare
                        ' Text) produces "cclientcode In", and every other value produces
                        ' "cclientcode not In". For example, "or" gives " and
                        ' tblclmast.cclientcode not In " followed by p_cUdsstr, which must
                        ' therefore already be a parenthesised list.
                        lcClientstring &= IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstring &= " In " & p_cUdsstr.Trim
                    End If
                End If
            End If

            ' The first UNION ALL branch names every output column, so these quoted aliases become
            ' the DataTable's column headers for rows from both branches.
            lcformula &= " select CPROFILEID as ""Profile ID"","
            lcformula &= " OLDCFAILLOGATTEMPT as ""OLD Fail Log Attempt"","
            lcformula &= " NEWCFAILLOGATTEMPT as ""New Fail Log Attempt"","
            lcformula &= " OLDCPWDLIFETIME as ""Old PassWord Time"","
            lcformula &= " NEWCPWDLIFETIME as ""New Password Time"","
            lcformula &= " OLDCPWDREUSETIME as ""Old Password Reuse Time"","
            lcformula &= " NEWCPWDREUSETIME as ""New Password Reuse Time"","
            lcformula &= " OLDCPWDREUSEMAX as ""Old Password Reuse Max"","
            lcformula &= " NEWCPWDREUSEMAX as ""New Password Reuse Max"","
            lcformula &= " OLDCPWDLOCKTIME as ""Old Password Lock Time"","
            lcformula &= " NEWCPWDLOCKTIME as ""New Password Lock Time"","
            lcformula &= " OLDCPWDGRACETIME as ""Old Password Grace Time"","
            lcformula &= " NEWCPWDGRACETIME as ""New Password Grace Time"","
            lcformula &= " OLDNMINPSWLENGTH as ""Old Min Password Length"","
            lcformula &= " NEWNMINPSWLENGTH as ""New Min Password Length"","
            lcformula &= " OLDCCONCURRENTSESSION as ""Old Concurrent Session"","
            lcformula &= " NEWCCONCURRENTSESSION as ""New Concurrent Session"","

            ' The profile audit has no password-composition columns, so these six positions are
            ' filled with a blank literal. This keeps the first branch at the same 28 columns as
            ' the second, in the same order.
            lcformula &= " ' '  as ""Old Password Alphanumeric"","
            lcformula &= " ' '  as ""New Password Alphanumeric"","
            lcformula &= " ' '  as ""Old Password UpperLower"","
            lcformula &= " ' '  as ""New Password UpperLower"","

            lcformula &= " ' '  as ""Old Password Special Char"","
            lcformula &= " ' '  as ""New Password Special Char"","

            lcformula &= " DMODDATE as ""Mod Date"","
            lcformula &= " CMACHINEIP as ""Machine IP"","
            lcformula &= " cusername as ""User Name"","
            lcformula &= " tblutioraprofileaudit.oldcapproved as ""OldAprroved"", tblutioraprofileaudit.newcapproved as ""NewApproved"""
            lcformula &= " from tblutioraprofileaudit"
            ' UNION ALL keeps every row from both branches without removing duplicates. Each
            ' position must line up in count and type between the two selects.
            lcformula &= " Union all"
            ' Rows from the parameter audit are labelled with the fixed profile id 'SYSTEM', which
            ' lets them be told apart from real profile ids in the merged result.
            lcformula &= " select 'SYSTEM' as CPROFILEID,"
            lcformula &= " ' ' as OLDCFAILLOGATTEMPT,"
            lcformula &= " ' ' as NEWCFAILLOGATTEMPT,"
            lcformula &= " ' ' as OLDCPWDLIFETIME,"
            lcformula &= " ' ' as NEWCPWDLIFETIME,"
            lcformula &= " ' ' as OLDCPWDREUSETIME,"
            lcformula &= " ' ' as NEWCPWDREUSETIME,"
            lcformula &= " ' ' as OLDCPWDREUSEMAX,"
            lcformula &= " ' ' as NEWCPWDREUSEMAX,"
            lcformula &= " ' ' as OLDCPWDLOCKTIME,"
            lcformula &= " ' ' as NEWCPWDLOCKTIME,"
            lcformula &= " ' ' as OLDCPWDGRACETIME,"
            lcformula &= " ' ' as NEWCPWDGRACETIME,"
            ' These two positions carry a number rather than a blank, unlike the other
            ' placeholders in this branch.
            lcformula &= " 0 as OLDNMINPSWLENGTH,"
            lcformula &= " 0 as NEWNMINPSWLENGTH,"
            lcformula &= " ' ' as OLDCCONCURRENTSESSION,"
            lcformula &= " ' ' as NEWCCONCURRENTSESSION,"

            ' Only in this branch do the six composition columns hold real values; in the first
            ' branch the same positions hold blanks.
            lcformula &= " OLDCPSWDALPHANUM,"
            lcformula &= " NEWCPSWDALPHANUM,"

            lcformula &= " OLDCPSWDUPPERLOWER,"
            lcformula &= " NEWCPSWDUPPERLOWER,"

            lcformula &= " OLDCPSWDSPECIALCHAR,"
            lcformula &= " NEWCPSWDSPECIALCHAR,"

            lcformula &= " DMODDATE,"
            lcformula &= " CMACHINEIP,"
            lcformula &= " cusername ,"
            ' The approval columns exist only in the profile audit, so this branch fills them with
            ' blanks to complete the 28 positions.
            lcformula &= " ' ' as ""OldAprroved"", ' ' as ""NewApproved"""
            lcformula &= " FROM TBLPARAMETERAUDIT"
            ' A parameter-audit row is included only when at least one of the three composition
            ' flags differs between its old and new value. A row that changed only other settings
            ' therefore does not appear.
            lcformula &= " where (tblparameteraudit.oldcpswdalphanum !="
            lcformula &= " tblparameteraudit.newcpswdalphanum or"
            lcformula &= " tblparameteraudit.oldcpswdupperlower !="
            lcformula &= " tblparameteraudit.newcpswdupperlower or"
            lcformula &= " tblparameteraudit.oldcpswdspecialchar !="
            lcformula &= " tblparameteraudit.newcpswdspecialchar)"

            lodata = New DataTable
            ' The query runs under the caller's credentials, and any database error text is left
            ' in lcErrormsg for LD_DataTable to set.
            lodata = ModDataCall.LD_DataTable(lcformula, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' The flag starts as True and is lowered only by the two checks below. A Nothing
            ' result and a zero-row table are treated alike: both show the same message.
            lRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            End If
            ' The outcome is copied to p_bRecordfound so it can be read outside this method. The
            ' table is still returned when it is empty, so the caller receives either Nothing or
            ' an empty DataTable in that case.
            p_bRecordfound = lRecordfound
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Lists successful logons from the application's logon audit and failed sessions from Oracle's
    ''' dba_audit_session within the given day range, one row per logon event. The status column is
    ''' the literal 'Sucessfull' or 'Failed' depending on the branch.
    ''' </summary>
    Public Function ComRptUtiLogon(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcSource As String = ""
        Dim lcFormula As String = ""
        Dim lRecordfound As Boolean = False
        ' Every "|" is stripped from p_cReportcond before it is appended to both branches of the
        ' query. A Nothing value is left as is, and appending Nothing adds no text.
        If Not p_cReportcond Is Nothing Then p_cReportcond = p_cReportcond.Replace("|", "")
        Dim lcClientstring As String = ""
        Try
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        ' Doubling each single quote keeps a client name such as O'Brien inside
                        ' its SQL literal as O''Brien.
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lcClientstring &= IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstring &= " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' The extra report condition is added after the client fragment. It is pasted directly
            ' after a WHERE clause, so it has to begin with "and" (or be empty) to form valid SQL.
            lcClientstring &= p_cReportcond
            ' The logon and logoff times are rendered as dd/MM/yyyy hh24:mi:ss text, so the result
            ' columns are strings and sort as text, not as dates.
            lcSource = " select distinct cusername as ""UserName"", Cmachineip as ""Machine IP"",to_char(Dlogonday,'dd/MM/yyyy hh24:mi:ss') as ""Log on Day"",to_char(tblAudituserLogon.Dlogoffday,'dd/MM/yyyy hh24:mi:ss') as ""Log Out Day"","
            lcSource &= " 'Sucessfull' as ""Status"",Nelapsedminutes as ""Elapsed Minutes"""
            lcSource &= " from tblAudituserLogon "
            ' Accounts whose name starts with SYS are excluded in both branches. So are grantees
            ' of the DBA role and the LDAPUSR account.
            lcSource &= " where tblAudituserLogon.Cusername not like 'SYS%' "
            ' Converting Dlogonday to a dd/mm/yyyy string and back drops the time of day, so both
            ' ends of the range are inclusive whole days. For example, a logon at 23:59 on the To
            ' day still matches, because it compares as that day's midnight. p_cFromDate and
            ' p_cTodate must be in dd/mm/yyyy form, or to_date raises an error that lands in the
            ' Catch block.
            lcSource &= " and (to_date(to_char(Dlogonday,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSource &= " and to_date(to_char(Dlogonday,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcSource &= " and tblAudituserLogon.Cusername not in (select dba_role_privs.GRANTEE from dba_role_privs where dba_role_privs.GRANTED_ROLE ='DBA' )"
            lcSource &= " and tblAudituserLogon.Cusername!='LDAPUSR'"
            ' The client fragment and report condition go before GROUP BY. Any column they name
            ' must be resolvable in this branch's FROM list.
            lcSource &= lcClientstring
            ' Grouping on the user, IP, logon day, elapsed minutes and logoff day means identical
            ' audit rows collapse into one.
            lcSource &= " group by tblAudituserLogon.cusername,Cmachineip,Dlogonday,Nelapsedminutes,Dlogoffday "

            ' The second branch reports failed attempts. Its headers are taken from the first
            ' branch, so the aliases repeated here are for readability only.
            lcSource = lcSource & " Union All select distinct username as ""UserName"",tblAudituserLogon.Cmachineip as ""Machine IP"","
            lcSource = lcSource & " to_char(timestamp,'dd/MM/yyyy hh24:mi:ss') as ""Log on Day"",to_char(dba_audit_session.logoff_time,'dd/MM/yyyy hh24:mi:ss') as ""Log Out Day"","
            ' Failed sessions have no duration, so the elapsed-minutes column is the constant 0.
            lcSource = lcSource & " 'Failed' as ""Status"",0 as ""Elapsed Minutes"""
            lcSource = lcSource & " from dba_audit_session,tblAudituserLogon"
            ' A non-zero returncode in dba_audit_session marks a session that did not log on
            ' successfully. Reading this view requires the connecting user to have access to the
            ' DBA views.
            lcSource = lcSource & " where returncode <> 0 and username not like 'SYS%'"
            ' Each failed session is joined to logon-audit rows with the same user name and the
            ' same host, which is where the Machine IP value comes from. A user with no successful
            ' audit row on that host produces no failure rows.
            lcSource = lcSource & " and tblAudituserLogon.Cusername=dba_audit_session.username"
            lcSource = lcSource & " and tblAudituserLogon.Chost=dba_audit_session.userhost"
            lcSource = lcSource & " and (to_date(to_char(timestamp,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSource = lcSource & " and to_date(to_char(timestamp,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcSource &= " and dba_audit_session.username not in (select dba_role_privs.GRANTEE from dba_role_privs where dba_role_privs.GRANTED_ROLE ='DBA' )"
            lcSource &= " and tblAudituserLogon.Cusername!='LDAPUSR'"
            ' The same client fragment and report condition are appended again, so both branches
            ' are filtered identically.
            lcSource &= lcClientstring
            lcSource = lcSource & " group by username,tblAudituserLogon.Cmachineip,userhost,timestamp,logoff_time"

            lodata = New DataTable
            lodata = ModDataCall.LD_DataTable(lcSource, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            End If
            p_bRecordfound = lRecordfound
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Lists menu actions recorded between two dates, with the transaction date shown as dd/MM/yyyy
    ''' text. The executed query filters only on the date range and reads only from tblactionaudit.
    ''' </summary>
    Public Function ComRptActionAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcSource As String = ""
        Dim lcFormula As String = ""
        Dim lRecordfound As Boolean = False
        ' The "|" characters are removed here as in the logon report, and the result is appended
        ' to lcClientstring at the end of the selection block.
        If Not p_cReportcond Is Nothing Then p_cReportcond = p_cReportcond.Replace("|", "")
        Dim lcClientstring As String = ""
        Try
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lcClientstring &= IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstring &= " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            lcClientstring &= p_cReportcond
            lcSource &= " select to_char(tblactionaudit.dtrandate,'dd/MM/yyyy') as ""Transaction Date"","
            lcSource &= " tblactionaudit.coptionname as ""Option Name"","
            lcSource &= " tblactionaudit.cmenupath as ""Menu Path"","
            lcSource &= " tblactionaudit.ceventname as ""Event Name"","
            lcSource &= " tblactionaudit.cloginuser as ""Login User"","
            lcSource &= " tblactionaudit.cversionno as ""Version No"","
            lcSource &= " tblactionaudit.cmachineip as ""Machine IP"""
            lcSource &= " from tblactionaudit"
            ' The same day-level truncation as the logon report is applied, so the range covers
            ' whole days from the From date to the To date inclusive. Both dates must be
            ' dd/mm/yyyy text.
            lcSource &= " where (to_date(to_char(dtrandate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSource &= " and to_date(to_char(dtrandate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "

            lodata = New DataTable
            lodata = ModDataCall.LD_DataTable(lcSource, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            End If
            p_bRecordfound = lRecordfound
            ' When an exception occurs, this Return is skipped and the function returns Nothing
            ' after CatchOperations runs.
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Lists client inward/outward audit entries ordered by status date. It can cover every date or
    ''' only a chosen range of entry dates, depending on p_CheckState; p_lcString is accepted but
    ''' plays no part in the query.
    ''' </summary>
    Public Function InwardOutAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_lcString As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcFormula As String = ""
        Dim lcClientstring As String = ""
        Dim lRecordfound As Boolean = False
        Try
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lcClientstring &= IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstring &= " In " & p_cUdsstr.Trim
                    End If
                End If
            End If

            lcFormula &= " select cclientcode as ""Client Code"","
            ' DECODE with no default returns NULL for any entry method other than 2 or 3, so such
            ' rows show an empty Source. The same applies to the send/receive flag values other
            ' than 'S' and 'R' on the next line.
            lcFormula &= " decode(newnentrymethod, 2, 'Branch', 3, 'H.O.') as ""Source"","
            lcFormula &= " decode(newcsendrecflag,'S','Sent','R','Received') as ""Sent/Received"","
            lcFormula &= " newdstatusdate  as ""Status Date"","
            lcFormula &= " olddentrydate as ""Old Entry Date"","
            lcFormula &= " newdentrydate as ""New Entry Date"""
            lcFormula &= " from tblclientinwardaudit"
            ' Oracle treats an empty string as NULL, so a client code made only of spaces trims to
            ' NULL and the row is dropped.
            lcFormula &= " where Trim(cclientcode) Is Not null"
            ' Only the exact text "0" adds the date range on newdentrydate; any other value,
            ' including "1" or Nothing, returns entries of every date.
            If p_CheckState = "0" Then
                lcFormula &= " and (to_date(to_char(newdentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                lcFormula &= " and to_date(to_char(newdentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            End If
            ' Sorting by newdstatusdate happens after the optional date filter, which is why the
            ' ORDER BY is appended last.
            lcFormula &= " order by newdstatusdate"

            lodata = New DataTable
            lodata = ModDataCall.LD_DataTable(lcFormula, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            End If
            p_bRecordfound = lRecordfound
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Lists every client-update audit row with its old and new status codes translated to text,
    ''' plus the modification date, user and machine IP. The query has no WHERE clause, so the date,
    ''' client and p_CheckState arguments do not narrow the rows returned.
    ''' </summary>
    Public Function ClientUpdateAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_lcString As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcFormula As String = ""
        Dim lcClientstring As String = ""
        Dim lRecordfound As Boolean = False
        Try
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If ((p_cClientFrom.Trim <> "") And (p_cClientTo.Trim <> "")) Then
                        lcClientstring = lcClientstring & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcClientstring = lcClientstring & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lcClientstring &= IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstring &= " In " & p_cUdsstr.Trim
                    End If
                End If
            End If

            lcFormula &= " select tblClientupdateaudit.Cpcrrequestno as ""PCR REQUEST NO"","
            ' DECODE pairs each one-letter status code with a label. For example, 'S' becomes
            ' "Scan And Verified" and 'T' becomes "Update"; a code outside the eight listed, or a
            ' NULL, yields NULL.
            lcFormula &= " DECODE(tblClientupdateaudit.Oldcstatusflag,"
            lcFormula &= "'A',"
            lcFormula &= "'Punched',"
            lcFormula &= "'S',"
            lcFormula &= "'Scan And Verified',"
            lcFormula &= "'R',"
            lcFormula &= "'Rejected Scan Verified',"
            lcFormula &= "'D',"
            lcFormula &= "'Dispatch',"
            lcFormula &= "'U',"
            lcFormula &= "'Received',"
            lcFormula &= "'E',"
            lcFormula &= "'Rejected Received Doucment',"
            lcFormula &= "'V',"
            lcFormula &= "'Verified',"
            lcFormula &= "'T',"
            lcFormula &= "'Update') as ""OLD STATUS FLAG"","
            ' The new status flag goes through the identical mapping, so a change such as 'A' to
            ' 'V' reads as Punched to Verified. Any new code has to be added to both DECODE lists
            ' to keep the old and new columns consistent.
            lcFormula &= " DECODE(tblClientupdateaudit.Newcstatusflag,"
            lcFormula &= "'A',"
            lcFormula &= "'Punched',"
            lcFormula &= "'S',"
            lcFormula &= "'Scan And Verified',"
            lcFormula &= "'R',"
            lcFormula &= "'Rejected Scan Verified',"
            lcFormula &= "'D',"
            lcFormula &= "'Dispatch',"
            lcFormula &= "'U',"
            lcFormula &= "'Received',"
            lcFormula &= "'E',"
            lcFormula &= "'Rejected Received Doucment',"
            lcFormula &= "'V',"
            lcFormula &= "'Verified',"
            lcFormula &= "'T',"
            lcFormula &= "'Update') as ""NEW STATUS FLAG"","
            ' The modification date is returned as a date value, unlike the reports above that
            ' format dates as text.
            lcFormula &= " tblClientupdateaudit.Dmoddate as ""MODDATE"","
            lcFormula &= " tblClientupdateaudit.Cusername as ""USERNAME"","
            lcFormula &= " tblClientupdateaudit.Cmachineip as ""MACHINEIP"""
            lcFormula &= " from tblClientupdateaudit"

            lodata = New DataTable
            ' Because every row of the table is fetched, the size of the returned DataTable grows
            ' with the whole audit table.
            lodata = ModDataCall.LD_DataTable(lcFormula, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lRecordfound = False
            End If
            ' p_bRecordfound is False when the table is Nothing or has no rows, and True
            ' otherwise. It is set only when the query completes without an exception.
            p_bRecordfound = lRecordfound
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Function
End Class
