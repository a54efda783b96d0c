' Three report queries of clsReport for group-rights and user-account auditing. Each one builds
' Oracle SQL text and passes it to LD_DataTable with the caller's credentials. The result goes
' into the class-level lodata. The class-level p_bRecordfound is set to False and a "Data Not
' Available" box is shown when nothing comes back. Any exception goes to CatchOperations. Option
' Compare Text makes every VB string comparison here case-insensitive, so selection values such as
' "Code", "Screen" or "0" match whatever casing the caller sends.
Option Compare Text

Imports WindowsApplication1.DBConnectivity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports System.Text.RegularExpressions
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Tutorials
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports System.ComponentModel
Imports DevExpress.Office

Partial Public Class clsReport
#Region "Only Header Details"
    ''' <summary>
    ''' Returns the group audit trail from tblutigroupaudit as one table with four UNION ALL
    ''' branches: menus removed, roles removed, menus added and roles added. "Removed" rows join on
    ''' the old menu/role index and flag, and "Added" rows join on the new ones. A single audit row
    ''' whose old and new sides both resolve therefore shows up twice, once as Removed and once as
    ''' Added. p_CheckState = "0" turns on the From/To date filter in all four branches; any other
    ''' value returns the whole history.
    ''' </summary>
    Public Function ComAuditRptutiUSERGroupProfile(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer,
                                        ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                                      ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                      ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String,
                                      ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                      ByVal p_cUdsstr As String, ByVal p_cUdscond As String,
                                      ByVal p_cReportcond As String, ByVal p_cLocalOutput As String,
                                      ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String,
                                           ByVal p_cDatabaseString As String) As DataTable
        Dim lbRecordfound As Boolean
        Dim lcQuery() As String
        Dim lcstring As String = ""
        Dim lcString1 As String = ""
        lbRecordfound = False
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcString1 = lcString1 & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcString1 = lcString1 & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcString1 = lcString1 & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcString1 = lcString1 & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim() <> "" Then
                        lcString1 = lcString1 & IIf(p_cUdscond.Trim() = "", " where ", IIf(p_cUdscond.Trim() = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcString1 = lcString1 & " In " & p_cUdsstr.Trim()
                    End If
                End If
            End If

            ' All four branches must keep the same nine columns in the same order, because UNION
            ' ALL pairs them by position. The column headers the caller sees come only from this
            ' first branch's aliases.
            lcstring += " select cgroupid as ""Group ID"",'Menu' as ""MenuRole"","
            lcstring += " tblmenu.ccaptionprompt as ""Description"", "
            ' The modification date goes out as text in day/month/year 24-hour form. Callers get a
            ' string, not a date, in "Mod Date".
            lcstring += " to_char(dmoddate, 'dd/mm/yyyy HH24:mi:ss')  as ""Mod Date"","
            lcstring += " tblutigroupaudit.cusername as ""User Name"","
            lcstring += " tblutigroupaudit.cmachineip  as ""Machine IP"","
            ' The Action column is a literal chosen by the branch, not stored data. This branch
            ' reads the old* columns, so it labels the menu that was on the audit row's old side
            ' as Removed.
            lcstring += " 'Removed'  as ""Action"","
            ' The approved flags are copied from the audit row as they are, with their old and new
            ' values side by side, whichever branch the row falls into.
            lcstring += " Tblutigroupaudit.Oldcapproved as ""OldApproved"", Tblutigroupaudit.Newcapproved as ""NewApproved"""
            lcstring += " from tblutigroupaudit, tblmenu"
            lcstring += " where tblutigroupaudit.oldnmenuroleindex = tblmenu.nmenuindex"
            lcstring += " and tblutigroupaudit.oldcmenurole = 'M'"
            lcstring += " and tblmenu.coperator = 'ZENSATRO'"
            If (p_CheckState = "0") Then
                ' Each bound truncates DMODDATE to its day by formatting it and parsing it back. A
                ' change made late in the evening of the To day still passes the <= test. Doubling
                ' single quotes keeps the caller's date text inside one SQL literal, so a stray
                ' apostrophe cannot end the string early.
                lcstring = lcstring & " and to_date(to_char(DMODDATE, 'dd/MM/yyyy'), 'dd/MM/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
                lcstring = lcstring & " and to_date(to_char(DMODDATE, 'dd/MM/yyyy'), 'dd/MM/yyyy') <=to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy') "
            End If
            lcstring += " union all"
            lcstring += " select cgroupid as  ""Group ID"","
            lcstring += " 'Role'  as ""MenuRole"", "
            lcstring += " tblcmroleslookup.croledescription as ""Description"","
            lcstring += " to_char(dmoddate, 'dd/mm/yyyy HH24:mi:ss')  as ""Mod Date"","
            lcstring += " tblutigroupaudit.cusername as ""User Name"","
            lcstring += " tblutigroupaudit.cmachineip as ""Machine IP"","
            lcstring += " 'Removed'  as ""Action"","
            lcstring += " Tblutigroupaudit.Oldcapproved as ""OldApproved"", Tblutigroupaudit.Newcapproved as ""NewApproved"""
            lcstring += " from tblutigroupaudit, tblcmroleslookup"
            ' Role branches resolve the index against tblcmroleslookup.nroleindex, while menu
            ' branches use tblmenu.nmenuindex. The old/new cmenurole flag ('M' or 'R') decides
            ' which lookup a row belongs to.
            lcstring += " where tblutigroupaudit.oldnmenuroleindex = tblcmroleslookup.nroleindex"
            lcstring += " and tblutigroupaudit.oldcmenurole = 'R'"
            If (p_CheckState = "0") Then
                lcstring = lcstring & " and to_date(to_char(DMODDATE, 'dd/MM/yyyy'), 'dd/MM/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
                lcstring = lcstring & " and to_date(to_char(DMODDATE, 'dd/MM/yyyy'), 'dd/MM/yyyy') <=to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy') "
            End If
            lcstring += " union all"
            ' This branch has no "Group ID" alias, which is harmless because a UNION takes its
            ' column names from the first branch only.
            lcstring += " select cgroupid,'Menu'  as ""MenuRole"","
            lcstring += " tblmenu.ccaptionprompt as ""Description"","
            lcstring += " to_char(dmoddate, 'dd/mm/yyyy HH24:mi:ss')  as ""Mod Date"","
            lcstring += " tblutigroupaudit.cusername as ""User Name"","
            lcstring += " tblutigroupaudit.cmachineip as ""Machine IP"","
            lcstring += " 'Added'  as ""Action"","
            lcstring += " Tblutigroupaudit.Oldcapproved as ""OldApproved"", Tblutigroupaudit.Newcapproved as ""NewApproved"""
            lcstring += " from tblutigroupaudit, tblmenu"
            lcstring += " where tblutigroupaudit.newnmenuroleindex = tblmenu.nmenuindex"
            lcstring += " and tblutigroupaudit.newcmenurole = 'M'"
            ' Only the menu branches are limited to coperator 'ZENSATRO'. The role branches take
            ' any role index found in tblcmroleslookup.
            lcstring += " and tblmenu.coperator = 'ZENSATRO'"
            If (p_CheckState = "0") Then
                lcstring = lcstring & " and to_date(to_char(DMODDATE, 'dd/MM/yyyy'), 'dd/MM/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
                lcstring = lcstring & " and to_date(to_char(DMODDATE, 'dd/MM/yyyy'), 'dd/MM/yyyy') <=to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy') "
            End If
            lcstring += " union all"
            lcstring += " select cgroupid,'Role' as ""MenuRole"","
            lcstring += " tblcmroleslookup.croledescription as ""Description"","
            lcstring += " to_char(dmoddate, 'dd/mm/yyyy HH24:mi:ss')  as ""Mod Date"","
            lcstring += " tblutigroupaudit.cusername as ""User Name"","
            lcstring += " tblutigroupaudit.cmachineip as ""Machine IP"","
            lcstring += " 'Added'  as ""Action"","
            lcstring += " Tblutigroupaudit.Oldcapproved as ""OldApproved"", Tblutigroupaudit.Newcapproved as ""NewApproved"""
            lcstring += " from tblutigroupaudit, tblcmroleslookup"
            lcstring += " where tblutigroupaudit.newnmenuroleindex = tblcmroleslookup.nroleindex"
            lcstring += " and tblutigroupaudit.newcmenurole = 'R'"
            If (p_CheckState = "0") Then
                lcstring = lcstring & " and to_date(to_char(dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
                lcstring = lcstring & " and to_date(to_char(dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy')"
            End If
            lodata = New DataTable()
            ' LD_DataTable receives the full four-branch text and the caller's user, password and
            ' connection string. The lcErrormsg member is passed along with them.
            lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbRecordfound = True
            ' A Nothing result and an empty table are handled the same way: a message box and a
            ' False found flag. The returned lodata can therefore be Nothing, so callers must
            ' check p_bRecordfound or test for Nothing before they use it.
            If lodata Is Nothing Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count() <= 0 Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
            ' The found flag is written only on the normal path. When an exception is raised,
            ' p_bRecordfound keeps whatever value it had before.
            p_bRecordfound = lbRecordfound
            Return lodata
        Catch ex As Exception
            ' The function has no Return after the handler, so on an exception it ends and gives
            ' back Nothing.
            CatchOperations(ex, Me)
        End Try
    End Function
#End Region
#Region "  Common Audit Report Unified User Group "
    ''' <summary>
    ''' Lists the current rights of every group per menu as three UNION ALL branches. The first
    ''' covers menus where the group also holds roles, with those roles merged into one Rights
    ''' string. The second covers menus the group holds with no role on that menu, marked VIEW. The
    ''' third adds a marker row for groups holding index 1209. The rows are ordered by group, then
    ''' level. This function has no date filter.
    ''' </summary>
    Public Function ComRptutiUSERGroupProfile(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer,
                                        ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                                      ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                      ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String,
                                      ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                      ByVal p_cUdsstr As String, ByVal p_cUdscond As String,
                                      ByVal p_cReportcond As String, ByVal p_cLocalOutput As String,
                                      ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String,
                                           ByVal p_cDatabaseString As String) As DataTable
        Dim lbRecordfound As Boolean
        Dim lcQuery() As String
        Dim lcstring As String = ""
        Dim lcString1 As String = ""
        lbRecordfound = False
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcString1 = lcString1 & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcString1 = lcString1 & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcString1 = lcString1 & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcString1 = lcString1 & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim() <> "" Then
                        lcString1 = lcString1 & IIf(p_cUdscond.Trim() = "", " where ", IIf(p_cUdscond.Trim() = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcString1 = lcString1 & " In " & p_cUdsstr.Trim()
                    End If
                End If
            End If
            lcstring = ""
            lcstring += " select tblutigroup.cgroupid as ""Group ID"","
            lcstring += " tblmenu.cmenulevel as ""Level"","
            ' zensatro.fn_getmenuname is called with positions 1 to 4 on the same control name to
            ' fill the four menu-path columns.
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,1) as ""MainMenu"" , "
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,2) as ""SubMenu"" ,"
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,3) as ""SubMenu 1"","
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,4) as ""SubMenu 2"","
            ' Role types are trimmed, and PRINT is shown as ACCESS. They are joined with '/' in
            ' croletype order, and the order uses the original type, not the renamed one. For
            ' example, a group holding EDIT and PRINT on one menu gets "EDIT/ACCESS".
            lcstring += " LISTAGG(trim(decode(trim(croletype),'PRINT','ACCESS',croletype)), '/') WITHIN"
            lcstring += " GROUP("
            lcstring += " ORDER BY croletype) AS ""Rights"""
            lcstring += " from tblcmroleslookup,"
            lcstring += " tblutigroup,"
            ' temp1 lists each (role index, group) pair that a group holds as an 'R' entry in
            ' tblutigroup.
            lcstring += " (select nroleindex, tblutigroup.cgroupid"
            lcstring += " from tblutigroup, tblcmroleslookup"
            lcstring += " where tblcmroleslookup.nroleindex = tblutigroup.nmenuroleindex"
            lcstring += " and tblutigroup.cmenurole = 'R') temp1,"
            lcstring += " tblmenu"
            ' A role counts toward a menu's Rights only if the group holds the menu as an 'M'
            ' entry, the role's nmenuindex in tblcmroleslookup points at that same menu, and temp1
            ' shows the same group holding that role.
            lcstring += " where tblutigroup.nmenuroleindex = tblcmroleslookup.nmenuindex"
            lcstring += " and tblutigroup.cmenurole = 'M'"
            lcstring += " and tblutigroup.cgroupid = temp1.cgroupid"
            lcstring += " and tblcmroleslookup.nroleindex = temp1.nroleindex"
            lcstring += " and tblmenu.nmenuindex = tblutigroup.nmenuroleindex"
            lcstring += " and tblmenu.coperator = 'ZENSATRO'"
            ' The GROUP BY also lists columns that are not selected (group name, caption, menu
            ' index). Two menus sharing a control name therefore stay as separate rows. The
            ' fn_getmenuname calls at positions 2 to 4 are allowed because they depend only on
            ' ccontrolname, which is grouped.
            lcstring += " group by tblmenu.ccontrolname,"
            lcstring += " tblutigroup.cgroupid,"
            lcstring += " tblutigroup.cgroupname,"
            lcstring += " ccaptionprompt,"
            lcstring += " tblmenu.nmenuindex,"
            lcstring += " tblmenu.cmenulevel,"
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname, 1)"
            lcstring += " Union all select temp1.cgroupid as ""Group ID"","
            lcstring += " tblmenu.cmenulevel as ""Level"","
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,1) as ""MainMenu"" , "
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,2) as ""SubMenu"" ,"
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,3) as ""SubMenu 1"","
            lcstring += " zensatro.fn_getmenuname(tblmenu.ccontrolname,4) as ""SubMenu 2"","
            lcstring += " 'VIEW'  AS ""Rights"""
            lcstring += " from tblmenu,   "
            ' The MINUS keeps (group, menu) pairs where the group holds the menu but holds no role
            ' whose lookup entry points at that menu. For example, a group with menus 10 and 20
            ' and roles only on menu 20 gets menu 10 here, with the fixed right VIEW.
            lcstring += " (select distinct tblutigroup.cgroupid,tblmenu.nmenuindex"
            lcstring += " from tblutigroup, tblmenu "
            lcstring += " where tblmenu.coperator='ZENSATRO'"
            lcstring += " and tblutigroup.cmenurole='M'"
            lcstring += " and tblutigroup.nmenuroleindex=tblmenu.nmenuindex"
            lcstring += " minus "
            lcstring += " select distinct tblutigroup.cgroupid,tblcmroleslookup.nmenuindex"
            lcstring += " from tblutigroup, tblcmroleslookup "
            lcstring += " where tblutigroup.cmenurole='R'"
            lcstring += " and tblutigroup.nmenuroleindex=tblcmroleslookup.nroleindex) temp1"
            lcstring += " where tblmenu.nmenuindex = temp1.nmenuindex"
            lcstring += " and tblmenu.coperator='ZENSATRO'"
            lcstring += " Union all "
            ' This branch emits one row per tblutigroup entry whose nmenuroleindex is 1209,
            ' whatever its cmenurole flag. The menu columns are blank, and the Rights column is
            ' UNMASK.
            lcstring += " select tblutigroup.cgroupid as ""Group ID"","
            lcstring += "  ' ' as ""Level"","
            lcstring += "  ' ' as ""MainMenu"","
            lcstring += "  ' ' as ""SubMenu"","
            lcstring += "  ' ' as ""SubMenu 1"","
            lcstring += "  ' ' as ""SubMenu 2"","
            lcstring += "  'UNMASK' AS ""Rights"""
            lcstring += "  from tblutigroup "
            lcstring += "  where tblutigroup.nmenuroleindex = 1209 "
            ' Quoted aliases are used in the ORDER BY because a UNION can only be sorted by output
            ' column names or positions.
            lcstring += " order by ""Group ID"",""Level"""
            lodata = New DataTable()
            lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbRecordfound = True
            If lodata Is Nothing Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count() <= 0 Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
            ' With no data and "Screen" output, a single row of empty strings is read from dual so
            ' the screen has a table to bind to. In Oracle these empty strings come back as NULLs.
            ' This placeholder has different columns (Group ID, Group Name, Menu, Roles) from the
            ' main query. p_bRecordfound still ends up False even though a row is returned.
            If lbRecordfound = False Then
                If p_cOutputoption = "Screen" Then
                    lcstring = ""
                    lcstring += " select '' as ""Group ID"",'' as ""Group Name"",'' as ""Menu"",'' as ""Roles"""
                    lcstring += " from dual"
                    lodata = New DataTable()
                    lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            p_bRecordfound = lbRecordfound
            Return lodata
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
#End Region
#Region "  Common Audit Report Unified Oracle Report "
    ''' <summary>
    ''' Reads Oracle's DBA_AUDIT_TRAIL for account events (create, drop, alter user, grant and
    ''' revoke role) between the From and To dates, and returns them newest first. The From/To
    ''' filter is always applied here, as there is no check-state switch. The connecting account
    ''' must be able to read that dictionary view, or LD_DataTable is handed a query Oracle rejects.
    ''' </summary>
    Public Function ComRptutiOracleAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer,
                                        ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                                      ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                      ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String,
                                      ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                      ByVal p_cUdsstr As String, ByVal p_cUdscond As String,
                                      ByVal p_cReportcond As String, ByVal p_cLocalOutput As String,
                                      ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String,
                                           ByVal p_cDatabaseString As String) As DataTable
        Dim lbRecordfound As Boolean
        Dim lcQuery() As String
        Dim lcstring As String = ""
        Dim lcString1 As String = ""
        lbRecordfound = False
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcString1 = lcString1 & " and ( tblclmast.cclientname  >= '" & p_cClientFrom & "' and "
                        lcString1 = lcString1 & "  tblclmast.cclientname <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                        lcString1 = lcString1 & " and ( tblclmast.cclientcode >= '" & p_cClientFrom & "' and "
                        lcString1 = lcString1 & "  tblclmast.cclientcode <= '" & p_cClientTo & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim() <> "" Then
                        lcString1 = lcString1 & IIf(p_cUdscond.Trim() = "", " where ", IIf(p_cUdscond.Trim() = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcString1 = lcString1 & " In " & p_cUdsstr.Trim()
                    End If
                End If
            End If
            lcstring += " SELECT * FROM ("
            ' The user name is cut to its first 30 characters.
            lcstring += " SELECT SUBSTR(Dba_Audit_Trail.Username, 1, 30) AS ""UserName"","
            lcstring += " Dba_Audit_Trail.Userhost AS ""UserHost"","
            lcstring += " to_char(Dba_Audit_Trail.Timestamp,'dd/MM/yyyy HH24:mi:ss') AS ""TimeStamp"","
            ' The CASE checks conditions in order, and the first match wins. An ALTER USER
            ' statement containing both IDENTIFIED and ACCOUNT UNLOCK is labelled PASSWORD
            ' CHANGED. A statement matching no branch gets a NULL Activity. The Activity alias is
            ' unquoted, so Oracle names the column ACTIVITY in capitals.
            lcstring += " CASE"
            lcstring += " WHEN Priv_Used = 'CREATE USER' THEN"
            lcstring += " 'USER CREATED'"
            lcstring += " WHEN Priv_Used = 'DROP USER' THEN"
            lcstring += " 'USER DROPPED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%identified%' THEN"
            lcstring += " 'PASSWORD CHANGED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%account unlock%' THEN"
            lcstring += " 'USER UNLOCKED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%account lock%' THEN"
            lcstring += " 'USER LOCKED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%password expire%' THEN"
            lcstring += " 'PASSWORD EXPIRED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%grant%' THEN"
            lcstring += " 'ROLE GRANTED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%revoke%' THEN"
            lcstring += " 'ROLE REVOKED'"
            lcstring += " END Activity,"
            lcstring += " Dba_Audit_Trail.Obj_Name AS ""ObjectName"" ,"
            ' The grantee falls back to the audited object name when GRANTEE is null.
            lcstring += " NVL(GRANTEE, Obj_Name) AS ""Grantee"""
            lcstring += " FROM Dba_Audit_Trail Dba_Audit_Trail"
            ' Statements that set a user's default roles to ALL are left out, along with rows
            ' where Priv_Used is empty. Only audit entries that record a system privilege reach
            ' the first branch.
            lcstring += " WHERE Sql_Text NOT LIKE '%DEFAULT%ROLE%ALL%'"
            lcstring += " and Dba_Audit_Trail.Action_Name in"
            lcstring += " ('CREATE USER',"
            lcstring += " 'DROP USER',"
            lcstring += " 'GRANT ROLE',"
            lcstring += " 'REVOKE ROLE',"
            lcstring += " 'ALTER USER')"
            lcstring += " and trim(Priv_Used) is not null"
            lcstring += " and to_date(to_char(timestamp, 'dd/MM/yyyy'), 'dd/MM/yyyy') >="
            lcstring += " to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
            lcstring += " and to_date(to_char(timestamp, 'dd/MM/yyyy'), 'dd/MM/yyyy') <="
            lcstring += " to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy')"
            lcstring += " union all"
            ' The second branch picks up role grants and revokes whose object name matches a
            ' crolecode in tblcmroleslookup, ignoring case and surrounding spaces. It shows the
            ' role's description instead of its code. This branch has no Priv_Used condition. A
            ' matching grant that also passes the first branch's filters therefore yields a row
            ' from each branch.
            lcstring += " SELECT SUBSTR(Dba_Audit_Trail.Username, 1, 30) AS ""UserName"","
            lcstring += " Dba_Audit_Trail.Userhost AS ""UserHost"","
            lcstring += " to_char(Dba_Audit_Trail.Timestamp,'dd/MM/yyyy HH24:mi:ss') AS ""TimeStamp"","
            lcstring += " CASE"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%grant%' THEN"
            lcstring += " 'ROLE GRANTED'"
            lcstring += " WHEN Lower(Sql_Text) LIKE '%revoke%' THEN"
            lcstring += " 'ROLE REVOKED'"
            lcstring += " END Activity,"
            lcstring += " tblcmroleslookup.croledescription AS ""ObjectName"","
            lcstring += " NVL(GRANTEE, Obj_Name) AS ""Grantee"""
            lcstring += " FROM Dba_Audit_Trail, tblcmroleslookup"
            lcstring += " where upper(Trim(Dba_Audit_Trail.Obj_Name)) ="
            lcstring += " upper(Trim(tblcmroleslookup.crolecode))"
            lcstring += " and Dba_Audit_Trail.Action_Name in ('GRANT ROLE', 'REVOKE ROLE')"
            lcstring += " and to_date(to_char(timestamp, 'dd/MM/yyyy'), 'dd/MM/yyyy') >="
            lcstring += " to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/MM/yyyy')"
            lcstring += " and to_date(to_char(timestamp, 'dd/MM/yyyy'), 'dd/MM/yyyy') <="
            lcstring += " to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/MM/yyyy')"
            ' TimeStamp is text by this point, so it is parsed back to a date for sorting. Sorting
            ' the dd/MM text directly would order rows by day of month first, not chronologically.
            lcstring += " ) ORDER BY to_date(""TimeStamp"", 'dd/MM/yyyy HH24:mi:ss') DESC"

            lodata = New DataTable()
            lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbRecordfound = True
            ' Same handling as the other reports: no table or no rows means a message box, a False
            ' found flag, and a return value that may be Nothing.
            If lodata Is Nothing Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count() <= 0 Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
            p_bRecordfound = lbRecordfound
            Return lodata
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
#End Region


End Class
