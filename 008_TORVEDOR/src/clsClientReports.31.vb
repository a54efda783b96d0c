' Builds the SQL text for two client reports by joining numbered fragments read from
' StringResources in a fixed order, and returns that text. getcbtsreport1 also splices the
' caller's from and to values into its text after doubling their single quotes. Both methods end
' with the same optional step: when gcKSINSQL matches a resource string, a random suffix is
' appended, and the text is logged, encrypted with CommonCryptoEngine.EncryptSql and logged again.
' Beyond locals, the only state written is _randomSuffix, which each encrypting call overwrites,
' along with Logger's debug output.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Returns the query text for this report, either plain or, when gcKSINSQL selects it,
    ''' encrypted with a random suffix added. No caller value is placed in this text, so every call
    ''' without encryption returns the same string.
    ''' </summary>
    Public Function getldccmtomilesrpt(ByVal p_cUserId As String, _
                                         ByVal p_cUserPassword As String, _
                                         ByVal p_cDatabaseString As String, _
                                         Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lEncryptSP As Boolean = False
        ' Starts empty so that the first fragment becomes the start of the query text.
        Dim mSQL As String = ""
        ' Each fragment is appended with no separator in between, so any spacing between SQL
        ' tokens must already sit inside the fragments, and changing their order changes the
        ' statement.
        mSQL = mSQL & StringResources.ReadString(846896)
        mSQL = mSQL & StringResources.ReadString(847013)
        mSQL = mSQL & StringResources.ReadString(847134)
        mSQL = mSQL & StringResources.ReadString(847247)
        mSQL = mSQL & StringResources.ReadString(847364)
        mSQL = mSQL & StringResources.ReadString(847479)
        mSQL = mSQL & StringResources.ReadString(847542)
        mSQL = mSQL & StringResources.ReadString(847609)
        mSQL = mSQL & StringResources.ReadString(847863)
        mSQL = mSQL & StringResources.ReadString(847995)
        mSQL = mSQL & StringResources.ReadString(848305)
        mSQL = mSQL & StringResources.ReadString(848414)
        mSQL = mSQL & StringResources.ReadString(848505)
        mSQL = mSQL & StringResources.ReadString(848600)
        mSQL = mSQL & StringResources.ReadString(848701)
        mSQL = mSQL & StringResources.ReadString(848812)
        mSQL = mSQL & StringResources.ReadString(848879)
        mSQL = mSQL & StringResources.ReadString(848972)
        mSQL = mSQL & StringResources.ReadString(849077)
        mSQL = mSQL & StringResources.ReadString(849186)
        mSQL = mSQL & StringResources.ReadString(849307)
        mSQL = mSQL & StringResources.ReadString(849441)
        mSQL = mSQL & StringResources.ReadString(849566)
        mSQL = mSQL & StringResources.ReadString(849728)
        mSQL = mSQL & StringResources.ReadString(849860)
        mSQL = mSQL & StringResources.ReadString(849963)
        mSQL = mSQL & StringResources.ReadString(850072)
        mSQL = mSQL & StringResources.ReadString(850177)
        mSQL = mSQL & StringResources.ReadString(850262)
        mSQL = mSQL & StringResources.ReadString(850369)
        mSQL = mSQL & StringResources.ReadString(850476)
        mSQL = mSQL & StringResources.ReadString(850583)
        mSQL = mSQL & StringResources.ReadString(850696)
        mSQL = mSQL & StringResources.ReadString(850813)
        mSQL = mSQL & StringResources.ReadString(850955)
        mSQL = mSQL & StringResources.ReadString(851095)
        mSQL = mSQL & StringResources.ReadString(851220)
        mSQL = mSQL & StringResources.ReadString(851376)
        mSQL = mSQL & StringResources.ReadString(851483)
        mSQL = mSQL & StringResources.ReadString(851582)
        mSQL = mSQL & StringResources.ReadString(851679)
        mSQL = mSQL & StringResources.ReadString(851776)
        mSQL = mSQL & StringResources.ReadString(851839)
        mSQL = mSQL & StringResources.ReadString(851938)
        mSQL = mSQL & StringResources.ReadString(852094)
        mSQL = mSQL & StringResources.ReadString(852159)
        mSQL = mSQL & StringResources.ReadString(852319)
        mSQL = mSQL & StringResources.ReadString(852382)
        mSQL = mSQL & StringResources.ReadString(852540)
        mSQL = mSQL & StringResources.ReadString(852678)
        mSQL = mSQL & StringResources.ReadString(852745)
        mSQL = mSQL & StringResources.ReadString(852907)
        mSQL = mSQL & StringResources.ReadString(853049)
        mSQL = mSQL & StringResources.ReadString(853181)
        mSQL = mSQL & StringResources.ReadString(853349)
        mSQL = mSQL & StringResources.ReadString(853414)
        mSQL = mSQL & StringResources.ReadString(853564)
        mSQL = mSQL & StringResources.ReadString(853629)
        mSQL = mSQL & StringResources.ReadString(853779)

        ' With the default Nothing, VB's string = compares the argument as empty text. Any other
        ' value leaves mSQL untouched, and the plain text is returned.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd yields a Single in the range [0, 1), so CStr gives text such as 0.25. The result
            ' is kept in _randomSuffix, which is declared outside this method, so the latest
            ' call's value replaces any earlier one.
            _randomSuffix = CStr(Rnd())
            ' The suffix is added before encryption, so it is part of the encrypted text.
            mSQL = mSQL & StringResources.ReadString(2146) & _randomSuffix
            ' Logs the full plain query at Debug level before it is encrypted.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & mSQL)
            ' The key text comes from a resource entry, and the same entry is used by both methods
            ' in this class.
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, StringResources.ReadString(2184))
            ' Logs the encrypted form, so the debug log holds both versions of the same query.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & mSQL)
        End If
        ' The caller gets the encrypted text only when the branch above ran.
        Return mSQL
    End Function

    ''' <summary>
    ''' Builds the report query, limited by the caller's from and to values, and follows the same
    ''' optional encryption path as getldccmtomilesrpt. The two date parameters are placed into the
    ''' text as given, apart from quote doubling, so their format is not checked here.
    ''' </summary>
    Public Function getcbtsreport1(ByVal p_cUserId As String, _
                                             ByVal p_cUserPassword As String, _
                                             ByVal p_cDatabaseString As String, _
                                             ByVal p_cFromDate As String, _
                                             ByVal p_cToDate As String, _
                                             Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lEncryptSP As Boolean = False
        Dim mSQL As String = ""

        ' The fixed part of the query is built from sequential resource keys, with the caller's
        ' values added only at the end.
        mSQL = mSQL & StringResources.ReadString(853874)
        mSQL = mSQL & StringResources.ReadString(854018)
        mSQL = mSQL & StringResources.ReadString(854127)
        mSQL = mSQL & StringResources.ReadString(854230)
        mSQL = mSQL & StringResources.ReadString(854333)
        mSQL = mSQL & StringResources.ReadString(854438)
        mSQL = mSQL & StringResources.ReadString(854541)
        mSQL = mSQL & StringResources.ReadString(854632)
        mSQL = mSQL & StringResources.ReadString(854733)
        mSQL = mSQL & StringResources.ReadString(854836)
        mSQL = mSQL & StringResources.ReadString(854939)
        mSQL = mSQL & StringResources.ReadString(855028)
        mSQL = mSQL & StringResources.ReadString(855352)
        mSQL = mSQL & StringResources.ReadString(855471)
        mSQL = mSQL & StringResources.ReadString(855578)
        mSQL = mSQL & StringResources.ReadString(855673)
        mSQL = mSQL & StringResources.ReadString(855784)
        mSQL = mSQL & StringResources.ReadString(855909)
        mSQL = mSQL & StringResources.ReadString(856014)
        mSQL = mSQL & StringResources.ReadString(856103)
        mSQL = mSQL & StringResources.ReadString(856241)
        mSQL = mSQL & StringResources.ReadString(856381)
        mSQL = mSQL & StringResources.ReadString(856504)
        mSQL = mSQL & StringResources.ReadString(856627)
        mSQL = mSQL & StringResources.ReadString(856738)
        mSQL = mSQL & StringResources.ReadString(856849)
        mSQL = mSQL & StringResources.ReadString(856944)
        mSQL = mSQL & StringResources.ReadString(857045)
        mSQL = mSQL & StringResources.ReadString(857126)
        mSQL = mSQL & StringResources.ReadString(857217)
        mSQL = mSQL & StringResources.ReadString(857262)
        mSQL = mSQL & StringResources.ReadString(857313)
        mSQL = mSQL & StringResources.ReadString(857362)
        mSQL = mSQL & StringResources.ReadString(857423)
        mSQL = mSQL & StringResources.ReadString(857468)
        mSQL = mSQL & StringResources.ReadString(857559)
        mSQL = mSQL & StringResources.ReadString(857630)
        mSQL = mSQL & StringResources.ReadString(857743)
        mSQL = mSQL & StringResources.ReadString(857796)
        mSQL = mSQL & StringResources.ReadString(857849)
        ' This key and the next two fall outside this method's run of nearby keys. They read
        ' fragments whose text may also be read elsewhere.
        mSQL = mSQL & StringResources.ReadString(335891)
        mSQL = mSQL & StringResources.ReadString(586010)
        ' This key is read five times within the method, so the same fragment recurs at several
        ' points in the query.
        mSQL = mSQL & StringResources.ReadString(857900)
        mSQL = mSQL & StringResources.ReadString(567191)
        mSQL = mSQL & StringResources.ReadString(857987)
        mSQL = mSQL & StringResources.ReadString(857900)
        mSQL = mSQL & StringResources.ReadString(858117)
        mSQL = mSQL & StringResources.ReadString(858222)
        mSQL = mSQL & StringResources.ReadString(857900)
        mSQL = mSQL & StringResources.ReadString(858372)
        mSQL = mSQL & StringResources.ReadString(857900)
        mSQL = mSQL & StringResources.ReadString(858463)
        mSQL = mSQL & StringResources.ReadString(857900)
        mSQL = mSQL & StringResources.ReadString(858554)
        mSQL = mSQL & StringResources.ReadString(858645)
        mSQL = mSQL & StringResources.ReadString(858742)
        mSQL = mSQL & StringResources.ReadString(858825)
        mSQL = mSQL & StringResources.ReadString(858928)
        mSQL = mSQL & StringResources.ReadString(859021)
        mSQL = mSQL & StringResources.ReadString(859066)
        mSQL = mSQL & StringResources.ReadString(859175)
        mSQL = mSQL & StringResources.ReadString(859272)
        mSQL = mSQL & StringResources.ReadString(859393)
        mSQL = mSQL & StringResources.ReadString(859496)
        ' Replace doubles every single quote, so a value such as a'b becomes a''b. This keeps the
        ' value inside its quoted SQL literal. The same closing fragment follows both values.
        mSQL = mSQL & StringResources.ReadString(859519) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
        ' Unlike the from value, the to value is appended last, after all fixed fragments and
        ' before any suffix.
        mSQL = mSQL & StringResources.ReadString(859703) & Replace(p_cToDate, "'", "''") & StringResources.ReadString(638031)

        ' Uses the same test as getldccmtomilesrpt, so passing Nothing or any non-matching text
        ' returns the query unencrypted.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = CStr(Rnd())
            mSQL = mSQL & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & mSQL)
            ' The from and to values added above are encrypted together with the rest of the text.
            mSQL = CommonCryptoEngine.EncryptSql(mSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & mSQL)
        End If
        ' Returns either the plain text with both values inserted or its encrypted form.
        Return mSQL
    End Function

End Class
