' Builds and runs two letter-report queries, and picks a login prompt from the current user and
' group. Each query joins a shared prefix, a select list, the FROM and JOIN fragments held in
' fields, optional filters and a shared condition. On Oracle the text gets a random suffix, is
' logged, then encrypted before xraJob.sqlDataTable runs it. Each result table is added to the
' shared p_ds, which is returned. The prefix, fragments and p_ds must be set before either report
' is called, and Option Compare Text makes every string comparison ignore case.
Option Compare Text
Imports CCMService.Common
Partial Public Class clsquery
    Dim p_SQL As String
    Dim p_Table As DataTable
    Dim p_ds As DataSet
    Dim p_SqlPrefix As String
    Dim p_FromTable As String
    Dim p_JoinTable As String

    ''' <summary>
    ''' The branch is chosen by which of xraJob.ccmuser and xraJob.ccmgroup match; any other
    ''' combination falls through to the Case Manager prompt.
    ''' </summary>
    Private Function f_smsMsg() As String

        Dim p_text As String = ""

        ' The both-match case is tested first, so it takes precedence over the two single-match
        ' branches below.
        If xraJob.ccmuser = "CCMUSER" And xraJob.ccmgroup = "CCMUSER" Then
            p_text = "您現在以【計畫主持人】身份登入,請完成您的案件分案作業."
            p_text &= "請於專案資料,案件分案作業選單,完成您負責的件數."
        ElseIf xraJob.ccmuser = "CCMUSER" And xraJob.ccmgroup = "" Then
            p_text = "您現在以【約外人員】身份登入, 請選擇專案資料,案件分案採驗作業,請完成您的案件採驗."
            p_text &= ""
        ElseIf xraJob.ccmuser = "" And xraJob.ccmgroup = "CCMUSER" Then
            p_text = ""
            p_text &= ""
        Else
            p_text = "您現在以【Case Manager】身份登入, 請選擇專案資料,案件分案採驗作業,請完成您的案件採驗."
            p_text &= ""
        End If

        Return p_text

    End Function

    ''' <summary>
    ''' A p_EntireDate of 0 applies the inclusive date range; a blank p_sascore skips the score
    ''' filter; a p_seniorflag of 1 excludes rows whose cm_pro_one is 1.
    ''' </summary>
    Public Function comRptCIPLetter(ByVal p_EntireDate As Integer, ByVal p_FromDate As String,
                                    ByVal p_ToDate As String, ByVal p_sascore As String, ByVal p_seniorflag As Integer) As DataSet

        p_SQL = ""
        p_SQL &= p_SqlPrefix
        p_SQL &= " select A.CM_CDE, A.CM_CN_NAME, a.cm_pro_cde, b.cm_pro_name,"
        p_SQL &= " A.CM_FORM_NO ,A.cm_form_data ,A.CM_CNT_DATA,b.CM_M_NAME || ' ' || b.CM_M_TEL as cm_m_info, B.CM_M_ADDR,"
        p_SQL &= ""
        p_SQL &= ""
        p_SQL &= ""
        p_SQL &= ""
        p_SQL &= ""
        p_SQL &= ""
        p_SQL &= ""
        p_SQL &= ""

        p_SQL &= "" & p_FromTable
        p_SQL &= ""
        p_SQL &= "" & p_JoinTable
        ' The clause names aliases A, B and C, so the FROM and JOIN fragments must supply those
        ' three tables.
        p_SQL &= " Where A.CM_PRO_CDE = B.CM_PRO_CDE and a.cm_cde = c.cm_cde and B.cm_pro_cycle = c.cm_pro_cycle and A.cm_vip_cm =0 "

        If p_sascore.ToString.Trim <> "" Then
            ' "SAOther" selects rows whose sort column holds a single space; any other value is
            ' matched literally.
            If p_sascore = "SAOther" Then
                p_SQL &= " and c.CM_SORT_ADD_07 = ' '"
            Else
                ' Single quotes are doubled so the value stays inside the SQL literal.
                p_SQL &= " and c.CM_SORT_ADD_07 = '" & p_sascore.Replace("'", "''") & "'"
            End If
        End If

        If p_seniorflag = 1 Then
            p_SQL &= " and b.cm_pro_one <> 1 "
        End If

        '若日期全部則不加入條件
        If p_EntireDate = 0 Then
            p_SQL &= " and A.cm_form_data >=" & p_FromDate & ""
            p_SQL &= " and A.cm_form_data <=" & p_ToDate & ""
        End If
        ' This is appended after the built filters, so it has to continue the WHERE clause.
        p_SQL &= p_condition

        ' Prevent Excessive SQL log 
        If xraJob.DBpara = "Oracle" Then
            xraJob.Rand = Rnd()
            ' The random number makes each statement's text differ between calls.
            p_SQL &= ")WHERE" & xraJob.Rand
            Logger.WriteLog(LogCategory.Trace, "Before Encrypt:" & p_SQL)
            ' The plain text is logged before encryption, and only the Oracle path passes
            ' encrypted SQL to sqlDataTable.
            p_SQL = CommonCryptoEngine.EncryptSql(p_SQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Trace, "After Encrypt:" & p_SQL)
        End If

        p_Table = xraJob.sqlDataTable(p_SQL, xraJob.DBpara)
        ' Every call adds another table to the same DataSet, so repeated calls accumulate tables.
        p_ds.Tables.Add(p_Table)
        Return p_ds
    End Function

    ''' <summary>
    ''' p_option chooses the column set; an unrecognized option adds no SELECT, leaving only the
    ''' prefix and p_condition.
    ''' </summary>
    Public Function comRptClosureLetter(ByVal p_EntireDate As Integer, ByVal p_FromDate As String,
                                        ByVal p_ToDate As String, ByVal p_option As String) As DataSet

        p_SQL = ""
        p_SQL &= p_SqlPrefix

        If p_option = "SCC" Then
            p_SQL &= " select A.CM_FORM_NO ,A.cm_form_data ,A.CM_CNT_DATA, A.CM_CDE ,A.cm_mark  "
            p_SQL &= "" & p_FromTable
            p_SQL &= ""
            p_SQL &= "" & p_JoinTable
            ' SCC rows are limited to code '55' with non-null CM_CNT_DATA, and this variant also
            ' returns cm_mark.
            p_SQL &= " WHERE C.CM_CDE_NO = '55'  AND A.cm_cnt_data is not null "
            If p_EntireDate = 0 Then
                p_SQL &= " and A.cm_form_data >=" & p_FromDate & ""
                p_SQL &= " and A.cm_form_data <=" & p_ToDate & ""
            End If
        End If


        If p_option = "Chk" Then
            p_SQL &= " select A.CM_FORM_NO ,A.cm_form_data ,A.CM_CNT_DATA, A.CM_CDE "
            p_SQL &= "" & p_FromTable
            ' "WHERE 1=1" lets the date filters below always start with "and".
            p_SQL &= "" & p_JoinTable & " WHERE 1=1 "
            If p_EntireDate = 0 Then
                p_SQL &= " and A.cm_form_data >=" & p_FromDate & ""
                p_SQL &= " and A.cm_form_data <=" & p_ToDate & ""
            End If
        End If

        If p_option = "Callhome" Then
            p_SQL &= " select A.CM_CDE "
            p_SQL &= "" & p_FromTable
            p_SQL &= "" & p_JoinTable & " WHERE 1=1 "
            If p_EntireDate = 0 Then
                p_SQL &= " and A.cm_form_data >=" & p_FromDate & ""
                p_SQL &= " and A.cm_form_data <=" & p_ToDate & ""
            End If
        End If

        p_SQL &= p_condition

        ' Prevent Excessive SQL log 
        If xraJob.DBpara = "Oracle" Then
            xraJob.Rand = Rnd()
            p_SQL &= ")WHERE" & xraJob.Rand
            Logger.WriteLog(LogCategory.Trace, "Before Encrypt:" & p_SQL)
            p_SQL = CommonCryptoEngine.EncryptSql(p_SQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Trace, "After Encrypt:" & p_SQL)
        End If

        p_Table = xraJob.sqlDataTable(p_SQL, xraJob.DBpara)
        p_ds.Tables.Add(p_Table)
        Return p_ds
    End Function

End Class
