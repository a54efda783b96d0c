' Builds Oracle report query text for two client reports and returns it as a string without
' running it. Each builder makes two passes. The first pass assembles an inner SELECT that carries
' the caller's from and to dates. The second embeds that text in an outer query whose column list
' comes from getcommondetailsquerynew or getcommondetailsquery, and whose joins, filters and tail
' come from literals and StringResources fragments. Both methods end the same way: when gcKSINSQL
' is "Y", a random suffix is appended, the text is logged, encrypted with
' CommonCryptoEngine.EncryptSql and logged again, and the class field _randomSuffix is
' overwritten.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports Oracle.ManagedDataAccess.Client
Imports System.Data
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports
#Region "getComRptDuplicate"
    ''' <summary>
    ''' Returns the SQL text for the duplicate report. p_option chooses between two nearly identical
    ''' builds: "LIST" uses one set of StringResources fragments, and any other value uses another
    ''' set and uppercases the caller's condition. Only the dates, p_cCondition, p_cCompanyinfo,
    ''' gcKSINSQL, p_option and loclsconnect shape the result, and p_option is ByRef but is not
    ''' reassigned here.
    ''' </summary>
    Function getComRptDuplicate(ByVal loclsconnect As clsconnection, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_cCompanyinfo As String, gcKSINSQL As String) As String
        Dim oParam As OracleParameter
        Dim lcCstm_UDF_Data = ""
        Dim lccondition As String
        Dim lcSQL = ""
        Dim lcqryappdetails As String
        Dim lcReportqry As String
        Dim llflag As Boolean
        Dim oDs As New DataTable
        Dim lcNameaddrssSQL As String
        Dim lCcontact As String
        Dim lccondexcel As String
        Dim lcFinalcondition As String
        Dim lcClientCodeHistory As String
        lcFinalcondition = ""
        ' The comparison is case-sensitive, so "list" or "List" takes the Else build.
        If p_option = "LIST" Then
            Dim lnCount As Integer
            lnCount = 0
            lcqryappdetails = ""
            lccondition = ""
            ' Exactly two passes run in order: pass 0 fills lcqryappdetails and pass 1 wraps it.
            ' The inner query is therefore complete before it is embedded, and lcReportqry is
            ' assigned only in pass 1.
            For lncount = 0 To 1
                If lnCount = 0 Then
                    lcqryappdetails = lcqryappdetails & "Select "
                    ' Single quotes in the dates are doubled so they stay inside the SQL literal,
                    ' e.g. O'X becomes O''X. To_Date has no format mask here, so Oracle parses the
                    ' text with the session's date format, and the caller's strings must match it.
                    lcqryappdetails = lcqryappdetails & "Master_Temp_Table.*, To_Date('" & Replace(p_cFromDate, "'", "''") & "') fromdate, To_Date('" & Replace(p_cTodate, "'", "''") & "') todate"
                Else
                    ' The inner select becomes the named subquery Report_CTE, which the outer FROM
                    ' reads under alias A.
                    lcReportqry = "With Report_CTE AS (" & lcqryappdetails & ")"
                    lcReportqry = lcReportqry & " Select "
                    ' The outer column list comes from getcommondetailsquerynew, which is also
                    ' handed the inner query text. Fragment 41541 follows it directly, before the
                    ' FROM clause starts.
                    lcReportqry = lcReportqry & getcommondetailsquerynew(False, lcqryappdetails, True) & StringResources.ReadString(41541)
                    ' A blank or all-space condition adds nothing. Otherwise it is trimmed,
                    ' prefixed with " and " and held in lccondition until it is spliced in after
                    ' fragment 631536 further down.
                    If Trim(p_cCondition) <> "" Then
                        lccondition = lccondition & " and " & p_cCondition.Trim() & " "
                    End If
                    ' A, b, c and d are comma-joined, and the ANSI left outer joins that follow
                    ' are chained after d in this FROM list.
                    lcReportqry = lcReportqry & " From Report_CTE A ,Risk_Profiling_Details b,Investment_Objectives c,Occupation d "
                    lcReportqry = lcReportqry & " Left Outer Join Client_Details e on d.occupation_code=e.client_occupation"
                    ' Each Class_Group_Master join selects one lookup family by group_type, so the
                    ' same table is joined many times under different aliases. Being left joins, a
                    ' code with no match yields NULL lookup columns rather than dropping the row.
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master f on e.client_category=f.group_code and f.group_type='CS'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master g on e.client_subcategory=g.group_code and g.group_type='SC'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master h on e.client_profession=h.group_code and h.group_type='PI'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master l on e.Education_Qualification=l.group_code and l.group_type='LV'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master m on e.client_type=m.group_code and m.group_type='CT'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master p on e.Broker_CompInst_code=p.group_code and p.group_type='BC'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master q on e.Broker_sebi_regn_code=q.client_sebi_regn_no and q.group_type='CA'"

                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master i on e.bank_code=i.group_code and i.group_type='BA'"
                    ' prod_dp_br_mast is joined three times, once for each DP id column of e
                    ' (dp_id, ddpi_dpid, poa_dpid), and each join is restricted to com_type 'DP'.
                    lcReportqry = lcReportqry & " Left Outer Join prod_dp_br_mast i1 on e.dp_id=i1.com_dpid and i1.com_type ='DP'"
                    lcReportqry = lcReportqry & " Left Outer Join prod_dp_br_mast i2 on e.ddpi_dpid=i2.com_dpid and i2.com_type ='DP'"
                    lcReportqry = lcReportqry & " Left Outer Join prod_dp_br_mast i3 on e.poa_dpid=i3.com_dpid and i3.com_type ='DP'"

                    ' j1 matches a unit on either A.wm_rmcode or A.bo_rmcode. If the two codes hit
                    ' two different units, the row appears once for each matching unit.
                    lcReportqry = lcReportqry & "  Left Outer Join unit_master j1 on (A.wm_rmcode=j1.unit_code or A.bo_rmcode=j1.unit_code)"
                    ' fm1 is the branch unit of e, and the branch filter added below is built
                    ' against this alias. Renaming fm1 here means changing the Branchfilter call
                    ' as well.
                    lcReportqry = lcReportqry & "  Left Outer Join unit_master fm1 on e.branchcode=fm1.unit_code"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master j on e.marital_status_marital=j.group_code  and j.group_type='MS'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master k on e.sex_company_sex_code=k.group_code and k.group_type='SX'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master n on e.client_status=n.group_code and n.group_type='CY'"
                    ' Company-specific fragments are added only when p_cCompanyinfo equals
                    ' resource 629505. The same test gates three insertion points in this build,
                    ' each at a fixed position between the common fragments.
                    If p_cCompanyinfo = StringResources.ReadString(629505) Then
                        lcReportqry = lcReportqry & StringResources.ReadString(629514)
                    End If
                    lcReportqry = lcReportqry & " Left Outer JOIN Class_Group_Master o on A.teleconsent_staff_terminalid=o.group_code  and o.group_type ='TC' "
                    lcReportqry = lcReportqry & " Left Outer JOIN Class_Group_Master r on A.treasons_reason_code=r.group_code  and r.group_type ='DC' "
                    lcReportqry = lcReportqry & " Left Outer Join city_master cm1 on e.permanant_city_code=cm1.city_code"
                    lcReportqry = lcReportqry & " Left Outer Join city_master cm2 on e.correspon_city_code=cm2.city_code"
                    lcReportqry = lcReportqry & " Left Outer Join state_master cms1 on e.permanant_state_code=cms1.state_code"
                    lcReportqry = lcReportqry & " Left Outer Join state_master cms2 on e.correspon_state_code=cms2.state_code"
                    ' The remainder is assembled from resource fragments whose order matters. They
                    ' are concatenated with no separator added here, so each fragment must carry
                    ' its own leading space.
                    lcReportqry = lcReportqry & StringResources.ReadString(599575)
                    lcReportqry = lcReportqry & StringResources.ReadString(630158)
                    lcReportqry = lcReportqry & StringResources.ReadString(630308)
                    lcReportqry = lcReportqry & StringResources.ReadString(630391)
                    lcReportqry = lcReportqry & StringResources.ReadString(630549)
                    lcReportqry = lcReportqry & StringResources.ReadString(630697)
                    lcReportqry = lcReportqry & StringResources.ReadString(630814)
                    lcReportqry = lcReportqry & StringResources.ReadString(630952)
                    lcReportqry = lcReportqry & StringResources.ReadString(631106)
                    lcReportqry = lcReportqry & StringResources.ReadString(631173)
                    If p_cCompanyinfo = StringResources.ReadString(629505) Then
                        lcReportqry = lcReportqry & StringResources.ReadString(631317)
                        lcReportqry = lcReportqry & StringResources.ReadString(631388)
                    End If
                    lcReportqry = lcReportqry & StringResources.ReadString(631536)
                    ' The caller's condition goes in here, after fragment 631536 and before the
                    ' optional branch filter and the trailing fragments.
                    lcReportqry = lcReportqry & lccondition
                    ' A branch restriction is appended only for login type 1.
                    ' loclsconnect.Branchfilter builds it from the fm1 alias and resource 245859.
                    If loclsconnect.gnlogintype = 1 Then
                        lcReportqry = lcReportqry & loclsconnect.Branchfilter("fm1", StringResources.ReadString(245859))
                    End If
                    lcReportqry = lcReportqry & StringResources.ReadString(631664)
                    lcReportqry = lcReportqry & StringResources.ReadString(631848)
                    lcReportqry = lcReportqry & StringResources.ReadString(631963)
                    lcReportqry = lcReportqry & StringResources.ReadString(632183)
                    If p_cCompanyinfo = StringResources.ReadString(629505) Then
                        lcReportqry = lcReportqry & StringResources.ReadString(632565)
                    End If
                    lcReportqry = lcReportqry & StringResources.ReadString(632640)
                    lcReportqry = lcReportqry & StringResources.ReadString(632784)
                    lcReportqry = lcReportqry & StringResources.ReadString(632942)
                End If
            Next
        Else
            ' The non-LIST build keeps the same outer structure as the LIST build. It differs in
            ' its set and order of resource fragments, its single company join fragment 634259,
            ' and its uppercased condition.
            Dim oDs2 As New DataTable
            Dim lcsubquery As String
            Dim lcjoin As String
            lcsubquery = ""
            lcjoin = ""
            lcqryappdetails = ""
            lccondition = ""
            For lncount = 0 To 1
                If lnCount = 0 Then
                    lcqryappdetails = lcqryappdetails & "Select "
                    lcqryappdetails = lcqryappdetails & "Master_Temp_Table.*, To_Date('" & Replace(p_cFromDate, "'", "''") & "') fromdate, To_Date('" & Replace(p_cTodate, "'", "''") & "') todate"
                Else
                    lcReportqry = "With Report_CTE AS (" & lcqryappdetails & ")"
                    lcReportqry = lcReportqry & " Select "
                    lcReportqry = lcReportqry & getcommondetailsquerynew(False, lcqryappdetails, True) & StringResources.ReadString(41541)
                    If Trim(p_cCondition) <> "" Then
                        ' Uppercasing applies to the whole condition text, including quoted
                        ' literals, e.g. name = 'abc' becomes NAME = 'ABC'.
                        lccondition = lccondition & " and " & p_cCondition.Trim().ToUpper() & " "
                    End If
                    lcReportqry = lcReportqry & " From Report_CTE A ,Risk_Profiling_Details b,Investment_Objectives c,Occupation d"
                    lcReportqry = lcReportqry & " Left Outer Join Client_Details e on d.occupation_code=e.client_occupation"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master f on e.client_category=f.group_code and f.group_type='CS'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master g on e.client_subcategory=g.group_code and g.group_type='SC'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master h on e.client_profession=h.group_code and h.group_type='PI'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master l on e.Education_Qualification=l.group_code and l.group_type='LV'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master m on e.client_type=m.group_code and m.group_type='CT'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master p on e.Broker_CompInst_code=p.group_code and p.group_type='BC'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master q on e.Broker_sebi_regn_code=q.client_sebi_regn_no and q.group_type='CA'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master i on e.bank_code=i.group_code and i.group_type='BA'"
                    lcReportqry = lcReportqry & " Left Outer Join prod_dp_br_mast i1 on e.dp_id=i1.com_dpid and i1.com_type ='DP'"
                    lcReportqry = lcReportqry & " Left Outer Join prod_dp_br_mast i2 on e.ddpi_dpid=i2.com_dpid and i2.com_type ='DP'"
                    lcReportqry = lcReportqry & " Left Outer Join prod_dp_br_mast i3 on e.poa_dpid=i3.com_dpid and i3.com_type ='DP'"
                    lcReportqry = lcReportqry & "  Left Outer Join unit_master j1 on (A.wm_rmcode=j1.unit_code or A.bo_rmcode=j1.unit_code)"
                    lcReportqry = lcReportqry & "  Left Outer Join unit_master fm1 on e.branchcode=fm1.unit_code"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master j on e.marital_status_marital=j.group_code  and j.group_type='MS'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master k on e.sex_company_sex_code=k.group_code and k.group_type='SX'"
                    lcReportqry = lcReportqry & " Left Outer Join Class_Group_Master n on e.client_status=n.group_code and n.group_type='CY'"
                    ' This build uses one company-specific join fragment here, where the LIST
                    ' build uses 629514.
                    If p_cCompanyinfo = StringResources.ReadString(629505) Then
                        lcReportqry = lcReportqry & StringResources.ReadString(634259)
                    End If
                    lcReportqry = lcReportqry & " Left Outer JOIN Class_Group_Master o on A.teleconsent_staff_terminalid=o.group_code   and o.group_type ='TC' "
                    lcReportqry = lcReportqry & " Left Outer JOIN Class_Group_Master r on A.treasons_reason_code=r.group_code   and r.group_type  ='DC' "
                    lcReportqry = lcReportqry & " Left Outer Join city_master cm1 on e.permanant_city_code=cm1.city_code"
                    lcReportqry = lcReportqry & " Left Outer Join city_master cm2 on e.correspon_city_code=cm2.city_code"
                    lcReportqry = lcReportqry & " Left Outer Join state_master cms1 on e.permanant_state_code=cms1.state_code"
                    lcReportqry = lcReportqry & " Left Outer Join state_master cms2 on e.correspon_state_code=cms2.state_code"
                    ' Fragments 630308, 599575, 631173, 631317, 631388 and 631536 also appear in
                    ' the LIST build, but 630308 and 599575 come in a different order here.
                    lcReportqry = lcReportqry & StringResources.ReadString(635002)
                    lcReportqry = lcReportqry & StringResources.ReadString(630308)
                    lcReportqry = lcReportqry & StringResources.ReadString(635152)
                    lcReportqry = lcReportqry & StringResources.ReadString(599575)
                    lcReportqry = lcReportqry & StringResources.ReadString(635314)
                    lcReportqry = lcReportqry & StringResources.ReadString(635468)
                    lcReportqry = lcReportqry & StringResources.ReadString(635630)
                    lcReportqry = lcReportqry & StringResources.ReadString(635717)
                    lcReportqry = lcReportqry & StringResources.ReadString(635863)
                    lcReportqry = lcReportqry & StringResources.ReadString(635976)
                    lcReportqry = lcReportqry & StringResources.ReadString(636160)
                    lcReportqry = lcReportqry & StringResources.ReadString(631173)
                    If p_cCompanyinfo = StringResources.ReadString(629505) Then
                        lcReportqry = lcReportqry & StringResources.ReadString(631317)
                        lcReportqry = lcReportqry & StringResources.ReadString(631388)
                    End If
                    lcReportqry = lcReportqry & StringResources.ReadString(631536)
                    lcReportqry = lcReportqry & lccondition
                    ' This is the same branch restriction as in the LIST build, again placed right
                    ' after the condition.
                    If loclsconnect.gnlogintype = 1 Then
                        lcReportqry = lcReportqry & loclsconnect.Branchfilter("fm1", StringResources.ReadString(245859))
                    End If
                    lcReportqry = lcReportqry & StringResources.ReadString(636259)
                    lcReportqry = lcReportqry & StringResources.ReadString(636370)
                    lcReportqry = lcReportqry & StringResources.ReadString(636572)
                    lcReportqry = lcReportqry & StringResources.ReadString(636738)
                    If p_cCompanyinfo = StringResources.ReadString(629505) Then
                        lcReportqry = lcReportqry & StringResources.ReadString(636986)
                    End If
                    lcReportqry = lcReportqry & StringResources.ReadString(637061)
                    lcReportqry = lcReportqry & StringResources.ReadString(637219)
                    lcReportqry = lcReportqry & StringResources.ReadString(637391)
                End If
            Next
        End If
        ' Only an exact "Y" enables this step; any other value returns the plain query text.
        If gcKSINSQL = "Y" Then
            ' CStr(Rnd()) formats a Single from 0 up to but not including 1, e.g. 0.5 becomes
            ' "0.5". The value is stored in the class field _randomSuffix, so each call overwrites
            ' what the previous call left there.
            _randomSuffix = CStr(Rnd())
            ' The suffix is appended after fragment 2146, so two calls with identical inputs
            ' normally produce different text.
            lcReportqry = lcReportqry & StringResources.ReadString(2146) & _randomSuffix
            ' The unencrypted query goes to the debug log first, followed by the encrypted text on
            ' the next log call.
            Logger.WriteLog(LogCategory.DebugLog, StringResources.ReadString(2151) & lcReportqry)
            ' EncryptSql receives the suffixed query and the key argument "7". Its result replaces
            ' lcReportqry, so in this mode the caller receives encrypted text.
            lcReportqry = CommonCryptoEngine.EncryptSql(lcReportqry, "7")
            Logger.WriteLog(LogCategory.DebugLog, StringResources.ReadString(2217) & lcReportqry)
        End If
        ' The string is handed back for the caller to execute; this method opens no command and
        ' touches no data.
        Return (lcReportqry)
    End Function

#End Region

#Region "getCkycModifiedData"
    ''' <summary>
    ''' Returns the SQL text for the CKYC report and has a single build path. The inner query is
    ''' made entirely of resource fragments placed around the two dates. The outer query starts with
    ''' fragment 213818 and takes its columns from getcommondetailsquery. There is no condition
    ''' splice, company check or branch filter in this method.
    ''' </summary>
    Function getCkycModifiedData(ByVal loclsconnect As clsconnection, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, gcKSINSQL As String) As String
        Dim oParam As OracleParameter
        Dim lcCstm_UDF_Data = ""
        Dim lccondition As String
        Dim lcSQL = ""
        Dim lcqryappdetails As String
        Dim lcReportqry As String
        Dim llflag As Boolean
        Dim lcNameaddrssSQL As String
        Dim lCcontact As String
        Dim lccondexcel As String
        Dim lcqryssidetails As String
        lccondition = ""
        ' This runs the same two passes as getComRptDuplicate: pass 0 builds lcqryappdetails, and
        ' pass 1 builds lcReportqry from it.
        For lncount = 0 To 1
            If lnCount = 0 Then
                ' lcqryappdetails starts as Nothing, and VB's & treats Nothing as an empty string,
                ' so the first concatenation yields just "Select ".
                lcqryappdetails = lcqryappdetails & "Select "
                lcqryappdetails = lcqryappdetails & StringResources.ReadString(637672)
                lcqryappdetails = lcqryappdetails & StringResources.ReadString(637824)
                ' Each date, with single quotes doubled, sits between fragment 637988 or 638222
                ' and the closing fragment 638031.
                lcqryappdetails = lcqryappdetails & StringResources.ReadString(637988) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
                lcqryappdetails = lcqryappdetails & StringResources.ReadString(638064)
                lcqryappdetails = lcqryappdetails & StringResources.ReadString(638222) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
            Else
                lcReportqry = StringResources.ReadString(213818)
                lcReportqry = lcReportqry & " Select "
                ' The inner query text reaches the outer query only through getcommondetailsquery.
                ' There is no literal CTE wrapper here; the outer text begins with fragment 213818
                ' instead.
                lcReportqry = lcReportqry & getcommondetailsquery(False, lcqryappdetails, True) & StringResources.ReadString(41541)
                lcReportqry = lcReportqry & StringResources.ReadString(638251)
                lcReportqry = lcReportqry & StringResources.ReadString(639095)
                lcReportqry = lcReportqry & StringResources.ReadString(639303)
                lcReportqry = lcReportqry & StringResources.ReadString(639527)
                lcReportqry = lcReportqry & StringResources.ReadString(639634)
                lcReportqry = lcReportqry & StringResources.ReadString(639755)
                lcReportqry = lcReportqry & StringResources.ReadString(639887)
                lcReportqry = lcReportqry & StringResources.ReadString(640023)
                lcReportqry = lcReportqry & StringResources.ReadString(640161)
                lcReportqry = lcReportqry & StringResources.ReadString(640297)
                lcReportqry = lcReportqry & StringResources.ReadString(640463)
                ' Fragment 637672, first used in the inner select list, is appended again here in
                ' the outer query.
                lcReportqry = lcReportqry & StringResources.ReadString(637672)
                lcReportqry = lcReportqry & StringResources.ReadString(640554)
                lcReportqry = lcReportqry & StringResources.ReadString(640619)
                lcReportqry = lcReportqry & StringResources.ReadString(640779)
                lcReportqry = lcReportqry & " Left Outer Join city_master cm1 on e.permanant_city_code=cm1.city_code"
                lcReportqry = lcReportqry & StringResources.ReadString(640896)
                lcReportqry = lcReportqry & StringResources.ReadString(599342)
                lcReportqry = lcReportqry & StringResources.ReadString(641054)
                lcReportqry = lcReportqry & StringResources.ReadString(641218)
                lcReportqry = lcReportqry & StringResources.ReadString(641293)
                lcReportqry = lcReportqry & StringResources.ReadString(641457)
                lcReportqry = lcReportqry & StringResources.ReadString(641520)
                ' These lines repeat the inner query's date fragments 637824, 637988, 638064,
                ' 638222 and 638031, so the outer query applies the same dates a second time.
                ' Editing those fragments changes both places.
                lcReportqry = lcReportqry & StringResources.ReadString(637824)
                lcReportqry = lcReportqry & StringResources.ReadString(637988) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
                lcReportqry = lcReportqry & StringResources.ReadString(638064)
                lcReportqry = lcReportqry & StringResources.ReadString(638222) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
            End If
        Next
        ' This is the same optional suffix, logging and encryption step as in getComRptDuplicate,
        ' and it also overwrites _randomSuffix.
        If gcKSINSQL = "Y" Then
            _randomSuffix = CStr(Rnd())
            lcReportqry = lcReportqry & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.DebugLog, StringResources.ReadString(2151) & lcReportqry)
            lcReportqry = CommonCryptoEngine.EncryptSql(lcReportqry, "7")
            Logger.WriteLog(LogCategory.DebugLog, StringResources.ReadString(2217) & lcReportqry)
        End If
        ' The result is plain or encrypted SQL, depending on gcKSINSQL.
        Return (lcReportqry)
    End Function
#End Region
End Class
