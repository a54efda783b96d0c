' Builds and runs three Oracle report queries: a client listing joined with birth-place data, a
' listing of application users, and a listing of user audit rows. Each function builds its SQL by
' joining strings made from the caller's filter arguments, passes it with the supplied credentials
' to LD_DataTable, and returns the result through the shared lodata field. Each one also sets the
' shared p_bRecordfound flag and shows a "Data Not Available" box when the query yields Nothing or
' no rows, so callers should read that flag after the call. Option Compare Text makes the string
' tests on selection, condition and check-state arguments ignore case, so "alphabet" matches
' "Alphabet".
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraCharts
Imports DevExpress.XtraScheduler

Partial Public Class clsReport


#Region "FATCA Report"

    ''' <summary>
    ''' Returns clients whose account-open date falls within p_cFromDate to p_cTodate (both in
    ''' dd/mm/yyyy). It can narrow them by a name range, a code range or a supplied code list. When
    ''' nothing is found and the output is "Screen", it returns a single blank row so the caller
    ''' still gets the expected columns. If an exception occurs, the function falls through after
    ''' CatchOperations and returns Nothing.
    ''' </summary>
    Public Function ComRptutiFATCA(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                                   ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, _
                                   ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                   p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable


        Dim lcsql As String
        Dim lccondstr As String
        Dim lastr() As String
        Dim lbRecordfound As Boolean

        lcsql = ""
        lccondstr = ""
        lbRecordfound = False

        Try
            ' A value of 0 means the user limited the client range; any other value skips every
            ' client condition and lists all clients that match the remaining filters.
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    ' Both bounds must be non-blank; if either is blank, no range is added and the
                    ' report is not narrowed by name.
                    If (Not p_cClientFrom.Trim = "") And (Not p_cClientTo.Trim = "") Then
                        ' Single quotes are doubled so that a name containing an apostrophe stays
                        ' inside the SQL literal. The comparison is a text range that includes
                        ' both ends.
                        lccondstr = lccondstr + " and ( tblclmast.cclientname  >= '" + Replace(p_cClientFrom, "'", "''") + "' and "
                        lccondstr = lccondstr + "  tblclmast.cclientname <= '" + Replace(p_cClientTo, "'", "''") + "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If (Not p_cClientFrom.Trim = "") And (Not p_cClientTo.Trim = "") Then
                        lccondstr = lccondstr + " and ( tblclmast.cclientcode >= '" + Replace(p_cClientFrom, "'", "''") + "' and "
                        lccondstr = lccondstr + "  tblclmast.cclientcode <= '" + Replace(p_cClientTo, "'", "''") + "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If (Not p_cUdsstr.Trim = "") Then
                        ' p_cUdsstr is inserted verbatim, so it must already be a parenthesised
                        ' SQL list. An empty condition or "and" keeps matching codes; any other
                        ' condition excludes them. For example, condition "or" with list
                        ' ('A1','B2') yields " and  tblclmast.cclientcode not  In ('A1','B2')".
                        lccondstr = lccondstr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and " & " tblclmast.cclientcode not "))
                        lccondstr = lccondstr + " In " + p_cUdsstr.Trim
                    End If

                End If
            End If
            lcsql = ""
            ' First branch of the UNION covers account types 1, 3, 5 and 7. Each branch must
            ' select the same columns in the same order, or Oracle rejects the UNION.
            lcsql += " select tblclmast.cclientcode,"
            lcsql += " tblclmast.cclientname as cfhclientname,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,2,5) as cshclientname,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,3,5) as cthclientname,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,1,3) as cfhbirthplace,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,2,3) as cshbirthplace,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,3,3) as cthbirthplace,"
            lcsql += " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
            ' SUBSTR keeps at most the first 11 characters and RPAD pads shorter values with
            ' spaces, so cStatusdate is always exactly 11 characters wide.
            lcsql += " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as cStatusdate"
            lcsql += " from tblclmast, tblccmkraclcorradd "
            lcsql += " where tblclmast.ncommonclientnumber = tblccmkraclcorradd.ncommonclientnumber "
            ' In Oracle, trimming an all-space string gives NULL, so rows whose birth place is
            ' blank or only spaces are dropped along with true NULLs.
            lcsql += " and trim(tblccmkraclcorradd.cplaceofbirth) is not null"
            lcsql += " and tblccmkraclcorradd.nholder=1"
            lcsql += " and tblclmast.naccounttype in (1,3,5,7) "
            lcsql += " and tblclmast.cclientstatus <> 'D'"
            ' The to_char/to_date round trip removes the time of day. As a result, an account
            ' opened late on the To date still passes the inclusive upper bound.
            lcsql += " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcsql += " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            ' The client condition and branch filter apply only to the branch they follow, so they
            ' are appended here and again after the second branch.
            lcsql += lccondstr

            If gLoginType = LoginType.Branch Then
                ' Branch logins get the extra clause from Branchfilter on the common branch code
                ' column; other login types see every branch.
                lcsql += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            ' UNION, unlike UNION ALL, also removes exact duplicate rows, including duplicates
            ' that the join produces within a single branch.
            lcsql += " Union select tblclmast.cclientcode,"
            lcsql += " tblclmast.cclientname as cfhclientname,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,2,5) as cshclientname,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,3,5) as cthclientname,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,1,3) as cfhbirthplace,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,2,3) as cshbirthplace,"
            lcsql += " zensatro.fn_utikradetails(tblclmast.ncommonclientnumber,3,3) as cthbirthplace,"
            lcsql += " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
            lcsql += " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as cStatusdate"
            lcsql += " from tblclmast, tblccmkraclcorradd "
            lcsql += " where tblclmast.ncommonclientnumber = tblccmkraclcorradd.ncommonclientnumber "
            lcsql += " and trim(tblccmkraclcorradd.cplaceofbirth) is not null"
            lcsql += " and tblccmkraclcorradd.nholder=1"
            ' The second branch covers account types 2, 4 and 6. Otherwise it uses the same
            ' columns, join, birth-place, holder, date and status filters as the first branch.
            lcsql += " and tblclmast.naccounttype in (2,4,6) "
            lcsql += " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcsql += " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcsql += " and tblclmast.cclientstatus <> 'D'"
            ' The filters are repeated here so that the second branch is narrowed exactly like the
            ' first; leaving them out would let every client of these account types through.
            lcsql += lccondstr
            If gLoginType = LoginType.Branch Then
                lcsql += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            lodata = New DataTable
            ' LD_DataTable runs the statement with the caller's credentials. The code treats a
            ' Nothing result the same as an empty table.
            lodata = LD_DataTable(lcsql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' The flag starts as found and is cleared on a Nothing or zero-row result. The message
            ' box appears in both cases before any placeholder row is built.
            lbRecordfound = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
            If lbRecordfound = False Then
                If p_cOutputoption = "Screen" Then
                    lcsql = ""
                    lcsql += " select '' as cclientcode,'' as cfhclientname,'' as cshclientname,'' as cthclientname,"
                    lcsql += " '' as cfhbirthplace,'' as cshbirthplace,'' as cthbirthplace,'' as cStatus,"
                    lcsql += " '' as cStatusdate"
                    lcsql += " from dual"
                    lodata = New DataTable
                    lodata = LD_DataTable(lcsql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            ' p_bRecordfound is written only on this normal path. If an exception occurs, the flag
            ' keeps whatever value it had before.
            p_bRecordfound = lbRecordfound
            Return lodata
        Catch ex As Exception
            ' After CatchOperations handles the exception, the function ends without a Return, so
            ' the caller receives Nothing.
            CatchOperations(ex, Me)
        End Try
    End Function

#End Region

#Region "User Listing"
    ''' <summary>
    ''' Lists rows from tblutiuser, excluding users holding the DBA role. It can narrow them by
    ''' created date and by a list of user ids. Unlike the client report, it does not build a
    ''' placeholder row, so an empty result is returned as it is.
    ''' </summary>
    Public Function ComRptutiUSERLIST(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                                  ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                  ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, p_lcString As String, p_CheckState As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable

        Dim lcSql As String
        Dim lccondstr As String
        Dim lastr() As String
        Dim lbRecordfound As Boolean


        lcSql = ""
        lccondstr = ""
        lbRecordfound = False

        Try
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    If (Not p_cClientFrom.Trim = "") And (Not p_cClientTo.Trim = "") Then
                        lccondstr = lccondstr + " and ( tblclmast.cclientname  >= '" + p_cClientFrom + "' and "
                        lccondstr = lccondstr + "  tblclmast.cclientname <= '" + p_cClientTo + "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If (Not p_cClientFrom.Trim = "") And (Not p_cClientTo.Trim = "") Then
                        lccondstr = lccondstr + " and ( tblclmast.cclientcode >= '" + p_cClientFrom + "' and "
                        lccondstr = lccondstr + "  tblclmast.cclientcode <= '" + p_cClientTo + "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If (Not p_cUdsstr.Trim = "") Then
                        lccondstr = lccondstr & IIf(p_cUdscond.Trim = "", " where ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and " & " tblclmast.cclientcode not "))
                        lccondstr = lccondstr + " In " + p_cUdsstr.Trim
                    End If

                End If
            End If

            ' The aliases are double-quoted so Oracle keeps their case and spaces, and they reach
            ' the DataTable as readable column names such as "User Status".
            lcSql += " select tblutiuser.cuserid as ""UserID"","
            lcSql += " tblutiuser.cusername as ""UserName"","
            lcSql += " tblutiuser.cuseridstatus as ""User Status"","
            lcSql += " tblutiuser.cloginstatus as ""Login Status"","
            ' to_char turns the dates into dd/mm/yyyy HH24:mi:ss strings, so these columns arrive
            ' as text rather than as date values.
            lcSql += " to_char(tblutiuser.dapproveddate,'dd/mm/yyyy HH24:mi:ss') as ""Approved Date"", tblutiuser.capprovedby as ""Approved User"","
            lcSql += " tblutiuser.capproved as ""Approved"","
            lcSql += " to_char(tblutiuser.dcreateddate,'dd/mm/yyyy HH24:mi:ss') as ""Created Date"","
            lcSql += " tblutiuser.ccreatedby as ""Created User"","
            lcSql += " to_char(tblutiuser.dlastlogin,'dd/mm/yyyy HH24:mi:ss') as ""Last Login Date"","
            lcSql += "  tblutiuser.cdepartment   as ""Department"","
            lcSql += "  tblutiuser.cgroupid      as ""GroupID"","
            lcSql += "  tblutiuser.cuserlock     as ""Locked"","
            lcSql += "  tblutiuser.cuserbranch   as ""Branch"","
            lcSql += "  tblutiuser.cuserbankid   as ""BankID"","
            lcSql += "  tblutiuser.cuseremailid  as ""EmailID"""
            lcSql += " from tblutiuser"
            ' Users who are grantees of the DBA role in dba_role_privs are left out. This subquery
            ' needs the connecting account to be allowed to read that dictionary view.
            lcSql += " where tblutiuser.cuserid not in"
            lcSql += " (select dba_role_privs.GRANTEE"
            lcSql += " from dba_role_privs"
            lcSql += " where dba_role_privs.GRANTED_ROLE = 'DBA')"

            ' The date range applies only when p_CheckState is "0". Otherwise users from every
            ' creation date are listed. The leading " and" relies on the WHERE clause already
            ' opened for the DBA exclusion.
            If p_CheckState = "0" Then
                ' Created dates are truncated to the day, so both the From and the To day are
                ' included in full.
                lcSql += " and (to_date(to_char(tblutiuser.dcreateddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                lcSql += " and to_date(to_char(tblutiuser.dcreateddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            End If


            If Not p_lcString = "" Then
                ' p_lcString is inserted verbatim after IN, so the caller must pass a
                ' parenthesised, quoted list of user ids. An empty string means no id filter.
                lcSql = lcSql & " AND tblutiuser.cuserid in " & p_lcString & ""
            End If

            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' A Nothing or zero-row result shows the message and clears the flag. The table, which
            ' may be Nothing, is still returned to the caller.
            lbRecordfound = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
            p_bRecordfound = lbRecordfound
            Return lodata
        Catch ex As Exception
            ' If an exception occurs, CatchOperations runs, and the function then returns Nothing
            ' without updating p_bRecordfound.
            CatchOperations(ex, Me)
        End Try
    End Function
#End Region

#Region "User Audit Listing"
    ''' <summary>
    ''' Lists the old and new values recorded in tblutiuseraudit for each user change, optionally
    ''' limited to a date range. The rows are always ordered by the audit row's new created date.
    ''' </summary>
    Public Function ComAuditRptutiUSERLIST(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                                  ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                  ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, p_CheckState As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable

        Dim lcSql As String
        Dim lccondstr As String
        Dim lastr() As String
        Dim lbRecordfound As Boolean


        lccondstr = ""
        lcSql = ""
        lbRecordfound = False

        Try
            If p_nEntireClient = 0 Then

                If p_cClientSelection = "Alphabet" Then
                    If (Not p_cClientFrom.Trim = "") And (Not p_cClientTo.Trim = "") Then
                        lccondstr = lccondstr + " and ( tblclmast.cclientname  >= '" + Replace(p_cClientFrom, "'", "''") + "' and "
                        lccondstr = lccondstr + "  tblclmast.cclientname <= '" + Replace(p_cClientTo, "'", "''") + "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If (Not p_cClientFrom.Trim = "") And (Not p_cClientTo.Trim = "") Then
                        lccondstr = lccondstr + " and ( tblclmast.cclientcode >= '" + Replace(p_cClientFrom, "'", "''") + "' and "
                        lccondstr = lccondstr + "  tblclmast.cclientcode <= '" + Replace(p_cClientTo, "'", "''") + "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If (Not p_cUdsstr.Trim = "") Then
                        lccondstr = lccondstr & IIf(p_cUdscond.Trim = "", " where ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and " & " tblclmast.cclientcode not "))
                        lccondstr = lccondstr + " In " + p_cUdsstr.Trim
                    End If

                End If
            End If

            ' Every column has a quoted alias so the DataTable column names keep spaces and case.
            ' Each old/new pair sits side by side so a change can be read within a single row.
            lcSql += " select tblaudit.cuserid as ""UserId"","
            lcSql += " tblaudit.oldcusername as ""Old UserName"","
            lcSql += " tblaudit.newcusername as ""New UserName"","
            lcSql += " tblaudit.oldcloginstatus as ""Old LoginStatus"","
            lcSql += " tblaudit.newcloginstatus as ""New LoginStatus"","
            lcSql += " to_char(tblaudit.olddcreateddate,'dd/MM/yyyy HH24:mi:ss') as ""Created Date"","
            lcSql += " tblaudit.oldccreatedby as ""Created By"","

            lcSql += " to_char(tblaudit.dmoddate,'dd/MM/yyyy HH24:mi:ss')         as ""Mod Dt"","
            lcSql += " tblaudit.cusername        as ""Modified By"","
            lcSql += " tblaudit.cmachineip       as ""Maker Machine IP"","
            lcSql += " tblaudit.oldcuserlevel as ""Checker Machine IP"",tblaudit.newcuserlevel as ""NewUserLevel"","
            lcSql += " tblaudit.oldcdepartment as ""OldDept"",tblaudit.newcdepartment as ""NewDept"","
            lcSql += " tblaudit.oldcgroupid as ""GroupID"",tblaudit.newcgroupid as ""NewGroupID"","
            lcSql += " tblaudit.oldcuserlock as ""OldUserLock"",tblaudit.newcuserlock as ""NewUserLock"","
            lcSql += " tblaudit.oldcuserbranch as ""OldUserBranch"",tblaudit.newcuserbranch as ""NewUserBranch"","
            lcSql += " tblaudit.oldcuserbankid as ""OldUser BankID"",tblaudit.newcuserbankid as ""NewUser BankId"","
            lcSql += " tblaudit.oldcuseremailid as ""OldUserEmailID"",tblaudit.newcuseremailid as ""NewUserEmailID"","
            lcSql += " tblaudit.oldcuseridstatus as ""OldUserIdStatus"",tblaudit.newcuseridstatus as ""NewUseridStatus"","
            lcSql += " to_char(tblaudit.olddapproveddate,'dd/MM/yyyy HH24:mi:ss') as ""Approved Date"","
            lcSql += " tblaudit.oldcapprovedby as ""Approved By"","
            lcSql += " tblaudit.oldcapproved as ""Approved"""
            ' The table is aliased as tblaudit, and every column reference above and below uses
            ' that alias.
            lcSql += " from tblutiuseraudit tblaudit"

            ' The WHERE clause is created only when p_CheckState is "0", because this query has no
            ' other condition. Any other value returns the whole audit table.
            If p_CheckState = "0" Then
                ' Both ends of the range are inclusive because newdcreateddate is reduced to its
                ' day before the comparison.
                lcSql += " where to_date(to_char(tblaudit.newdcreateddate,'dd/MM/yyyy'),'dd/MM/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
                lcSql += " and to_date(to_char(tblaudit.newdcreateddate,'dd/MM/yyyy'),'dd/MM/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy')"
            End If
            ' ORDER BY must come after the optional WHERE clause. It sorts on the underlying date
            ' column, not on the formatted text columns, so the order stays chronological.
            lcSql += " order by tblaudit.newdcreateddate"

            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' As in the other listings, a Nothing or empty result triggers the message box and
            ' clears the flag.
            lbRecordfound = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If

            p_bRecordfound = lbRecordfound
            Return lodata
        Catch ex As Exception
            ' On an exception, the error goes to CatchOperations and the function returns Nothing,
            ' leaving p_bRecordfound unchanged.
            CatchOperations(ex, Me)
        End Try
    End Function
#End Region


End Class
