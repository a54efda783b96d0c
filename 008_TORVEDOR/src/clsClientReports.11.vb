' Builds a database script for a SIP client report as one string and returns it without running
' it. For angle 1 it assembles a PL/SQL anonymous block: a cursor over registrations in the given
' date range, client filters taken from the caller's selection, inserts into staging tables, and a
' fixed series of fragments read from the string resources. For angle 2 it yields only SQL*Plus
' output settings, and only when the output option matches. When gcKSINSQL is "KSINSQL", the
' finished text gets a random trailing comment and is encrypted before it is returned.
Imports Oracle.ManagedDataAccess.Client

Imports CCMService.Common

Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Returns the script text for the chosen angle. Any angle other than 1 or 2 gives an empty
    ''' string, or only the encrypted random comment when gcKSINSQL is "KSINSQL".
    ''' </summary>
    Public Function getComRptUti3(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                                  ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, _
                                  ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                  ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, _
                                  ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                  ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                  ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                  ByVal p_cUserId As String, ByVal p_cUserPassword As String, _
                                  ByVal p_cDatabaseString As String, ByVal gcKSINSQL As String) As String

        Dim lccommonselquery As String = ""
        Dim lcstrcondition As String = ""
        Dim atmpstr() As String
        Dim llbadd As Boolean = False

        Dim lccaseselectstr As String = ""
        Dim lcselectstr As String = ""

        Dim lnangle As Integer = tnAngleselection
        Select Case lnangle
            Case 1
                ' There are two passes, and their order matters. Pass 0 writes the block header
                ' and cursor into lcselectstr. Pass 1 builds the filters and appends everything to
                ' lccommonselquery, reusing lcselectstr from pass 0.
                For lnCnt = 0 To 1
                    If lnCnt = 0 Then
                        lcselectstr = lcselectstr & "Declare" & vbCrLf
                        lcselectstr = lcselectstr & "dep_amt  af_sip_mstr.af_sip_amt%type;" & vbCrLf & "Begin " & vbCrLf
                        ' Single quotes in the dates are doubled so each value stays one SQL
                        ' literal. For example, a From value of 01-Jan-2020 becomes the literal
                        ' '01-Jan-2020'.
                        lcselectstr = lcselectstr & "for lcur in (select distinct  af_sip_det.party_code,af_sip_det.cpm_id from af_sip_det,client_details where  af_sip_det.party_code=client_details.party_code and af_sip_det.af_sip_regn_dt  between '" & Replace(p_cFromDate, "'", "''") & "' and '" & Replace(p_cTodate, "'", "''") & "') loop" & vbCrLf
                        lcselectstr = lcselectstr & StringResources.ReadString(589410)
                    Else
                        ' Client filters apply only when p_nEntireClient is 0. Any other value
                        ' leaves lcstrcondition empty.
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = StringResources.ReadString(582036) Then
                                ' And does not short-circuit, so both bounds are trimmed and
                                ' checked, and a Nothing bound would throw. A range is added only
                                ' when both bounds are non-blank. From X'1 to X9 gives: and
                                ' cdsl_ben_acct_no between 'X''1' and 'X9'.
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcstrcondition = lcstrcondition & "and cdsl_ben_acct_no between '" & Replace(p_cClientFrom, "'", "''") & "'"
                                    lcstrcondition = lcstrcondition & " and '" & Replace(p_cClientTo, "'", "''") & "'"
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582200) Then
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcstrcondition = lcstrcondition & "and party_code between '" & Replace(p_cClientFrom, "'", "''") & "'"
                                    lcstrcondition = lcstrcondition & " and '" & Replace(p_cClientTo, "'", "''") & "'"
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582345) Then
                                If p_cUdsstr.Trim <> "" Then
                                    ' Every p_cUdscond value gives "and " except "Like", which
                                    ' gives "and upper(". The resource text and the trimmed
                                    ' p_cUdsstr follow it.
                                    lcstrcondition = lcstrcondition & IIf(p_cUdscond.Trim = "", "and ", IIf(p_cUdscond.Trim = "Like", "and upper(", "and "))
                                    lcstrcondition = lcstrcondition & StringResources.ReadString(582491) & p_cUdsstr.Trim
                                End If
                            End If
                        End If

                        ' p_cReportcond must split on "|" into at least two parts, or indexing
                        ' element 1 throws. The client condition is appended to both of the first
                        ' two parts.
                        If p_cReportcond <> "" Then
                            atmpstr = p_cReportcond.Split("|")
                            atmpstr(0) += lcstrcondition
                            atmpstr(1) += lcstrcondition
                        End If

                        lccommonselquery += vbCrLf
                        ' Both this line and the next use the header that pass 0 left in
                        ' lcselectstr.
                        lccommonselquery += vbCrLf & lcselectstr & ") "
                        lccommonselquery += vbCrLf & getcommondetailsquerynew(False, lcselectstr, True) & ");"

                        ' A TRUNCATE is DDL, so inside PL/SQL it can only run through execute
                        ' immediate.
                        lccommonselquery += vbCrLf & "execute immediate 'Truncate table AF_SIP_CLIENT_CASE';"
                        ' Stores one row per party_code with the total of datatype taken from
                        ' af_sip_temp.
                        lccommonselquery += vbCrLf & "Insert into af_sip_client_case Select party_code, sum(datatype) sum_Data from af_sip_temp Group by party_code;"

                        ' Copies only the af_sip_det rows for the cursor's current party_code and
                        ' cpm_id. The date bounds here come from getmaskstr applied to resource
                        ' strings, not from p_cFromDate or p_cTodate.
                        lccommonselquery += vbCrLf & "Insert into AF_SIP_TEMP_DET (party_code,cpm_id,af_sip_send_mode,af_sip_srl_no," & _
                                 "af_sip_sub_code,af_sip_fund_code,af_sip_folio_no,af_sip_cust_ref,af_sip_cust_bank,af_sip_cust_acct_no," & _
                                 "af_sip_mandate_id,af_sip_amt,af_sip_no_of_inst,af_sip_stat_flag,af_sip_mind_dt,af_sip_minst_dt,af_sip_maxd_dt,af_sip_maxst_dt," & _
                                 "af_sip_pause_from_dt,af_sip_pause_to_dt,new_pause_from_dt,new_pause_to_dt,af_sip_inst_prcssed,last_inst_prod_dt," & _
                                 "last_inst_cod_dt,last_inst_allot_dt,last_inst_fund_rate,last_inst_unit,af_sip_regn_dt,af_sip_entry_dt,af_sip_appno" & _
                                 ",sip_create_dt,af_sip_edit_dt,af_sip_sched_dt,beneficiary) Select party_code,cpm_id," & _
                                 "af_sip_send_mode,af_sip_srl_no,af_sip_sub_code,af_sip_fund_code,af_sip_folio_no,af_sip_cust_ref,af_sip_cust_bank,af_sip_cust_acct_no," & _
                                 "af_sip_mandate_id,af_sip_amt,af_sip_no_of_inst,af_sip_stat_flag,af_sip_mind_dt,af_sip_minst_dt,af_sip_maxd_dt," & _
                                 "af_sip_maxst_dt,af_sip_pause_from_dt,af_sip_pause_to_dt,new_pause_from_dt," & _
                                 "new_pause_to_dt,af_sip_inst_prcssed,last_inst_prod_dt,last_inst_cod_dt,last_inst_allot_dt,last_inst_fund_rate,last_inst_unit," & _
                                 "af_sip_regn_dt,af_sip_entry_dt ,af_sip_appno,sip_create_dt,af_sip_edit_dt,af_sip_sched_dt,beneficiary  from af_sip_det where af_sip_det.party_code=lcur.party_code and af_sip_det.cpm_id=lcur.cpm_id and af_sip_regn_dt  between '" & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) & "' and '" & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(597251)) & "' ;"

                        ' These fragments are concatenated in a fixed order to complete the block,
                        ' so reordering or removing one changes the script that is produced.
                        lccommonselquery += StringResources.ReadString(597335)
                        lccommonselquery += StringResources.ReadString(597885)
                        lccommonselquery += StringResources.ReadString(598057)
                        lccommonselquery += StringResources.ReadString(598193)
                        lccommonselquery += StringResources.ReadString(598286)
                        lccommonselquery += StringResources.ReadString(592451)
                        lccommonselquery += StringResources.ReadString(592494)
                        lccommonselquery += StringResources.ReadString(598436)
                        lccommonselquery += StringResources.ReadString(598507)
                        lccommonselquery += StringResources.ReadString(598661)
                        lccommonselquery += StringResources.ReadString(592928)
                        lccommonselquery += StringResources.ReadString(598730)
                        lccommonselquery += StringResources.ReadString(598797)
                        lccommonselquery += StringResources.ReadString(598947)
                        lccommonselquery += StringResources.ReadString(599072)
                        lccommonselquery += StringResources.ReadString(593362)
                        lccommonselquery += StringResources.ReadString(599127)
                        lccommonselquery += StringResources.ReadString(599188)
                        lccommonselquery += StringResources.ReadString(599342)
                        lccommonselquery += StringResources.ReadString(599417)
                        lccommonselquery += StringResources.ReadString(599575)
                        lccommonselquery += StringResources.ReadString(599650)
                        lccommonselquery += StringResources.ReadString(180893)
                        ' The branch filter is spliced in at exactly this position, and only when
                        ' gnlogintype is 1.
                        If loclsconnect.gnlogintype = 1 Then lccommonselquery += loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                        lccommonselquery += StringResources.ReadString(599808)
                        lccommonselquery += StringResources.ReadString(599938)
                        lccommonselquery += StringResources.ReadString(600106)
                        lccommonselquery += StringResources.ReadString(600290)
                        lccommonselquery += StringResources.ReadString(600417)
                        lccommonselquery += StringResources.ReadString(600599)
                        lccommonselquery += StringResources.ReadString(600668)
                        lccommonselquery += StringResources.ReadString(600787)
                        lccommonselquery += StringResources.ReadString(600842)
                    End If
                Next
            Case 2
                If llbadd = False Then
                    ' The output option is compared exactly against the resource string. On a
                    ' match, the settings make SQL*Plus spool pipe-separated columns with no
                    ' headings or page breaks, trailing blanks trimmed, and lines up to 500
                    ' characters.
                    If p_cOutputoption = StringResources.ReadString(574094) Then
                        lccommonselquery = vbCrLf & "set colsep '|' "
                        lccommonselquery += vbCrLf & "set pagesize 0 "
                        lccommonselquery += vbCrLf & "set trimspool on "
                        lccommonselquery += vbCrLf & "set headsep off "
                        lccommonselquery += vbCrLf & "set linesize 500 "
                    End If
                End If
        End Select

        ' The comparison is exact and case-sensitive, so any other value returns the script as
        ' plain text.
        If gcKSINSQL = "KSINSQL" Then
            ' Rnd gives a Single from 0 up to but not including 1. After "--" it becomes a
            ' trailing SQL comment, for example "...;--0.7055475", so the text that is encrypted
            ' varies from call to call.
            _randomSuffix = Rnd()
            lccommonselquery = lccommonselquery & "--" & _randomSuffix
            Logger.WriteLog(LogCategory.DB, "Report Log - Before Encryption for : " & lccommonselquery)
            ' The text is logged once before encryption and once after it.
            lccommonselquery = CommonCryptoEngine.EncryptSql(lccommonselquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DB, "Report Log - After Encryption for : " & lccommonselquery)
        End If

        ' The script is returned to the caller unexecuted.
        getComRptUti3 = lccommonselquery
    End Function


End Class
