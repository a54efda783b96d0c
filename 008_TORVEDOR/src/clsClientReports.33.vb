' Builds SQL text for two client reports by joining fixed fragments read from StringResources with
' the caller's from and to dates, and returns that text for the caller to run. The beneficiary
' report is one straight run of fragments, while the auto email and SMS log report first builds a
' filter condition and then wraps it through getcommondetailsquery before adding three more
' fragment blocks. Both methods end with the same optional step: when gcKSINSQL matches a resource
' value, a random number is appended to the query, the plain text is logged, the query is
' encrypted with CommonCryptoEngine.EncryptSql, and the result is logged too.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Returns the beneficiary details query for a date range, or its encrypted form when gcKSINSQL
    ''' matches the resource value checked at the end.
    ''' </summary>
    Public Function getBeneficiaryDetails(ByVal p_cFromDate As String, _
                                 ByVal p_cTodate As String, _
                                 ByVal p_cUserId As String, _
                                 ByVal p_cUserPassword As String, _
                                 ByVal p_cDatabaseString As String, _
                                 Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lbOpen As Boolean = False
        Dim lcQuery As String = ""
        ' Single quotes are doubled so each date can sit inside a quoted SQL literal without
        ' ending it early; for example a'b becomes a''b, so three characters become four.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")
        ' The query body is a fixed sequence of resource fragments, and the order of the
        ' ReadString calls is the order of the SQL clauses, so reordering these lines changes the
        ' statement.
        lcQuery = StringResources.ReadString(874664)
        lcQuery = lcQuery & StringResources.ReadString(878808)
        lcQuery = lcQuery & StringResources.ReadString(878915)
        lcQuery = lcQuery & StringResources.ReadString(878952)
        lcQuery = lcQuery & StringResources.ReadString(878989)
        lcQuery = lcQuery & StringResources.ReadString(879026)
        lcQuery = lcQuery & StringResources.ReadString(879071)
        lcQuery = lcQuery & StringResources.ReadString(879110)
        lcQuery = lcQuery & StringResources.ReadString(879145)
        lcQuery = lcQuery & StringResources.ReadString(879174)
        lcQuery = lcQuery & StringResources.ReadString(879219)
        lcQuery = lcQuery & StringResources.ReadString(879262)
        lcQuery = lcQuery & StringResources.ReadString(879357)
        ' The from date and then the to date are wrapped between an opening fragment and the
        ' shared closing fragment 638031, which makes the date range the last filter of the
        ' statement.
        lcQuery = lcQuery & StringResources.ReadString(878424) & p_cFromDate & StringResources.ReadString(638031)
        lcQuery = lcQuery & StringResources.ReadString(878618) & p_cTodate & StringResources.ReadString(638031)

        ' The query stays plain unless the caller passes gcKSINSQL equal to resource 2143; with
        ' Nothing or any other value the text is returned as built.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd gives a Single at or above zero and below one, and it is stored in the class
            ' field _randomSuffix before being appended as text, for example 0.7055475 after the
            ' fragment from resource 2146.
            _randomSuffix = Rnd()
            lcQuery = lcQuery & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcQuery)
            ' The full text, suffix included, is logged before encryption and again afterwards, so
            ' the log keeps both the readable and the encrypted form of the same query.
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcQuery)
        End If

        ' The result is always a string; only the gcKSINSQL check decides whether it is plain SQL
        ' or the output of EncryptSql.
        Return lcQuery
    End Function
    ''' <summary>
    ''' Returns the auto email and SMS log query for a date range, with the same optional random
    ''' suffix and encryption step as getBeneficiaryDetails.
    ''' </summary>
    Public Function getAutoEmailSMSLog(ByVal p_nMenuindex As Int32, _
                                   ByVal p_cFilename As String, _
                                   ByVal p_cOutputoption As String, _
                                   ByVal p_cFromDate As String, _
                                   ByVal p_cTodate As String, _
                                   ByVal p_nEntireClient As Int32, _
                                   ByVal p_cClientSelection As String, _
                                   ByVal p_cClientFrom As String, _
                                   ByVal p_cClientTo As String, _
                                   ByVal p_cUdsstr As String, _
                                   ByVal p_cUdscond As String, _
                                   ByVal p_cReportcond As String, _
                                   ByRef p_option As String, _
                                   ByVal p_cCondition As String, _
                                   ByVal p_cLocalOutput As String, _
                                   ByVal p_cServeroutput As String, _
                                   ByVal p_CheckState As String, _
                                   ByVal p_cUserId As String, _
                                   ByVal p_cUserPassword As String, _
                                   ByVal p_cDatabaseString As String, _
                                   Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcQuery As String = ""
        Dim lcGroupCondition As String = ""
        Dim lcCondition As String = ""
        Dim lbOpen As Boolean = False
        ' Both dates are quote-doubled here once, before they are placed into the condition and
        ' into each of the three query blocks below.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")
        ' The loop runs exactly twice, and the passes must keep this order: pass 0 only builds
        ' lcCondition, and pass 1 builds lcQuery using that finished condition.
        For nCounter As Integer = 0 To 1

            ' The condition ends with the from and to date bounds, using fragments 637988 and
            ' 638222 around the dates and 879993 between them, the same pattern each query block
            ' repeats.
            If nCounter = 0 Then
                lcCondition = lcCondition & StringResources.ReadString(879511)
                lcCondition = lcCondition & StringResources.ReadString(879683)
                lcCondition = lcCondition & StringResources.ReadString(879835)
                lcCondition = lcCondition & StringResources.ReadString(637988) & p_cFromDate & StringResources.ReadString(638031)
                lcCondition = lcCondition & StringResources.ReadString(879993)
                lcCondition = lcCondition & StringResources.ReadString(638222) & p_cTodate & StringResources.ReadString(638031)
            Else
                ' lcQuery is cleared on the second pass, so the query text is built from scratch
                ' on that pass alone.
                lcQuery = ""
                lcQuery = StringResources.ReadString(213818)
                ' getcommondetailsquery receives the condition from pass 0 between fragments
                ' 213831 and 41541, so the common details part is filtered by the same date range
                ' as the blocks that follow.
                lcQuery = lcQuery & StringResources.ReadString(213831) & getcommondetailsquery(False, lcCondition, True) & StringResources.ReadString(41541)
                lcQuery = lcQuery & StringResources.ReadString(880149)
                lcQuery = lcQuery & StringResources.ReadString(880349)
                lcQuery = lcQuery & StringResources.ReadString(880450)
                lcQuery = lcQuery & StringResources.ReadString(880547)
                lcQuery = lcQuery & StringResources.ReadString(880646)
                lcQuery = lcQuery & StringResources.ReadString(880745)
                lcQuery = lcQuery & StringResources.ReadString(880848)
                lcQuery = lcQuery & StringResources.ReadString(880943)
                lcQuery = lcQuery & StringResources.ReadString(881038)
                lcQuery = lcQuery & StringResources.ReadString(881125)
                lcQuery = lcQuery & StringResources.ReadString(881353)
                lcQuery = lcQuery & StringResources.ReadString(881458)
                lcQuery = lcQuery & StringResources.ReadString(881686)
                lcQuery = lcQuery & StringResources.ReadString(881769)
                lcQuery = lcQuery & StringResources.ReadString(881870)
                lcQuery = lcQuery & StringResources.ReadString(881963)
                lcQuery = lcQuery & StringResources.ReadString(212096)
                lcQuery = lcQuery & StringResources.ReadString(882109)
                lcQuery = lcQuery & StringResources.ReadString(882265)
                lcQuery = lcQuery & StringResources.ReadString(882324)
                lcQuery = lcQuery & StringResources.ReadString(882476)
                lcQuery = lcQuery & StringResources.ReadString(882603)
                lcQuery = lcQuery & StringResources.ReadString(882680)
                lcQuery = lcQuery & StringResources.ReadString(882842)
                lcQuery = lcQuery & StringResources.ReadString(882919)
                lcQuery = lcQuery & StringResources.ReadString(883081)
                lcQuery = lcQuery & StringResources.ReadString(883299)
                lcQuery = lcQuery & StringResources.ReadString(883491)
                lcQuery = lcQuery & StringResources.ReadString(883554)
                lcQuery = lcQuery & StringResources.ReadString(883647)
                ' The first block closes with its own copy of the date range filter, so each block
                ' limits its rows to the same dates on its own.
                lcQuery = lcQuery & StringResources.ReadString(637988) & p_cFromDate & StringResources.ReadString(638031)
                lcQuery = lcQuery & StringResources.ReadString(879993)
                lcQuery = lcQuery & StringResources.ReadString(638222) & p_cTodate & StringResources.ReadString(638031)

                ' A second block starts here and repeats many of the first block's fragments, such
                ' as 880547 through 880943 and 881353 through 881769, with different fragments in
                ' between.
                lcQuery = lcQuery & StringResources.ReadString(867574)
                lcQuery = lcQuery & StringResources.ReadString(883801)
                lcQuery = lcQuery & StringResources.ReadString(883904)
                lcQuery = lcQuery & StringResources.ReadString(883959)
                lcQuery = lcQuery & StringResources.ReadString(880547)
                lcQuery = lcQuery & StringResources.ReadString(880646)
                lcQuery = lcQuery & StringResources.ReadString(880745)
                lcQuery = lcQuery & StringResources.ReadString(880848)
                lcQuery = lcQuery & StringResources.ReadString(880943)
                lcQuery = lcQuery & StringResources.ReadString(884004)
                lcQuery = lcQuery & StringResources.ReadString(884049)
                lcQuery = lcQuery & StringResources.ReadString(881353)
                lcQuery = lcQuery & StringResources.ReadString(881458)
                lcQuery = lcQuery & StringResources.ReadString(881686)
                lcQuery = lcQuery & StringResources.ReadString(881769)
                lcQuery = lcQuery & StringResources.ReadString(884158)
                lcQuery = lcQuery & StringResources.ReadString(881963)
                lcQuery = lcQuery & StringResources.ReadString(593907)
                lcQuery = lcQuery & StringResources.ReadString(884249)
                lcQuery = lcQuery & StringResources.ReadString(594667)
                lcQuery = lcQuery & StringResources.ReadString(884409)
                lcQuery = lcQuery & StringResources.ReadString(884569)
                lcQuery = lcQuery & StringResources.ReadString(884658)
                lcQuery = lcQuery & StringResources.ReadString(637988) & p_cFromDate & StringResources.ReadString(638031)
                lcQuery = lcQuery & StringResources.ReadString(879993)
                lcQuery = lcQuery & StringResources.ReadString(638222) & p_cTodate & StringResources.ReadString(638031)

                ' The third block begins here and again ends with the date range, but it puts
                ' 879835 before the bounds, as the pass 0 condition does.
                lcQuery = lcQuery & StringResources.ReadString(788754)
                lcQuery = lcQuery & StringResources.ReadString(884814)
                lcQuery = lcQuery & StringResources.ReadString(883904)
                lcQuery = lcQuery & StringResources.ReadString(883959)
                lcQuery = lcQuery & StringResources.ReadString(884929)
                lcQuery = lcQuery & StringResources.ReadString(884972)
                lcQuery = lcQuery & StringResources.ReadString(880745)
                lcQuery = lcQuery & StringResources.ReadString(880848)
                lcQuery = lcQuery & StringResources.ReadString(880943)
                lcQuery = lcQuery & StringResources.ReadString(881038)
                lcQuery = lcQuery & StringResources.ReadString(885015)
                lcQuery = lcQuery & StringResources.ReadString(881353)
                lcQuery = lcQuery & StringResources.ReadString(881458)
                lcQuery = lcQuery & StringResources.ReadString(881686)
                lcQuery = lcQuery & StringResources.ReadString(881769)
                lcQuery = lcQuery & StringResources.ReadString(885241)
                lcQuery = lcQuery & StringResources.ReadString(885344)
                lcQuery = lcQuery & StringResources.ReadString(885469)
                lcQuery = lcQuery & StringResources.ReadString(885651)
                lcQuery = lcQuery & StringResources.ReadString(879835)
                lcQuery = lcQuery & StringResources.ReadString(637988) & p_cFromDate & StringResources.ReadString(638031)
                lcQuery = lcQuery & StringResources.ReadString(879993)
                ' Only this last to date is closed with 885716 rather than 638031, and fragments
                ' 885821 and 886025 then complete the statement, so these three lines must stay
                ' together and in order.
                lcQuery = lcQuery & StringResources.ReadString(638222) & p_cTodate & StringResources.ReadString(885716)
                lcQuery = lcQuery & StringResources.ReadString(885821)
                lcQuery = lcQuery & StringResources.ReadString(886025)
            End If

        Next
        ' The tail step matches getBeneficiaryDetails: the flag test, random suffix, logging
        ' before and after, and encryption with the key read from resource 2184.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            lcQuery = lcQuery & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcQuery)
        End If
        ' The returned text comes from pass 1 of the loop plus any suffix and encryption;
        ' lcCondition appears in it only through the getcommondetailsquery call.
        Return lcQuery

    End Function

End Class
