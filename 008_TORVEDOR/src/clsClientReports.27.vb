' Builds the SQL text for three client reports by joining fixed fragments read from
' StringResources by numeric ID, optionally adding a date range, and optionally encrypting the
' result. The functions only assemble and return a string; nothing here runs it. The first two
' functions add their date bounds only when p_CheckState matches resource 615637, and they double
' single quotes in those bounds before splicing them in. When gcKSINSQL matches resource 2143, a
' function appends a random number, logs, passes the text through CommonCryptoEngine.EncryptSql
' and logs again, storing the number in the shared class field _randomSuffix.
Option Strict Off
Option Explicit On

Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports
    ''' <summary>
    ''' Returns one SQL string made of 22 fixed fragments, an optional from/to date clause and one
    ''' closing fragment, in that order, encrypted or plain depending on gcKSINSQL.
    ''' </summary>
    Function getComAuditRptutiUSERLIST(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_CheckState As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional gcKSINSQL As String = Nothing) As String

        Dim cSql As String = ""
        Dim gcSql As String = ""
        Dim loDBExt As Boolean = False

        gcSql = ""

        ' Fragments are joined with no separator between them, so any spacing or punctuation must
        ' already be inside each resource string; reordering these lines changes the statement.
        gcSql = gcSql & StringResources.ReadString(784202)
        gcSql = gcSql & StringResources.ReadString(784277)
        gcSql = gcSql & StringResources.ReadString(784360)
        gcSql = gcSql & StringResources.ReadString(784443)
        gcSql = gcSql & StringResources.ReadString(784538)
        gcSql = gcSql & StringResources.ReadString(784633)
        gcSql = gcSql & StringResources.ReadString(784785)
        gcSql = gcSql & StringResources.ReadString(784866)
        gcSql = gcSql & StringResources.ReadString(785008)
        gcSql = gcSql & StringResources.ReadString(785097)
        gcSql = gcSql & StringResources.ReadString(785196)
        gcSql = gcSql & StringResources.ReadString(785376)
        gcSql = gcSql & StringResources.ReadString(785528)
        gcSql = gcSql & StringResources.ReadString(785674)
        gcSql = gcSql & StringResources.ReadString(785834)
        gcSql = gcSql & StringResources.ReadString(786010)
        gcSql = gcSql & StringResources.ReadString(786190)
        gcSql = gcSql & StringResources.ReadString(786374)
        gcSql = gcSql & StringResources.ReadString(786566)
        gcSql = gcSql & StringResources.ReadString(786722)
        gcSql = gcSql & StringResources.ReadString(786807)
        gcSql = gcSql & StringResources.ReadString(786880)

        ' The date range is added only on an exact match with resource 615637; any other value,
        ' including Nothing, leaves the query without date bounds.
        If p_CheckState = StringResources.ReadString(615637) Then
            ' Each single quote in a bound is doubled before it is placed between the prefix and
            ' suffix fragments, so an input like ab'c is inserted as ab''c.
            gcSql = gcSql & StringResources.ReadString(786941) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
            gcSql = gcSql & StringResources.ReadString(787119) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(190196)
        End If

        ' Appended after the optional date clause, so this fragment closes the statement whether
        ' or not the dates were added.
        gcSql = gcSql & StringResources.ReadString(787293)

        ' When the optional argument is omitted it is Nothing and is compared as such; only a
        ' match with resource 2143 leads to encryption, otherwise the plain text is returned.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd yields a Single in the range 0 to under 1; it is written to a field on the
            ' instance, so any of the three functions called later on the same object overwrites
            ' it.
            _randomSuffix = Rnd()
            ' The Single is turned into text by the & operator using the current culture, so a
            ' value of 0.5 is appended as 0.5 or 0,5. Because Rnd usually gives a new value per
            ' call, identical inputs produce different text.
            gcSql = gcSql & StringResources.ReadString(2146) & _randomSuffix
            ' Logged before encryption, so this entry holds the readable statement including the
            ' suffix.
            Logger.WriteLog(LogCategory.Execution, StringResources.ReadString(2151) & gcSql)
            ' The plain statement is replaced, so the caller receives only the value returned by
            ' EncryptSql.
            gcSql = CommonCryptoEngine.EncryptSql(gcSql, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.Execution, StringResources.ReadString(2217) & gcSql)
        End If
        Return gcSql

    End Function

    ''' <summary>
    ''' Builds a statement of four segments, each a run of fixed fragments followed by its own
    ''' optional date clause, with fragment 788754 placed between consecutive segments; several
    ''' fragments such as 787558, 787673 and 787902 recur in every segment.
    ''' </summary>
    Function getComAuditRptutiUSERGroupProfile(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_CheckState As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional gcKSINSQL As String = Nothing) As String

        Dim cSql As String = ""
        Dim gcSql As String = ""
        Dim loDBExt As Boolean = False

        gcSql = gcSql & StringResources.ReadString(787362)
        gcSql = gcSql & StringResources.ReadString(787467)
        gcSql = gcSql & StringResources.ReadString(787558)
        gcSql = gcSql & StringResources.ReadString(787673)
        gcSql = gcSql & StringResources.ReadString(787760)
        gcSql = gcSql & StringResources.ReadString(787853)
        gcSql = gcSql & StringResources.ReadString(787902)
        gcSql = gcSql & StringResources.ReadString(788094)
        gcSql = gcSql & StringResources.ReadString(788183)
        gcSql = gcSql & StringResources.ReadString(788308)
        gcSql = gcSql & StringResources.ReadString(788393)

        ' Each of the first three segments applies the same date test independently, so with the
        ' check off all four segments lose their bounds together.
        If p_CheckState = StringResources.ReadString(615637) Then
            gcSql = gcSql & StringResources.ReadString(788464) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
            ' The to-date here closes with fragment 188047 rather than 190196, which differs from
            ' the from-date line and from the fourth segment, so the two suffixes are not
            ' interchangeable.
            gcSql = gcSql & StringResources.ReadString(788610) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(188047)
        End If

        ' Fragment 788754 is added whether or not the date clause ran, so the join between
        ' segments is always present.
        gcSql = gcSql & StringResources.ReadString(788754)
        gcSql = gcSql & StringResources.ReadString(788775)
        gcSql = gcSql & StringResources.ReadString(788840)
        gcSql = gcSql & StringResources.ReadString(788889)
        gcSql = gcSql & StringResources.ReadString(787558)
        gcSql = gcSql & StringResources.ReadString(787673)
        gcSql = gcSql & StringResources.ReadString(788994)
        gcSql = gcSql & StringResources.ReadString(787853)
        gcSql = gcSql & StringResources.ReadString(787902)
        gcSql = gcSql & StringResources.ReadString(789085)
        gcSql = gcSql & StringResources.ReadString(789186)
        gcSql = gcSql & StringResources.ReadString(789324)

        ' Same date clause as the first segment, repeated because each segment carries its own
        ' bounds.
        If p_CheckState = StringResources.ReadString(615637) Then
            gcSql = gcSql & StringResources.ReadString(788464) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
            gcSql = gcSql & StringResources.ReadString(788610) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(188047)
        End If

        gcSql = gcSql & StringResources.ReadString(788754)
        gcSql = gcSql & StringResources.ReadString(789409)
        gcSql = gcSql & StringResources.ReadString(789488)
        gcSql = gcSql & StringResources.ReadString(787558)
        gcSql = gcSql & StringResources.ReadString(787673)
        gcSql = gcSql & StringResources.ReadString(788994)
        gcSql = gcSql & StringResources.ReadString(789577)
        gcSql = gcSql & StringResources.ReadString(787902)
        gcSql = gcSql & StringResources.ReadString(788094)
        gcSql = gcSql & StringResources.ReadString(789622)
        gcSql = gcSql & StringResources.ReadString(789747)
        gcSql = gcSql & StringResources.ReadString(788393)

        ' Third segment's date clause, identical to the first two.
        If p_CheckState = StringResources.ReadString(615637) Then
            gcSql = gcSql & StringResources.ReadString(788464) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
            gcSql = gcSql & StringResources.ReadString(788610) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(188047)
        End If

        ' Last separator; the fourth segment that follows uses different date fragments.
        gcSql = gcSql & StringResources.ReadString(788754)
        gcSql = gcSql & StringResources.ReadString(789832)
        gcSql = gcSql & StringResources.ReadString(788889)
        gcSql = gcSql & StringResources.ReadString(787558)
        gcSql = gcSql & StringResources.ReadString(787673)
        gcSql = gcSql & StringResources.ReadString(788994)
        gcSql = gcSql & StringResources.ReadString(789577)
        gcSql = gcSql & StringResources.ReadString(787902)
        gcSql = gcSql & StringResources.ReadString(789909)
        gcSql = gcSql & StringResources.ReadString(790012)
        gcSql = gcSql & StringResources.ReadString(790152)

        ' The fourth segment's bounds use fragments 790239 and 790381, both closed with 190196,
        ' and nothing is appended after them, so the statement ends with the date clause when the
        ' check is on.
        If p_CheckState = StringResources.ReadString(615637) Then
            gcSql = gcSql & StringResources.ReadString(790239) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
            gcSql = gcSql & StringResources.ReadString(790381) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(190196)
        End If

        ' Same encryption step as the first function; it sees the full four-segment text, dates
        ' included.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            gcSql = gcSql & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.Execution, StringResources.ReadString(2151) & gcSql)
            gcSql = CommonCryptoEngine.EncryptSql(gcSql, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.Execution, StringResources.ReadString(2217) & gcSql)
        End If

        ' Returns either the plain statement or its encrypted form.
        Return gcSql
    End Function

    ''' <summary>
    ''' Takes no p_CheckState and applies no date range, so its output depends only on gcKSINSQL and
    ''' the random suffix; the text is built in cSql rather than gcSql.
    ''' </summary>
    Function getComRptutiUSERGroupProfile(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional gcKSINSQL As String = Nothing) As String

        Dim cSql As String = ""
        Dim gcSql As String = ""
        Dim loDBExt As Boolean = False

        cSql = ""
        ' Fragment 790523 appears here and again further down, and the run 790610 to 791068 is
        ' repeated later, so the statement reuses these pieces in more than one place.
        cSql = cSql & StringResources.ReadString(790523)
        cSql = cSql & StringResources.ReadString(790610)
        cSql = cSql & StringResources.ReadString(790679)
        cSql = cSql & StringResources.ReadString(790811)
        cSql = cSql & StringResources.ReadString(790938)
        cSql = cSql & StringResources.ReadString(791068)
        cSql = cSql & StringResources.ReadString(791198)
        cSql = cSql & StringResources.ReadString(791356)
        cSql = cSql & StringResources.ReadString(791371)
        cSql = cSql & StringResources.ReadString(791436)
        cSql = cSql & StringResources.ReadString(791483)
        cSql = cSql & StringResources.ReadString(791510)
        cSql = cSql & StringResources.ReadString(791593)
        cSql = cSql & StringResources.ReadString(791664)
        cSql = cSql & StringResources.ReadString(791791)
        cSql = cSql & StringResources.ReadString(791872)
        cSql = cSql & StringResources.ReadString(791895)
        cSql = cSql & StringResources.ReadString(792022)
        cSql = cSql & StringResources.ReadString(792087)
        cSql = cSql & StringResources.ReadString(792172)
        cSql = cSql & StringResources.ReadString(792275)
        ' Reuses fragment 788393, which the second function also places before its date clauses.
        cSql = cSql & StringResources.ReadString(788393)
        cSql = cSql & StringResources.ReadString(792386)
        cSql = cSql & StringResources.ReadString(792455)
        cSql = cSql & StringResources.ReadString(792500)
        cSql = cSql & StringResources.ReadString(792549)
        cSql = cSql & StringResources.ReadString(792582)
        cSql = cSql & StringResources.ReadString(792629)
        cSql = cSql & StringResources.ReadString(792676)
        cSql = cSql & StringResources.ReadString(792775)
        ' Repeat of the earlier run beginning with 790610; changing one of these shared resources
        ' changes both places in this statement.
        cSql = cSql & StringResources.ReadString(790610)
        cSql = cSql & StringResources.ReadString(790679)
        cSql = cSql & StringResources.ReadString(790811)
        cSql = cSql & StringResources.ReadString(790938)
        cSql = cSql & StringResources.ReadString(791068)
        cSql = cSql & StringResources.ReadString(792870)
        cSql = cSql & StringResources.ReadString(792911)
        cSql = cSql & StringResources.ReadString(792952)
        cSql = cSql & StringResources.ReadString(793073)
        cSql = cSql & StringResources.ReadString(793134)
        cSql = cSql & StringResources.ReadString(793205)
        cSql = cSql & StringResources.ReadString(793266)
        cSql = cSql & StringResources.ReadString(176368)
        cSql = cSql & StringResources.ReadString(793373)
        cSql = cSql & StringResources.ReadString(793505)
        cSql = cSql & StringResources.ReadString(793578)
        cSql = cSql & StringResources.ReadString(793643)
        cSql = cSql & StringResources.ReadString(793777)
        cSql = cSql & StringResources.ReadString(793872)
        cSql = cSql & StringResources.ReadString(793939)
        ' Second use of fragment 790523, the same piece that opens the statement.
        cSql = cSql & StringResources.ReadString(790523)
        cSql = cSql & StringResources.ReadString(793962)
        cSql = cSql & StringResources.ReadString(793997)
        cSql = cSql & StringResources.ReadString(794038)
        cSql = cSql & StringResources.ReadString(794077)
        cSql = cSql & StringResources.ReadString(794120)
        cSql = cSql & StringResources.ReadString(794163)
        cSql = cSql & StringResources.ReadString(794208)
        cSql = cSql & StringResources.ReadString(794247)
        cSql = cSql & StringResources.ReadString(794332)

        ' Encryption step operating on cSql, the variable this function builds its text in.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            cSql = cSql & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.Execution, StringResources.ReadString(2151) & cSql)
            cSql = CommonCryptoEngine.EncryptSql(cSql, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.Execution, StringResources.ReadString(2217) & cSql)
        End If
        ' Returns cSql, which holds either the plain statement or the value from EncryptSql.
        Return cSql

    End Function

End Class
