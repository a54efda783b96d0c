' Builds SQL query text for two reports by joining fixed fragments, read from StringResources by
' numeric key, with values passed in by the caller. Each method doubles single quotes in the
' values it inserts and appends fragments in a fixed order, so moving a line changes the resulting
' SQL. When gcKSINSQL equals 1, both methods append a fresh Rnd value, log the plain text, encrypt
' it with CommonCryptoEngine.EncryptSql and log the encrypted form. Both write the shared
' _randomSuffix member before reading it, so after a call it holds the value drawn by that call.
' Neither method runs the query; both return the text as a string.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

#Region "Reports"
    ''' <summary>
    ''' Returns query text that embeds pcrnumber three times between four fixed fragments. It
    ''' returns encrypted text instead when gcKSINSQL equals 1.
    ''' </summary>
    Public Function getfrmRefreshAudit(ByVal pcrnumber As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim cVSQL As String = ""
        Dim VTable As DataTable
        VTable = New DataTable()
        ' Doubling each single quote keeps a quote inside the value from ending the SQL string
        ' literal early; for example "AB'C" becomes "AB''C". This must happen before any
        ' concatenation, because all three insertions reuse the escaped value.
        pcrnumber = Replace(pcrnumber, "'", "''")
        ' Fragment order is 936926, value, 939152, value, 942388, value, 944610. The same escaped
        ' pcrnumber appears in all three slots, so any change to one slot's fragment must still
        ' fit the other two.
        cVSQL = cVSQL + StringResources.ReadString(936926) + pcrnumber + StringResources.ReadString(939152) + pcrnumber + StringResources.ReadString(942388) + pcrnumber + StringResources.ReadString(944610)

        ' gcKSINSQL is a String compared with the number 1, so only a value that converts to 1
        ' selects the encrypted form. Any other value returns the plain text unchanged.
        If gcKSINSQL = 1 Then
            ' Each call takes the next number from Rnd's sequence, so the same query yields
            ' different text, and therefore different encrypted output, from one call to the next.
            _randomSuffix = Rnd()
            cVSQL = cVSQL + StringResources.ReadString(2146) + _randomSuffix
            Logger.WriteLog(LogCategory.TraceAll, StringResources.ReadString(2151) + cVSQL)
            ' The plain text is logged before this step and the encrypted text after it. A
            ' TraceAll log therefore holds both forms of every query built this way.
            cVSQL = CommonCryptoEngine.EncryptSql(cVSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.TraceAll, StringResources.ReadString(2217) + cVSQL)
        End If

        ' Assigning to the function name sets the return value. The function ends right after, so
        ' this is the final result.
        getfrmRefreshAudit = cVSQL
    End Function

    ''' <summary>
    ''' Builds query text for a client details report. p_cCondition is matched in turn against five
    ''' resource strings, and the first match chooses a fixed fragment sequence. p_CheckState
    ''' decides whether a date range is added, and gcKSINSQL decides whether the result is
    ''' encrypted.
    ''' </summary>
    Public Function getCIPClientDetails(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim cVSQL As String = ""
        Dim cClients As String = ""
        Dim bCheck As Boolean = False
        ' Both dates go into quoted literals in the date filter, so their quotes are doubled here,
        ' before any branch uses them. For example, "01'02" becomes "01''02".
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")
        cVSQL = ""

        ' Branches are tested in order, and the first match wins. If p_cCondition matches none of
        ' the five keys, cVSQL stays empty: the method returns "" or, with gcKSINSQL equal to 1,
        ' an encrypted string that holds only the random suffix.
        If p_cCondition = StringResources.ReadString(944735) Then
            cVSQL = cVSQL + StringResources.ReadString(944770)
            cVSQL = cVSQL + StringResources.ReadString(944914)
            cVSQL = cVSQL + StringResources.ReadString(945023)
            cVSQL = cVSQL + StringResources.ReadString(945187)
            cVSQL = cVSQL + StringResources.ReadString(945333)
            cVSQL = cVSQL + StringResources.ReadString(945426)
            cVSQL = cVSQL + StringResources.ReadString(945519)
            cVSQL = cVSQL + StringResources.ReadString(945655)
            cVSQL = cVSQL + StringResources.ReadString(945752)
            cVSQL = cVSQL + StringResources.ReadString(945863)
            cVSQL = cVSQL + StringResources.ReadString(945993)
            cVSQL = cVSQL + StringResources.ReadString(946123)
            cVSQL = cVSQL + StringResources.ReadString(946224)
            cVSQL = cVSQL + StringResources.ReadString(946351)
            cVSQL = cVSQL + StringResources.ReadString(946585)
            cVSQL = cVSQL + StringResources.ReadString(946801)
            cVSQL = cVSQL + StringResources.ReadString(947119)
            cVSQL = cVSQL + StringResources.ReadString(947277)
            cVSQL = cVSQL + StringResources.ReadString(947521)
            cVSQL = cVSQL + StringResources.ReadString(947616)
            cVSQL = cVSQL + StringResources.ReadString(212096)
            cVSQL = cVSQL + StringResources.ReadString(947764)
            cVSQL = cVSQL + StringResources.ReadString(947916)
            cVSQL = cVSQL + StringResources.ReadString(947979)
            cVSQL = cVSQL + StringResources.ReadString(948135)
            cVSQL = cVSQL + StringResources.ReadString(948196)
            cVSQL = cVSQL + StringResources.ReadString(948346)
            cVSQL = cVSQL + StringResources.ReadString(948506)
            cVSQL = cVSQL + StringResources.ReadString(948605)
            ' The date range is added only when p_CheckState equals resource 615637. Otherwise the
            ' query runs over all dates and both date arguments are ignored.
            If p_CheckState = StringResources.ReadString(615637) Then
                cVSQL = cVSQL + StringResources.ReadString(948708)
                ' The from date sits between fragments 615774 and 602436, and the to date between
                ' 615952 and 616009. All five branches reuse these keys, so editing them changes
                ' every date filter.
                cVSQL = cVSQL + StringResources.ReadString(615774) + p_cFromDate + StringResources.ReadString(602436)
                cVSQL = cVSQL + StringResources.ReadString(948846)
                cVSQL = cVSQL + StringResources.ReadString(615952) + p_cTodate + StringResources.ReadString(616009)
            End If

        ElseIf p_cCondition = StringResources.ReadString(948973) Then
            ' This branch shares most fragments with the first but leaves out 945187, and it adds
            ' 949018, 328649, 564104, 949328, 949401 and 949555 in the places shown. Editing a
            ' shared key affects every branch that uses it.
            cVSQL = cVSQL + StringResources.ReadString(944770)
            cVSQL = cVSQL + StringResources.ReadString(944914)
            cVSQL = cVSQL + StringResources.ReadString(945023)
            cVSQL = cVSQL + StringResources.ReadString(945333)
            cVSQL = cVSQL + StringResources.ReadString(945426)
            cVSQL = cVSQL + StringResources.ReadString(945519)
            cVSQL = cVSQL + StringResources.ReadString(945655)
            cVSQL = cVSQL + StringResources.ReadString(945752)
            cVSQL = cVSQL + StringResources.ReadString(945863)
            cVSQL = cVSQL + StringResources.ReadString(945993)
            cVSQL = cVSQL + StringResources.ReadString(946123)
            cVSQL = cVSQL + StringResources.ReadString(946224)
            cVSQL = cVSQL + StringResources.ReadString(946351)
            cVSQL = cVSQL + StringResources.ReadString(946585)
            cVSQL = cVSQL + StringResources.ReadString(949018)
            cVSQL = cVSQL + StringResources.ReadString(947119)
            cVSQL = cVSQL + StringResources.ReadString(947277)
            cVSQL = cVSQL + StringResources.ReadString(328649)
            cVSQL = cVSQL + StringResources.ReadString(564104)
            cVSQL = cVSQL + StringResources.ReadString(947616)
            cVSQL = cVSQL + StringResources.ReadString(212096)
            cVSQL = cVSQL + StringResources.ReadString(947764)
            cVSQL = cVSQL + StringResources.ReadString(948135)
            cVSQL = cVSQL + StringResources.ReadString(948196)
            cVSQL = cVSQL + StringResources.ReadString(949328)
            cVSQL = cVSQL + StringResources.ReadString(947979)
            cVSQL = cVSQL + StringResources.ReadString(949401)
            cVSQL = cVSQL + StringResources.ReadString(949555)
            cVSQL = cVSQL + StringResources.ReadString(948605)
            If p_CheckState = StringResources.ReadString(615637) Then
                cVSQL = cVSQL + StringResources.ReadString(948708)
                cVSQL = cVSQL + StringResources.ReadString(615774) + p_cFromDate + StringResources.ReadString(602436)
                cVSQL = cVSQL + StringResources.ReadString(948846)
                cVSQL = cVSQL + StringResources.ReadString(615952) + p_cTodate + StringResources.ReadString(616009)
            End If

        ElseIf p_cCondition = StringResources.ReadString(949652) Then
            ' Like the first branch, this one omits 945187 and uses 196183 where the first uses
            ' 212096. It ends with 949681 and 949740 before the shared closing fragment 948605.
            cVSQL = cVSQL + StringResources.ReadString(944770)
            cVSQL = cVSQL + StringResources.ReadString(944914)
            cVSQL = cVSQL + StringResources.ReadString(945023)
            cVSQL = cVSQL + StringResources.ReadString(945333)
            cVSQL = cVSQL + StringResources.ReadString(945426)
            cVSQL = cVSQL + StringResources.ReadString(945519)
            cVSQL = cVSQL + StringResources.ReadString(945655)
            cVSQL = cVSQL + StringResources.ReadString(945752)
            cVSQL = cVSQL + StringResources.ReadString(945863)
            cVSQL = cVSQL + StringResources.ReadString(945993)
            cVSQL = cVSQL + StringResources.ReadString(946123)
            cVSQL = cVSQL + StringResources.ReadString(946224)
            cVSQL = cVSQL + StringResources.ReadString(946351)
            cVSQL = cVSQL + StringResources.ReadString(946585)
            cVSQL = cVSQL + StringResources.ReadString(946801)
            cVSQL = cVSQL + StringResources.ReadString(947119)
            cVSQL = cVSQL + StringResources.ReadString(947277)
            cVSQL = cVSQL + StringResources.ReadString(947521)
            cVSQL = cVSQL + StringResources.ReadString(947616)
            cVSQL = cVSQL + StringResources.ReadString(196183)
            cVSQL = cVSQL + StringResources.ReadString(947764)
            cVSQL = cVSQL + StringResources.ReadString(949681)
            cVSQL = cVSQL + StringResources.ReadString(948196)
            cVSQL = cVSQL + StringResources.ReadString(949740)
            cVSQL = cVSQL + StringResources.ReadString(948605)
            If p_CheckState = StringResources.ReadString(615637) Then
                cVSQL = cVSQL + StringResources.ReadString(948708)
                cVSQL = cVSQL + StringResources.ReadString(615774) + p_cFromDate + StringResources.ReadString(602436)
                cVSQL = cVSQL + StringResources.ReadString(948846)
                cVSQL = cVSQL + StringResources.ReadString(615952) + p_cTodate + StringResources.ReadString(616009)
            End If

        ElseIf p_cCondition = StringResources.ReadString(949870) Then
            ' This sequence shares no fragments with the other four branches, and it uses its own
            ' date lead-ins, 952428 and 952568. Changes made to the shared fragments therefore
            ' never reach it.
            cVSQL = cVSQL + StringResources.ReadString(949899)
            cVSQL = cVSQL + StringResources.ReadString(950006)
            cVSQL = cVSQL + StringResources.ReadString(950125)
            cVSQL = cVSQL + StringResources.ReadString(950244)
            cVSQL = cVSQL + StringResources.ReadString(950367)
            cVSQL = cVSQL + StringResources.ReadString(950490)
            cVSQL = cVSQL + StringResources.ReadString(950658)
            cVSQL = cVSQL + StringResources.ReadString(950826)
            cVSQL = cVSQL + StringResources.ReadString(951012)
            cVSQL = cVSQL + StringResources.ReadString(951196)
            cVSQL = cVSQL + StringResources.ReadString(951344)
            cVSQL = cVSQL + StringResources.ReadString(951492)
            cVSQL = cVSQL + StringResources.ReadString(951640)
            cVSQL = cVSQL + StringResources.ReadString(951786)
            cVSQL = cVSQL + StringResources.ReadString(951918)
            cVSQL = cVSQL + StringResources.ReadString(952092)
            cVSQL = cVSQL + StringResources.ReadString(952161)
            cVSQL = cVSQL + StringResources.ReadString(952329)
            If p_CheckState = StringResources.ReadString(615637) Then
                ' Same date pattern as the other branches, but with this branch's own lead-in
                ' fragments; the from and to values are wrapped by the same shared keys.
                cVSQL = cVSQL + StringResources.ReadString(952428)
                cVSQL = cVSQL + StringResources.ReadString(615774) + p_cFromDate + StringResources.ReadString(602436)
                cVSQL = cVSQL + StringResources.ReadString(952568)
                cVSQL = cVSQL + StringResources.ReadString(615952) + p_cTodate + StringResources.ReadString(616009)
            End If

        ElseIf p_cCondition = StringResources.ReadString(952698) Then
            ' This branch adds 952719 and 952814 among the common opening fragments and closes
            ' with its own run from 952899 to 954202. Its date filter uses lead-ins 954307 and
            ' 954439.
            cVSQL = cVSQL + StringResources.ReadString(944770)
            cVSQL = cVSQL + StringResources.ReadString(944914)
            cVSQL = cVSQL + StringResources.ReadString(945023)
            cVSQL = cVSQL + StringResources.ReadString(945333)
            cVSQL = cVSQL + StringResources.ReadString(952719)
            cVSQL = cVSQL + StringResources.ReadString(945426)
            cVSQL = cVSQL + StringResources.ReadString(945519)
            cVSQL = cVSQL + StringResources.ReadString(952814)
            cVSQL = cVSQL + StringResources.ReadString(945752)
            cVSQL = cVSQL + StringResources.ReadString(945863)
            cVSQL = cVSQL + StringResources.ReadString(945993)
            cVSQL = cVSQL + StringResources.ReadString(946123)
            cVSQL = cVSQL + StringResources.ReadString(946224)
            cVSQL = cVSQL + StringResources.ReadString(946351)
            cVSQL = cVSQL + StringResources.ReadString(946585)
            cVSQL = cVSQL + StringResources.ReadString(946801)
            cVSQL = cVSQL + StringResources.ReadString(947119)
            cVSQL = cVSQL + StringResources.ReadString(952899)
            cVSQL = cVSQL + StringResources.ReadString(953145)
            cVSQL = cVSQL + StringResources.ReadString(953258)
            cVSQL = cVSQL + StringResources.ReadString(953371)
            cVSQL = cVSQL + StringResources.ReadString(328649)
            cVSQL = cVSQL + StringResources.ReadString(564104)
            cVSQL = cVSQL + StringResources.ReadString(947616)
            cVSQL = cVSQL + StringResources.ReadString(948135)
            cVSQL = cVSQL + StringResources.ReadString(953454)
            cVSQL = cVSQL + StringResources.ReadString(821361)
            cVSQL = cVSQL + StringResources.ReadString(953606)
            cVSQL = cVSQL + StringResources.ReadString(953760)
            cVSQL = cVSQL + StringResources.ReadString(953829)
            cVSQL = cVSQL + StringResources.ReadString(953979)
            cVSQL = cVSQL + StringResources.ReadString(954050)
            cVSQL = cVSQL + StringResources.ReadString(954202)
            If p_CheckState = StringResources.ReadString(615637) Then
                ' The lead-in fragments here are unique to this branch, while the keys wrapping
                ' each date are the ones shared across all branches.
                cVSQL = cVSQL + StringResources.ReadString(954307)
                cVSQL = cVSQL + StringResources.ReadString(615774) + p_cFromDate + StringResources.ReadString(602436)
                cVSQL = cVSQL + StringResources.ReadString(954439)
                cVSQL = cVSQL + StringResources.ReadString(615952) + p_cTodate + StringResources.ReadString(616009)
            End If
        End If
        ' This runs after whichever branch matched, or after none. So the suffix and encryption
        ' also apply to an empty query, as noted above.
        If gcKSINSQL = 1 Then
            _randomSuffix = Rnd()
            cVSQL = cVSQL + StringResources.ReadString(2146) + _randomSuffix
            Logger.WriteLog(LogCategory.TraceAll, StringResources.ReadString(2151) + cVSQL)
            ' The key argument comes from resource 2184, the same key getfrmRefreshAudit uses.
            ' Output from both methods is therefore encrypted with one key.
            cVSQL = CommonCryptoEngine.EncryptSql(cVSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.TraceAll, StringResources.ReadString(2217) + cVSQL)
        End If
        ' Returns the plain or encrypted text. The caller cannot tell which from the return type
        ' alone and must track the gcKSINSQL value it passed.
        getCIPClientDetails = cVSQL
    End Function

#End Region
End Class
