' Builds long query strings by joining text fragments read from StringResources by numeric ID, and
' can encrypt the finished text before returning it. Each public method chooses a fragment
' sequence, mostly by tnAngleselection, and splices in caller values after passing them through
' EscapeSqlValue. Every method then runs the same closing step: when gcksinsql matches resource
' 2143 it appends resource 2146 and a random number, logs the text, encrypts it with
' CommonCryptoEngine.EncryptSql and logs the result. The methods only build and log text; nothing
' here runs the query. The only state kept between calls is RandomNum, which each encrypting call
' overwrites, and one clsClientReports instance that getClientStauas uses.
Imports CCMService.Common
Imports Resources

''' <summary>
''' Each instance carries its own RandomNum and its own clsClientReports object. A caller that wants
''' the random value used in an encrypted query must read it from the same instance that built the
''' query.
''' </summary>
Public Class clsDashboard
    ''' <summary>
    ''' Created together with the instance and used only in case 2 of getClientStauas. That case
    ''' embeds the text returned by getcommondetailsquery into its query. Every other method ignores
    ''' this field, but it is still constructed for every clsDashboard.
    ''' </summary>
    Dim loClientReports As New clsClientReports
    ''' <summary>
    ''' Written only inside the encryption branch of the query methods, where it receives the string
    ''' form of Rnd(). A call that skips that branch leaves the value from an earlier call, or "" on
    ''' a fresh instance. Read it straight after the encrypting call you care about, because the
    ''' next encrypting call on this instance replaces it.
    ''' </summary>
    Public RandomNum As String = ""

    ''' <summary>
    ''' Doubles each apostrophe, the usual SQL rule for keeping a quote inside a string literal, and
    ''' changes no other character. For example a'b becomes a''b, and a lone ' becomes ''. Every
    ''' caller string that this class concatenates into a query goes through here first.
    ''' tcNewModifyFlag and tcsingledatabse are only compared and are never appended.
    ''' </summary>
    Private Function EscapeSqlValue(tcValue As String) As String
        ' Nothing comes back as Nothing, not "". Every caller joins the result with &, which
        ' treats Nothing as an empty string, so an omitted optional value adds no characters
        ' between its surrounding fragments.
        If tcValue Is Nothing Then
            Return tcValue
        End If
        Return tcValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns one of two fixed query texts chosen by tnAngleselection, which defaults to 1. It
    ''' takes no filter values, so the only part that changes from call to call is the optional
    ''' encryption suffix.
    ''' </summary>
    Public Function getTotalLabelCount(Optional tnAngleselection As Integer = 1, Optional gcksinsql As String = Nothing) As String
        ' Starting from "" means an unmatched tnAngleselection returns "" rather than Nothing. The
        ' encryption branch can then still append its suffix to that empty text.
        Dim lcquery As String = ""

        ' Case 1 joins 17 fragments and case 2 joins 21. Both cases use 185224, 185321, 185483,
        ' 185556, 185770, 185972, 186085, 186174 and 186344, so editing one of those resources
        ' changes both variants. Any other selection value falls through with no Case Else.
        Select Case tnAngleselection
        Case 1
            ' The plain = starts the text fresh. In this case 185321 and 185845 are each appended
            ' at two positions, so the same text appears twice in the result.
            lcquery = StringResources.ReadString(185129)
            lcquery &= StringResources.ReadString(185224)
            lcquery &= StringResources.ReadString(185321)
            lcquery &= StringResources.ReadString(185360)
            lcquery &= StringResources.ReadString(185483)
            lcquery &= StringResources.ReadString(185556)
            lcquery &= StringResources.ReadString(185321)
            lcquery &= StringResources.ReadString(185645)
            lcquery &= StringResources.ReadString(185770)
            lcquery &= StringResources.ReadString(185845)
            lcquery &= StringResources.ReadString(185972)
            lcquery &= StringResources.ReadString(186085)
            lcquery &= StringResources.ReadString(186174)
            lcquery &= StringResources.ReadString(186217)
            lcquery &= StringResources.ReadString(186344)
            lcquery &= StringResources.ReadString(185845)
            lcquery &= StringResources.ReadString(186419)

        Case 2
            ' Case 2 opens with its own fragment, 186532, instead of 185129. 185321, 186958 and
            ' 186174 each appear twice here. 186696, 186826, 186958, 187092, 187226, 187341,
            ' 187438 and 187543 appear only in this variant.
            lcquery = StringResources.ReadString(186532)
            lcquery &= StringResources.ReadString(185224)
            lcquery &= StringResources.ReadString(185321)
            lcquery &= StringResources.ReadString(186696)
            lcquery &= StringResources.ReadString(185483)
            lcquery &= StringResources.ReadString(185556)
            lcquery &= StringResources.ReadString(185321)
            lcquery &= StringResources.ReadString(186826)
            lcquery &= StringResources.ReadString(185770)
            lcquery &= StringResources.ReadString(186958)
            lcquery &= StringResources.ReadString(185972)
            lcquery &= StringResources.ReadString(186085)
            lcquery &= StringResources.ReadString(186174)
            lcquery &= StringResources.ReadString(187092)
            lcquery &= StringResources.ReadString(186344)
            lcquery &= StringResources.ReadString(186958)
            lcquery &= StringResources.ReadString(187226)
            lcquery &= StringResources.ReadString(187341)
            lcquery &= StringResources.ReadString(186174)
            lcquery &= StringResources.ReadString(187438)
            lcquery &= StringResources.ReadString(187543)

        End Select

        ' Runs only when gcksinsql compares equal to resource 2143 under VB string comparison. For
        ' any other value the plain text is returned unchanged and RandomNum keeps its earlier
        ' value. This same six-line block closes every query method in the class, so a change to
        ' the suffix, the logging or the EncryptSql argument has to be made in each copy.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd() returns a Single that is at least 0 and below 1. Assigning it to the String
            ' field converts it with the current culture: a draw of 0.7055475 is stored as
            ' "0.7055475", or as "0,7055475" under a comma-decimal culture.
            RandomNum = Rnd()
            ' The suffix goes after the whole query: resource 2146 and then the random digits. Two
            ' otherwise identical requests therefore give different plaintexts before encryption.
            ' With an empty lcquery the plaintext is just the 2146 text plus the number.
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            ' This Debug entry, prefixed with resource 2151, is written after the suffix is added
            ' and before encryption. It therefore shows exactly the text that EncryptSql receives.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            ' lcquery is replaced by the output of EncryptSql, with resource 2184 as the second
            ' argument. From here on the method holds only the encrypted form.
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            ' A second Debug entry, prefixed with resource 2217, records the encrypted text. An
            ' encrypting call therefore writes two log lines: the plain text first, then the
            ' encrypted text.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        ' The returned text is the plain query, the encrypted query, or "" when no case matched
        ' and encryption was not requested.
        Return lcquery
    End Function

    ''' <summary>
    ''' Only tnAngleselection 1 produces query text; the date range and two optional filters shape
    ''' it. The declaration has no As clause, so the declared return type is Object. The value
    ''' actually returned is always the String lcquery, so callers may need to convert it.
    ''' </summary>
    Public Function getClientimort(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcimportstatus As String, tcimportoption As String, Optional gcksinsql As String = Nothing)
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                lcquery = If(lcquery, "")
                lcquery &= StringResources.ReadString(187630)
                lcquery &= StringResources.ReadString(187673)
                lcquery &= StringResources.ReadString(187750)
                lcquery &= StringResources.ReadString(187795)
                ' The range is added only when tnDateCriteria is exactly 1; any other value leaves
                ' the dates out completely. Each date is escaped and placed between fragments
                ' 188010 and 188047, with 187854 before the pair and 188082 between the two
                ' bounds. For example, tcFromdate x'y is inserted as x''y. Dates are not parsed or
                ' checked, so they must already be in the form the surrounding fragments expect.
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(187854)
                    ' If tcFromdate or tcTodate is Nothing, the & operator inserts nothing between
                    ' 188010 and 188047. The call does not fail.
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(188082)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' The body after the first date block is fixed text. 187750 appears in both parts
                ' of this query, once before each date block.
                lcquery &= StringResources.ReadString(188238)
                lcquery &= StringResources.ReadString(188287)
                lcquery &= StringResources.ReadString(188312)
                lcquery &= StringResources.ReadString(187750)
                lcquery &= StringResources.ReadString(188389)
                lcquery &= StringResources.ReadString(188446)
                ' The second part gets the same date restriction with the same fragments, so both
                ' parts cover the same range. Changing how the range is written means editing both
                ' blocks.
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(187854)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(188082)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' From 188596 to 189459 the text is fixed. The two import filters attach after
                ' 189459.
                lcquery &= StringResources.ReadString(188596)
                lcquery &= StringResources.ReadString(188647)
                lcquery &= StringResources.ReadString(188758)
                lcquery &= StringResources.ReadString(188811)
                lcquery &= StringResources.ReadString(188884)
                lcquery &= StringResources.ReadString(188941)
                lcquery &= StringResources.ReadString(189026)
                lcquery &= StringResources.ReadString(189065)
                lcquery &= StringResources.ReadString(189104)
                lcquery &= StringResources.ReadString(189240)
                lcquery &= StringResources.ReadString(189281)
                lcquery &= StringResources.ReadString(189342)
                lcquery &= StringResources.ReadString(189459)
                ' A filter is added only when its value is non-blank after Trim. The untrimmed
                ' value is what gets escaped and appended, so " X " is inserted with its spaces.
                ' Trim is called directly on the argument, so passing Nothing here raises
                ' NullReferenceException.
                If tcimportstatus.Trim <> String.Empty Then
                    ' The import-status value sits between fragments 189544 and 13870. 13870 also
                    ' closes the exchange, status and option filters of the other methods.
                    lcquery &= StringResources.ReadString(189544) & EscapeSqlValue(tcimportstatus) & StringResources.ReadString(13870)
                End If
                If tcimportoption.Trim <> String.Empty Then
                    ' The option filter opens with 189619 and is appended after the status filter.
                    ' When both are present they appear in this order, each closed with 13870.
                    lcquery &= StringResources.ReadString(189619) & EscapeSqlValue(tcimportoption) & StringResources.ReadString(13870)
                End If

            ' The empty Case Else makes any other selection return "", or only the encrypted
            ' suffix when encryption is requested.
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Builds text only for tnAngleselection 1. It starts with the five-fragment header and date
    ''' block that getPANValidationdata and getDPUploaddata also use. getOdinstatus, getAAWstatus
    ''' and getFinalstatus share the same header except for its second fragment. It then adds a long
    ''' fixed body and the optional exchange and status filters.
    ''' </summary>
    Public Function getstp(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcExchange As String, tcStatus As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                ' The header fragments are appended with &= to the empty lcquery. The result is
                ' the same as starting fresh.
                lcquery &= StringResources.ReadString(189680)
                lcquery &= StringResources.ReadString(189729)
                lcquery &= StringResources.ReadString(189798)
                lcquery &= StringResources.ReadString(189843)
                lcquery &= StringResources.ReadString(189920)
                ' Same rule as the other date blocks: only tnDateCriteria 1 adds the range. Here
                ' the fragments are 190005 before the pair, 190157 and 190196 around each date,
                ' and 190229 between the bounds. This is a different set from the one
                ' getClientimort uses, so the two families of queries wrap their dates
                ' differently.
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(190005)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(190196)
                    lcquery &= StringResources.ReadString(190229)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcTodate) & StringResources.ReadString(190196)
                End If
                ' 190385 follows the optional date block in every method that opens with 189680.
                ' It marks where the date range ends and the method-specific body begins.
                lcquery &= StringResources.ReadString(190385)
                lcquery &= StringResources.ReadString(190394)
                lcquery &= StringResources.ReadString(190431)
                lcquery &= StringResources.ReadString(190468)
                lcquery &= StringResources.ReadString(190628)
                lcquery &= StringResources.ReadString(190661)
                lcquery &= StringResources.ReadString(190865)
                lcquery &= StringResources.ReadString(191065)
                ' The body from here is four parallel sections. Each section has five
                ' section-specific fragments, then 191814, one more section-specific fragment, and
                ' the shared run 191980, 192057, 192124. The first three sections close with
                ' 192197, 192345 and 192382. The fourth closes with 194800 and 194950, after which
                ' the filters attach.
                lcquery &= StringResources.ReadString(191154)
                lcquery &= StringResources.ReadString(191225)
                lcquery &= StringResources.ReadString(191429)
                lcquery &= StringResources.ReadString(191565)
                lcquery &= StringResources.ReadString(191705)
                lcquery &= StringResources.ReadString(191814)
                lcquery &= StringResources.ReadString(191865)
                lcquery &= StringResources.ReadString(191980)
                lcquery &= StringResources.ReadString(192057)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(192197)
                lcquery &= StringResources.ReadString(192345)
                lcquery &= StringResources.ReadString(192382)
                lcquery &= StringResources.ReadString(192471)
                lcquery &= StringResources.ReadString(192542)
                lcquery &= StringResources.ReadString(192746)
                lcquery &= StringResources.ReadString(192882)
                lcquery &= StringResources.ReadString(193022)
                lcquery &= StringResources.ReadString(191814)
                lcquery &= StringResources.ReadString(193131)
                lcquery &= StringResources.ReadString(191980)
                lcquery &= StringResources.ReadString(192057)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(192197)
                lcquery &= StringResources.ReadString(192345)
                lcquery &= StringResources.ReadString(192382)
                lcquery &= StringResources.ReadString(193246)
                lcquery &= StringResources.ReadString(193319)
                lcquery &= StringResources.ReadString(193523)
                lcquery &= StringResources.ReadString(193659)
                lcquery &= StringResources.ReadString(193799)
                lcquery &= StringResources.ReadString(191814)
                lcquery &= StringResources.ReadString(193908)
                lcquery &= StringResources.ReadString(191980)
                lcquery &= StringResources.ReadString(192057)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(192197)
                lcquery &= StringResources.ReadString(192345)
                lcquery &= StringResources.ReadString(192382)
                lcquery &= StringResources.ReadString(194023)
                lcquery &= StringResources.ReadString(194096)
                lcquery &= StringResources.ReadString(194300)
                lcquery &= StringResources.ReadString(194436)
                lcquery &= StringResources.ReadString(194576)
                lcquery &= StringResources.ReadString(191814)
                lcquery &= StringResources.ReadString(194685)
                lcquery &= StringResources.ReadString(191980)
                lcquery &= StringResources.ReadString(192057)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(194800)
                lcquery &= StringResources.ReadString(194950)
                ' The exchange filter (195049 … 13870) is appended before the status filter
                ' (195090 … 13870). Each is added only when its value is non-blank after Trim, and
                ' both arguments must be non-Nothing because Trim is called on them directly.
                If tcExchange.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195049) & EscapeSqlValue(tcExchange) & StringResources.ReadString(13870)
                End If
                If tcStatus.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195090) & EscapeSqlValue(tcStatus) & StringResources.ReadString(13870)
                End If
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Takes the same parameters as getstp and shares its header, date block, closing fragment
    ''' 194950 and exchange filter. The body between 190385 and 194950 is its own, and its status
    ''' filter opens with a different fragment. Two calls with identical arguments therefore produce
    ''' different queries from the two methods.
    ''' </summary>
    Public Function getPANValidationdata(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcExchange As String, tcStatus As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                lcquery &= StringResources.ReadString(189680)
                lcquery &= StringResources.ReadString(189729)
                lcquery &= StringResources.ReadString(189798)
                lcquery &= StringResources.ReadString(189843)
                lcquery &= StringResources.ReadString(189920)
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(190005)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(190196)
                    lcquery &= StringResources.ReadString(190229)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcTodate) & StringResources.ReadString(190196)
                End If
                lcquery &= StringResources.ReadString(190385)
                ' Unlike the sectioned bodies of getstp and getOdinstatus, this body is almost all
                ' single-use fragments. Only 196244 appears twice. 196754 is also used by
                ' getUCCStauas, so editing that resource changes both queries.
                lcquery &= StringResources.ReadString(195127)
                lcquery &= StringResources.ReadString(195168)
                lcquery &= StringResources.ReadString(195209)
                lcquery &= StringResources.ReadString(195385)
                lcquery &= StringResources.ReadString(195444)
                lcquery &= StringResources.ReadString(195475)
                lcquery &= StringResources.ReadString(195482)
                lcquery &= StringResources.ReadString(195575)
                lcquery &= StringResources.ReadString(195686)
                lcquery &= StringResources.ReadString(195914)
                lcquery &= StringResources.ReadString(196021)
                lcquery &= StringResources.ReadString(196142)
                lcquery &= StringResources.ReadString(196183)
                lcquery &= StringResources.ReadString(196244)
                lcquery &= StringResources.ReadString(196329)
                lcquery &= StringResources.ReadString(196420)
                lcquery &= StringResources.ReadString(196244)
                lcquery &= StringResources.ReadString(196481)
                lcquery &= StringResources.ReadString(196572)
                lcquery &= StringResources.ReadString(196629)
                lcquery &= StringResources.ReadString(196754)
                lcquery &= StringResources.ReadString(196829)
                lcquery &= StringResources.ReadString(196906)
                lcquery &= StringResources.ReadString(196947)
                lcquery &= StringResources.ReadString(197014)
                lcquery &= StringResources.ReadString(197119)
                lcquery &= StringResources.ReadString(197253)
                lcquery &= StringResources.ReadString(194950)
                ' Same exchange filter as getstp: 195049, the escaped value, then 13870, added
                ' only when the value is non-blank after Trim.
                If tcExchange.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195049) & EscapeSqlValue(tcExchange) & StringResources.ReadString(13870)
                End If
                If tcStatus.Trim <> String.Empty Then
                    ' The status filter opens with 197264 instead of the 195090 that getstp,
                    ' getDPUploaddata, getOdinstatus, getAAWstatus and getFinalstatus use for
                    ' tcStatus.
                    lcquery &= StringResources.ReadString(197264) & EscapeSqlValue(tcStatus) & StringResources.ReadString(13870)
                End If
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Uses the shared 189680 header and date block, then a body of four sections, each led by
    ''' 197691. It ends with 200930 followed by the option filter (201025) and status filter
    ''' (195090), the same closing that getOdinstatus and getAAWstatus use.
    ''' </summary>
    Public Function getDPUploaddata(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcOption As String, tcStatus As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                lcquery &= StringResources.ReadString(189680)
                lcquery &= StringResources.ReadString(189729)
                lcquery &= StringResources.ReadString(189798)
                lcquery &= StringResources.ReadString(189843)
                lcquery &= StringResources.ReadString(189920)
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(190005)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(190196)
                    lcquery &= StringResources.ReadString(190229)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcTodate) & StringResources.ReadString(190196)
                End If
                lcquery &= StringResources.ReadString(190385)
                ' 190394 follows 190385 here as it does in getstp, and 197307 is also used by
                ' getAAWstatus. An edit to either resource reaches those methods as well.
                lcquery &= StringResources.ReadString(190394)
                lcquery &= StringResources.ReadString(197307)
                lcquery &= StringResources.ReadString(197340)
                lcquery &= StringResources.ReadString(197502)
                lcquery &= StringResources.ReadString(190628)
                lcquery &= StringResources.ReadString(197543)
                lcquery &= StringResources.ReadString(197582)
                ' Each of the four sections led by 197691 contains the consecutive run 198183,
                ' 192124, 198240 a few fragments later. 192124 is also used by getstp,
                ' getOdinstatus, getAAWstatus and getFinalstatus.
                lcquery &= StringResources.ReadString(197691)
                lcquery &= StringResources.ReadString(197818)
                lcquery &= StringResources.ReadString(197891)
                lcquery &= StringResources.ReadString(198051)
                lcquery &= StringResources.ReadString(198114)
                lcquery &= StringResources.ReadString(198183)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(198240)
                lcquery &= StringResources.ReadString(198382)
                lcquery &= StringResources.ReadString(198467)
                lcquery &= StringResources.ReadString(198641)
                lcquery &= StringResources.ReadString(198758)
                lcquery &= StringResources.ReadString(198799)
                lcquery &= StringResources.ReadString(197691)
                lcquery &= StringResources.ReadString(197818)
                lcquery &= StringResources.ReadString(198912)
                lcquery &= StringResources.ReadString(199096)
                lcquery &= StringResources.ReadString(198114)
                lcquery &= StringResources.ReadString(198183)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(198240)
                lcquery &= StringResources.ReadString(198382)
                lcquery &= StringResources.ReadString(198467)
                lcquery &= StringResources.ReadString(199228)
                lcquery &= StringResources.ReadString(192345)
                lcquery &= StringResources.ReadString(199345)
                lcquery &= StringResources.ReadString(197691)
                lcquery &= StringResources.ReadString(199454)
                lcquery &= StringResources.ReadString(199531)
                lcquery &= StringResources.ReadString(199703)
                lcquery &= StringResources.ReadString(199810)
                lcquery &= StringResources.ReadString(198183)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(198240)
                lcquery &= StringResources.ReadString(198382)
                lcquery &= StringResources.ReadString(198467)
                lcquery &= StringResources.ReadString(198758)
                lcquery &= StringResources.ReadString(200002)
                lcquery &= StringResources.ReadString(197691)
                lcquery &= StringResources.ReadString(200109)
                lcquery &= StringResources.ReadString(200184)
                lcquery &= StringResources.ReadString(200362)
                lcquery &= StringResources.ReadString(200481)
                lcquery &= StringResources.ReadString(198183)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(198240)
                lcquery &= StringResources.ReadString(200671)
                lcquery &= StringResources.ReadString(200754)
                ' 200930 ends the body. The optional filters are appended straight after it.
                lcquery &= StringResources.ReadString(200930)
                ' The option filter opens with 201025 and comes before the status filter. As
                ' elsewhere, a value is added only when it is non-blank after Trim, and a Nothing
                ' argument raises NullReferenceException at the Trim call.
                If tcOption.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(201025) & EscapeSqlValue(tcOption) & StringResources.ReadString(13870)
                End If
                If tcStatus.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195090) & EscapeSqlValue(tcStatus) & StringResources.ReadString(13870)
                End If
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Its header differs from getstp's only in the second fragment, 201062 instead of 189729;
    ''' getAAWstatus and getFinalstatus make the same swap. After the date block comes a short
    ''' preamble and then ten sections. Each section starts with 201954, followed by its own
    ''' fragment and the shared run 202193, 202248, 202361, 202436, 192124.
    ''' </summary>
    Public Function getOdinstatus(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcOption As String, tcStatus As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                lcquery &= StringResources.ReadString(189680)
                lcquery &= StringResources.ReadString(201062)
                lcquery &= StringResources.ReadString(189798)
                lcquery &= StringResources.ReadString(189843)
                lcquery &= StringResources.ReadString(189920)
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(190005)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(190196)
                    lcquery &= StringResources.ReadString(190229)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcTodate) & StringResources.ReadString(190196)
                End If
                lcquery &= StringResources.ReadString(190385)
                lcquery &= StringResources.ReadString(201161)
                lcquery &= StringResources.ReadString(201198)
                lcquery &= StringResources.ReadString(201233)
                lcquery &= StringResources.ReadString(201397)
                lcquery &= StringResources.ReadString(201440)
                lcquery &= StringResources.ReadString(201473)
                lcquery &= StringResources.ReadString(201586)
                lcquery &= StringResources.ReadString(201653)
                lcquery &= StringResources.ReadString(201837)
                ' The first nine sections continue with 202505 after the shared run; the tenth
                ' ends with 207433 and then 200930. The joint after the first section is 192345.
                ' After sections two to six it is 203241 then 203286, and after sections seven to
                ' nine it is 205958 then 203286. Three section-specific fragments follow each
                ' joint before the next 201954.
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(202086)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(192345)
                lcquery &= StringResources.ReadString(202653)
                lcquery &= StringResources.ReadString(202766)
                lcquery &= StringResources.ReadString(202833)
                lcquery &= StringResources.ReadString(203017)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(203134)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(203241)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(203407)
                lcquery &= StringResources.ReadString(203476)
                lcquery &= StringResources.ReadString(203664)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(203785)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(203241)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(203896)
                lcquery &= StringResources.ReadString(203965)
                lcquery &= StringResources.ReadString(204153)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(204274)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(203241)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(204385)
                lcquery &= StringResources.ReadString(204452)
                lcquery &= StringResources.ReadString(204644)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(204771)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(203241)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(204886)
                lcquery &= StringResources.ReadString(204957)
                lcquery &= StringResources.ReadString(205161)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(205303)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(203241)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(205430)
                lcquery &= StringResources.ReadString(205497)
                lcquery &= StringResources.ReadString(205697)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(205835)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(205958)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(206005)
                lcquery &= StringResources.ReadString(206082)
                lcquery &= StringResources.ReadString(206284)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(206424)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(205958)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(206549)
                lcquery &= StringResources.ReadString(206618)
                lcquery &= StringResources.ReadString(206812)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(206942)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(202505)
                lcquery &= StringResources.ReadString(205958)
                lcquery &= StringResources.ReadString(203286)
                lcquery &= StringResources.ReadString(207059)
                lcquery &= StringResources.ReadString(207126)
                lcquery &= StringResources.ReadString(204644)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(207318)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(202248)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(207433)
                lcquery &= StringResources.ReadString(200930)
                ' Same option and status filters as getDPUploaddata. Each is added only when
                ' non-blank after Trim, and the value is appended untrimmed.
                If tcOption.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(201025) & EscapeSqlValue(tcOption) & StringResources.ReadString(13870)
                End If
                If tcStatus.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195090) & EscapeSqlValue(tcStatus) & StringResources.ReadString(13870)
                End If
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Uses the same 201062 header as getOdinstatus, then four sections. Each section is preceded
    ''' by 207885, two section-specific fragments and 208249. It then starts with 201954, its own
    ''' fragment, 202193, a second fragment of its own, and the fixed 202361, 208594, 192124. The
    ''' first three sections continue with 208661; the fourth ends with 210300 and 200930, followed
    ''' by the option and status filters.
    ''' </summary>
    Public Function getAAWstatus(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcOption As String, tcStatus As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                lcquery &= StringResources.ReadString(189680)
                lcquery &= StringResources.ReadString(201062)
                lcquery &= StringResources.ReadString(189798)
                lcquery &= StringResources.ReadString(189843)
                lcquery &= StringResources.ReadString(189920)
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(190005)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(190196)
                    lcquery &= StringResources.ReadString(190229)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcTodate) & StringResources.ReadString(190196)
                End If
                lcquery &= StringResources.ReadString(190385)
                ' 207585 is shared with getFinalstatus, and 197307 with getDPUploaddata, so
                ' changes to those resources reach three queries.
                lcquery &= StringResources.ReadString(207585)
                lcquery &= StringResources.ReadString(197307)
                lcquery &= StringResources.ReadString(207620)
                lcquery &= StringResources.ReadString(207782)
                lcquery &= StringResources.ReadString(207823)
                lcquery &= StringResources.ReadString(207854)
                lcquery &= StringResources.ReadString(207885)
                lcquery &= StringResources.ReadString(207986)
                lcquery &= StringResources.ReadString(208059)
                lcquery &= StringResources.ReadString(208249)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(208370)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(208483)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(208594)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(208661)
                lcquery &= StringResources.ReadString(208807)
                lcquery &= StringResources.ReadString(208846)
                lcquery &= StringResources.ReadString(207885)
                lcquery &= StringResources.ReadString(208879)
                lcquery &= StringResources.ReadString(208948)
                lcquery &= StringResources.ReadString(208249)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(209134)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(209243)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(208594)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(208661)
                lcquery &= StringResources.ReadString(205958)
                lcquery &= StringResources.ReadString(208846)
                lcquery &= StringResources.ReadString(207885)
                lcquery &= StringResources.ReadString(209350)
                lcquery &= StringResources.ReadString(209415)
                lcquery &= StringResources.ReadString(208249)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(209597)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(209702)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(208594)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(208661)
                lcquery &= StringResources.ReadString(203241)
                lcquery &= StringResources.ReadString(208846)
                lcquery &= StringResources.ReadString(207885)
                lcquery &= StringResources.ReadString(209805)
                lcquery &= StringResources.ReadString(209880)
                lcquery &= StringResources.ReadString(208249)
                lcquery &= StringResources.ReadString(201954)
                lcquery &= StringResources.ReadString(210072)
                lcquery &= StringResources.ReadString(202193)
                lcquery &= StringResources.ReadString(210187)
                lcquery &= StringResources.ReadString(202361)
                lcquery &= StringResources.ReadString(208594)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(210300)
                lcquery &= StringResources.ReadString(200930)
                If tcOption.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(201025) & EscapeSqlValue(tcOption) & StringResources.ReadString(13870)
                End If
                If tcStatus.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195090) & EscapeSqlValue(tcStatus) & StringResources.ReadString(13870)
                End If
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' The shortest of the queries with the 201062 header. After the date block it adds nine fixed
    ''' fragments and then only a status filter; there is no option parameter. 201473, 202436 and
    ''' 192124 also appear in getOdinstatus, and 207585 in getAAWstatus.
    ''' </summary>
    Public Function getFinalstatus(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcStatus As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Select Case tnAngleselection
            Case 1
                lcquery &= StringResources.ReadString(189680)
                lcquery &= StringResources.ReadString(201062)
                lcquery &= StringResources.ReadString(189798)
                lcquery &= StringResources.ReadString(189843)
                lcquery &= StringResources.ReadString(189920)
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(190005)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(190196)
                    lcquery &= StringResources.ReadString(190229)
                    lcquery &= StringResources.ReadString(190157) & EscapeSqlValue(tcTodate) & StringResources.ReadString(190196)
                End If
                lcquery &= StringResources.ReadString(190385)
                lcquery &= StringResources.ReadString(207585)
                lcquery &= StringResources.ReadString(210448)
                lcquery &= StringResources.ReadString(201473)
                lcquery &= StringResources.ReadString(210606)
                lcquery &= StringResources.ReadString(202436)
                lcquery &= StringResources.ReadString(192124)
                lcquery &= StringResources.ReadString(210790)
                lcquery &= StringResources.ReadString(210940)
                ' A status value that is blank after Trim adds no filter. A Nothing value raises
                ' NullReferenceException at the Trim call.
                If tcStatus.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(195090) & EscapeSqlValue(tcStatus) & StringResources.ReadString(13870)
                End If
            Case Else
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Three variants chosen by tnAngleselection, each made of two or more similar parts. There is
    ''' no Case Else, so any other selection returns "" or only the encrypted suffix. tcactype is
    ''' read only in case 2, and tcfirm and tcsingledatabse only in case 3; other cases ignore them.
    ''' </summary>
    Public Function getClientStauas(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcNewModifyFlag As String, tcfirm As String, tcsingledatabse As String, Optional tcactype As String = Nothing, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        ' Filled only in case 2. It holds the date-range text that is passed to
        ' getcommondetailsquery.
        Dim lcNewModifyFlagQuery As String = ""
        ' Holds one of two resource fragments chosen from tcNewModifyFlag. Every date block in
        ' this method and in getUCCStauas wraps it between 212834 and either 212911 (from bound)
        ' or 212980 (to bound). Most blocks set it just before use; one block in case 3 reuses the
        ' value set by an earlier block.
        Dim lcinnerquery As String = ""
        Select Case tnAngleselection
            Case 1
                ' 211037 through 211465 open every part of cases 1 and 2. Editing those resources
                ' changes all four parts.
                lcquery &= StringResources.ReadString(211037)
                lcquery &= StringResources.ReadString(211146)
                lcquery &= StringResources.ReadString(211257)
                lcquery &= StringResources.ReadString(211368)
                lcquery &= StringResources.ReadString(211465)
                ' The two case-1 parts differ in only two places: 211564 here versus 213068 in the
                ' second part, and the last fragment before the date block, 212675 versus 213266.
                ' 212256 appears three times in each part.
                lcquery &= StringResources.ReadString(211564)
                lcquery &= StringResources.ReadString(211760)
                lcquery &= StringResources.ReadString(211829)
                lcquery &= StringResources.ReadString(211920)
                lcquery &= StringResources.ReadString(212007)
                lcquery &= StringResources.ReadString(212096)
                lcquery &= StringResources.ReadString(212159)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212339)
                lcquery &= StringResources.ReadString(212406)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212507)
                lcquery &= StringResources.ReadString(212574)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212675)
                ' Runs only when tnDateCriteria is 1. tcNewModifyFlag equal to resource 23648
                ' selects 212770, and any other value selects 212807. When the range is skipped,
                ' the flag has no effect in case 1.
                If tnDateCriteria = 1 Then
                    If tcNewModifyFlag = StringResources.ReadString(23648) Then
                        lcinnerquery = StringResources.ReadString(212770)
                    Else
                        lcinnerquery = StringResources.ReadString(212807)
                    End If
                    ' Each bound takes two appends. The from bound is 212834, lcinnerquery and
                    ' 212911, then the escaped date inside 188010/188047; the to bound uses 212980
                    ' instead of 212911. With dates D1 and D2 the text reads
                    ' 212834+F+212911+188010+D1+188047 and then 212834+F+212980+188010+D2+188047,
                    ' where F is the chosen fragment.
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' 213049 joins the two parts. The second part repeats the same date restriction,
                ' so both parts cover the same range.
                lcquery &= StringResources.ReadString(213049)
                lcquery &= StringResources.ReadString(211037)
                lcquery &= StringResources.ReadString(211146)
                lcquery &= StringResources.ReadString(211257)
                lcquery &= StringResources.ReadString(211368)
                lcquery &= StringResources.ReadString(211465)
                lcquery &= StringResources.ReadString(213068)
                lcquery &= StringResources.ReadString(211760)
                lcquery &= StringResources.ReadString(211829)
                lcquery &= StringResources.ReadString(211920)
                lcquery &= StringResources.ReadString(212007)
                lcquery &= StringResources.ReadString(212096)
                lcquery &= StringResources.ReadString(212159)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212339)
                lcquery &= StringResources.ReadString(212406)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212507)
                lcquery &= StringResources.ReadString(212574)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(213266)
                If tnDateCriteria = 1 Then
                    If tcNewModifyFlag = StringResources.ReadString(23648) Then
                        lcinnerquery = StringResources.ReadString(212770)
                    Else
                        lcinnerquery = StringResources.ReadString(212807)
                    End If
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
            ' Case 2 first builds lcNewModifyFlagQuery from the two dates without checking
            ' tnDateCriteria. It passes that text to getcommondetailsquery and puts the returned
            ' text at the front of the query. It then adds two parts shaped like those of case 1,
            ' each with a tcactype filter, and their date blocks do depend on tnDateCriteria.
            Case 2

                ' The flag is read here, outside any tnDateCriteria check, so in case 2
                ' lcinnerquery is set even when the later date blocks are skipped.
                If tcNewModifyFlag = StringResources.ReadString(23648) Then
                    lcinnerquery = StringResources.ReadString(212770)
                Else
                    lcinnerquery = StringResources.ReadString(212807)
                End If
                lcNewModifyFlagQuery &= StringResources.ReadString(213359)
                ' These bounds use their own fragments: 213480, 213535 and 213618 for the from
                ' date, and 213651, 213698 and 213781 for the to date, not the 188010/188047 pair.
                ' If a date is Nothing, nothing is inserted between its fragments.
                lcNewModifyFlagQuery &= StringResources.ReadString(213480) & lcinnerquery & StringResources.ReadString(213535) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(213618)
                lcNewModifyFlagQuery &= StringResources.ReadString(213651) & lcinnerquery & StringResources.ReadString(213698) & EscapeSqlValue(tcTodate) & StringResources.ReadString(213781)

                lcquery = StringResources.ReadString(213818)
                ' The text returned by getcommondetailsquery is inserted as it is, without
                ' EscapeSqlValue, between 213831 and 41541. The object is the instance-level
                ' loClientReports, so repeated calls reuse one clsClientReports.
                lcquery &= StringResources.ReadString(213831) & loClientReports.getcommondetailsquery(False, lcNewModifyFlagQuery, True) & StringResources.ReadString(41541)

                lcquery &= StringResources.ReadString(211037)
                lcquery &= StringResources.ReadString(211146)
                lcquery &= StringResources.ReadString(211257)
                lcquery &= StringResources.ReadString(211368)
                lcquery &= StringResources.ReadString(211465)
                ' Where case 1 had one differing fragment, the first part here has 213870 and
                ' 213987 and the second has 214255 and 214370. Both parts add 214034, 214089 and
                ' 212256 before the tcactype filter.
                lcquery &= StringResources.ReadString(213870)
                lcquery &= StringResources.ReadString(213987)
                lcquery &= StringResources.ReadString(211760)
                lcquery &= StringResources.ReadString(211829)
                lcquery &= StringResources.ReadString(211920)
                lcquery &= StringResources.ReadString(212007)
                lcquery &= StringResources.ReadString(212096)
                lcquery &= StringResources.ReadString(212159)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212339)
                lcquery &= StringResources.ReadString(212406)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212507)
                lcquery &= StringResources.ReadString(212574)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(214034)
                lcquery &= StringResources.ReadString(214089)
                lcquery &= StringResources.ReadString(212256)
                ' tcactype is optional. When it is omitted, EscapeSqlValue returns Nothing and the
                ' filter is still emitted with nothing between 214178 and 41541. The first part
                ' closes this filter with 41541 and the second with 214427. There is no blank
                ' check, unlike the Trim-guarded filters.
                lcquery &= StringResources.ReadString(214178) & EscapeSqlValue(tcactype) & StringResources.ReadString(41541)
                If tnDateCriteria = 1 Then
                    If tcNewModifyFlag = StringResources.ReadString(23648) Then
                        lcinnerquery = StringResources.ReadString(212770)
                    Else
                        lcinnerquery = StringResources.ReadString(212807)
                    End If
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' 213049 joins the two case-2 parts as it does in case 1.
                lcquery &= StringResources.ReadString(213049)
                lcquery &= StringResources.ReadString(211037)
                lcquery &= StringResources.ReadString(211146)
                lcquery &= StringResources.ReadString(211257)
                lcquery &= StringResources.ReadString(211368)
                lcquery &= StringResources.ReadString(211465)
                lcquery &= StringResources.ReadString(214255)
                lcquery &= StringResources.ReadString(214370)
                lcquery &= StringResources.ReadString(211760)
                lcquery &= StringResources.ReadString(211829)
                lcquery &= StringResources.ReadString(211920)
                lcquery &= StringResources.ReadString(212007)
                lcquery &= StringResources.ReadString(212096)
                lcquery &= StringResources.ReadString(212159)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212339)
                lcquery &= StringResources.ReadString(212406)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(212507)
                lcquery &= StringResources.ReadString(212574)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(214034)
                lcquery &= StringResources.ReadString(214089)
                lcquery &= StringResources.ReadString(212256)
                lcquery &= StringResources.ReadString(214178) & EscapeSqlValue(tcactype) & StringResources.ReadString(214427)
                If tnDateCriteria = 1 Then
                    If tcNewModifyFlag = StringResources.ReadString(23648) Then
                        lcinnerquery = StringResources.ReadString(212770)
                    Else
                        lcinnerquery = StringResources.ReadString(212807)
                    End If
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If

            ' The largest variant: a long series of repeated blocks, then a part controlled by
            ' tcsingledatabse and tcfirm, then further sections. It contains three date blocks,
            ' and the middle one depends on lcinnerquery set by the first.
            Case 3
                lcquery &= StringResources.ReadString(214434)
                lcquery &= StringResources.ReadString(214479)
                lcquery &= StringResources.ReadString(214578)
                lcquery &= StringResources.ReadString(214609)
                lcquery &= StringResources.ReadString(214736)
                lcquery &= StringResources.ReadString(214859)
                lcquery &= StringResources.ReadString(214944)
                lcquery &= StringResources.ReadString(214991)
                lcquery &= StringResources.ReadString(215026)
                lcquery &= StringResources.ReadString(215109)
                ' From here there are 24 blocks. Each block is 215164, then 215203 (the first
                ' eight blocks) or 218037 (the remaining sixteen), then a fragment that mostly
                ' repeats in consecutive pairs of blocks, then 215549 and a block-specific
                ' fragment. The fixed run 215728, 215735, 215784, 215835, 215878, 215921 follows,
                ' and one more fragment closes the block.
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(215373)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(215594)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(215966)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(215373)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(216045)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(216179)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(216252)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(216428)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(216562)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(216252)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(216641)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(216775)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(216848)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(216959)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(217095)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(217172)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(217350)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(217449)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(217520)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(217631)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(217767)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(215203)
                lcquery &= StringResources.ReadString(217520)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(217844)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(217943)
                ' 218014 comes right before this block and again before a later block, marking the
                ' two points where the series has an extra fragment between blocks.
                lcquery &= StringResources.ReadString(218014)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(218169)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(218333)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(218471)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(218169)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(218550)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(218688)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(218761)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(218925)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(219063)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(218761)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(219142)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(219280)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(219353)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(219517)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(219659)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(219353)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(219738)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(219880)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(219953)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(220117)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(220259)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(219953)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(220338)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(220480)
                lcquery &= StringResources.ReadString(218014)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(220553)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(220715)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(220851)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(220553)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(220928)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(221064)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(221135)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(221299)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(221441)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(221135)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(221524)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(221666)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(221743)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(221905)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(222043)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(221743)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(222122)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(222260)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(222333)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(222491)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                lcquery &= StringResources.ReadString(222627)
                lcquery &= StringResources.ReadString(215164)
                lcquery &= StringResources.ReadString(218037)
                lcquery &= StringResources.ReadString(222333)
                lcquery &= StringResources.ReadString(215549)
                lcquery &= StringResources.ReadString(222710)
                lcquery &= StringResources.ReadString(215728)
                lcquery &= StringResources.ReadString(215735)
                lcquery &= StringResources.ReadString(215784)
                lcquery &= StringResources.ReadString(215835)
                lcquery &= StringResources.ReadString(215878)
                lcquery &= StringResources.ReadString(215921)
                ' After the last block, six fixed fragments lead into the part that depends on
                ' tcsingledatabse.
                lcquery &= StringResources.ReadString(222846)
                lcquery &= StringResources.ReadString(222921)
                lcquery &= StringResources.ReadString(222930)
                lcquery &= StringResources.ReadString(223023)
                lcquery &= StringResources.ReadString(223106)
                lcquery &= StringResources.ReadString(223207)
                ' tcsingledatabse equal to resource 223294 selects 223297, and any other value
                ' selects 223346. This is the only place the parameter is read, and exactly one of
                ' the two fragments is emitted.
                If tcsingledatabse = StringResources.ReadString(223294) Then
                    lcquery &= StringResources.ReadString(223297)
                Else
                    lcquery &= StringResources.ReadString(223346)
                End If
                lcquery &= StringResources.ReadString(223431)
                lcquery &= StringResources.ReadString(223540)
                lcquery &= StringResources.ReadString(223665)
                lcquery &= StringResources.ReadString(223106)
                lcquery &= StringResources.ReadString(223768)
                lcquery &= StringResources.ReadString(223865)
                ' tcfirm is the only value closed with fragment 751. It is escaped but has no
                ' blank check, so an empty or Nothing firm still produces the 224011…751 pair with
                ' nothing between them.
                lcquery &= StringResources.ReadString(224011) & EscapeSqlValue(tcfirm) & StringResources.ReadString(751)
                lcquery &= StringResources.ReadString(224098)
                ' The first case-3 date block. Besides adding the range, it sets lcinnerquery,
                ' which the second block further down relies on.
                If tnDateCriteria = 1 Then
                    If tcNewModifyFlag = StringResources.ReadString(23648) Then
                        lcinnerquery = StringResources.ReadString(212770)
                    Else
                        lcinnerquery = StringResources.ReadString(212807)
                    End If
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' The text from 224179 onward is fixed. The run 225312, 225359, 225438, 223768
                ' appears twice below, each time opening a further sub-part.
                lcquery &= StringResources.ReadString(224179)
                lcquery &= StringResources.ReadString(224216)
                lcquery &= StringResources.ReadString(224350)
                lcquery &= StringResources.ReadString(224480)
                lcquery &= StringResources.ReadString(224571)
                lcquery &= StringResources.ReadString(224624)
                lcquery &= StringResources.ReadString(224665)
                lcquery &= StringResources.ReadString(224754)
                lcquery &= StringResources.ReadString(224791)
                lcquery &= StringResources.ReadString(224892)
                lcquery &= StringResources.ReadString(224965)
                lcquery &= StringResources.ReadString(225032)
                lcquery &= StringResources.ReadString(225139)
                lcquery &= StringResources.ReadString(225164)
                lcquery &= StringResources.ReadString(225312)
                lcquery &= StringResources.ReadString(225359)
                lcquery &= StringResources.ReadString(225438)
                lcquery &= StringResources.ReadString(223768)
                lcquery &= StringResources.ReadString(225529)
                lcquery &= StringResources.ReadString(225634)
                lcquery &= StringResources.ReadString(225737)
                lcquery &= StringResources.ReadString(225836)
                lcquery &= StringResources.ReadString(225935)
                lcquery &= StringResources.ReadString(226038)
                lcquery &= StringResources.ReadString(226141)
                lcquery &= StringResources.ReadString(226244)
                lcquery &= StringResources.ReadString(226347)
                lcquery &= StringResources.ReadString(226446)
                lcquery &= StringResources.ReadString(226557)
                lcquery &= StringResources.ReadString(226660)
                lcquery &= StringResources.ReadString(226775)
                lcquery &= StringResources.ReadString(226806)
                lcquery &= StringResources.ReadString(225312)
                lcquery &= StringResources.ReadString(225359)
                lcquery &= StringResources.ReadString(225438)
                lcquery &= StringResources.ReadString(223768)
                lcquery &= StringResources.ReadString(226960)
                lcquery &= StringResources.ReadString(227079)
                lcquery &= StringResources.ReadString(227194)
                lcquery &= StringResources.ReadString(227305)
                lcquery &= StringResources.ReadString(227416)
                lcquery &= StringResources.ReadString(227531)
                lcquery &= StringResources.ReadString(227646)
                lcquery &= StringResources.ReadString(227761)
                lcquery &= StringResources.ReadString(227876)
                lcquery &= StringResources.ReadString(227987)
                lcquery &= StringResources.ReadString(228110)
                lcquery &= StringResources.ReadString(228225)
                lcquery &= StringResources.ReadString(228352)
                ' The next two sections share the run 228500 through 229656, in which 229656
                ' appears three times. Each ends with its own fragment, 230075 or 230304, and then
                ' its date block.
                lcquery &= StringResources.ReadString(228385)
                lcquery &= StringResources.ReadString(228500)
                lcquery &= StringResources.ReadString(228611)
                lcquery &= StringResources.ReadString(228722)
                lcquery &= StringResources.ReadString(228833)
                lcquery &= StringResources.ReadString(228934)
                lcquery &= StringResources.ReadString(229049)
                lcquery &= StringResources.ReadString(229160)
                lcquery &= StringResources.ReadString(229229)
                lcquery &= StringResources.ReadString(229320)
                lcquery &= StringResources.ReadString(229407)
                lcquery &= StringResources.ReadString(229496)
                lcquery &= StringResources.ReadString(229559)
                lcquery &= StringResources.ReadString(229656)
                lcquery &= StringResources.ReadString(229739)
                lcquery &= StringResources.ReadString(229806)
                lcquery &= StringResources.ReadString(229656)
                lcquery &= StringResources.ReadString(229907)
                lcquery &= StringResources.ReadString(229974)
                lcquery &= StringResources.ReadString(229656)
                lcquery &= StringResources.ReadString(230075)
                ' This block does not recompute lcinnerquery; it uses the value set by the first
                ' case-3 date block. Both blocks test the same tnDateCriteria = 1 condition and
                ' tcNewModifyFlag does not change in between, so the fragment matches what a
                ' recompute would choose. Moving or removing the first block would leave
                ' lcinnerquery as "" here.
                If tnDateCriteria = 1 Then
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' 230176 and 230191 separate the two sections that share the 228500 run.
                lcquery &= StringResources.ReadString(230176)
                lcquery &= StringResources.ReadString(230191)
                lcquery &= StringResources.ReadString(228500)
                lcquery &= StringResources.ReadString(228611)
                lcquery &= StringResources.ReadString(228722)
                lcquery &= StringResources.ReadString(228833)
                lcquery &= StringResources.ReadString(228934)
                lcquery &= StringResources.ReadString(229049)
                lcquery &= StringResources.ReadString(229160)
                lcquery &= StringResources.ReadString(229229)
                lcquery &= StringResources.ReadString(229320)
                lcquery &= StringResources.ReadString(229407)
                lcquery &= StringResources.ReadString(229496)
                lcquery &= StringResources.ReadString(229559)
                lcquery &= StringResources.ReadString(229656)
                lcquery &= StringResources.ReadString(229739)
                lcquery &= StringResources.ReadString(229806)
                lcquery &= StringResources.ReadString(229656)
                lcquery &= StringResources.ReadString(229907)
                lcquery &= StringResources.ReadString(229974)
                lcquery &= StringResources.ReadString(229656)
                lcquery &= StringResources.ReadString(230304)
                ' The third date block recomputes lcinnerquery. It gets the same fragment as the
                ' first block because tcNewModifyFlag has not changed.
                If tnDateCriteria = 1 Then
                    If tcNewModifyFlag = StringResources.ReadString(23648) Then
                        lcinnerquery = StringResources.ReadString(212770)
                    Else
                        lcinnerquery = StringResources.ReadString(212807)
                    End If
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
                    lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
                    lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
                End If
                ' 230399 and 230406 close case 3 after its last date block, so no caller value
                ' follows. Cases 1 and 2 instead end on a date block.
                lcquery &= StringResources.ReadString(230399)
                lcquery &= StringResources.ReadString(230406)
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Builds one fixed query whatever tnAngleselection is; the parameter is accepted but never
    ''' read. The only parts that change are the optional date range, the tcNewModifyFlag choice
    ''' inside it, and the encryption suffix.
    ''' </summary>
    Public Function getUCCStauas(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, tcNewModifyFlag As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Dim lcinnerquery As String = ""
        ' The header fragments are fixed. 196754 is shared with getPANValidationdata.
        lcquery &= StringResources.ReadString(230562)
        lcquery &= StringResources.ReadString(230824)
        lcquery &= StringResources.ReadString(230847)
        lcquery &= StringResources.ReadString(230948)
        lcquery &= StringResources.ReadString(231047)
        lcquery &= StringResources.ReadString(231102)
        lcquery &= StringResources.ReadString(231123)
        lcquery &= StringResources.ReadString(231230)
        lcquery &= StringResources.ReadString(231418)
        lcquery &= StringResources.ReadString(231608)
        lcquery &= StringResources.ReadString(231796)
        lcquery &= StringResources.ReadString(232006)
        lcquery &= StringResources.ReadString(232057)
        lcquery &= StringResources.ReadString(232102)
        lcquery &= StringResources.ReadString(232260)
        lcquery &= StringResources.ReadString(196754)
        ' Same date-block shape and fragments as getClientStauas: the 212770 or 212807 fragment
        ' between 212834 and 212911/212980, with the dates inside 188010/188047. A change to those
        ' resources affects both methods.
        If tnDateCriteria = 1 Then
            If tcNewModifyFlag = StringResources.ReadString(23648) Then
                lcinnerquery = StringResources.ReadString(212770)
            Else
                lcinnerquery = StringResources.ReadString(212807)
            End If
            lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212911)
            lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(188047)
            lcquery &= StringResources.ReadString(212834) & lcinnerquery & StringResources.ReadString(212980)
            lcquery &= StringResources.ReadString(188010) & EscapeSqlValue(tcTodate) & StringResources.ReadString(188047)
        End If
        ' 232412 and 232562 are appended whether or not the range was added, so the query always
        ' has the same ending.
        lcquery &= StringResources.ReadString(232412)
        lcquery &= StringResources.ReadString(232562)
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function

    ''' <summary>
    ''' Also ignores tnAngleselection. It builds two parts, each ending in 233620 and its own
    ''' optional date block. Those blocks use a set of fragments no other method here uses: 233872,
    ''' 234018/234103 around the from date, 234146, and 234290/234375 around the to date. Unlike the
    ''' other date blocks, the from and to dates get different surrounding fragments.
    ''' </summary>
    Public Function getKRAStauas(tnAngleselection As Integer, tnDateCriteria As Integer, tcFromdate As String, tcTodate As String, Optional gcksinsql As String = Nothing) As String
        Dim lcquery As String = ""
        Dim lcNewModifyFlagQuery As String = ""
        lcquery &= StringResources.ReadString(232712)
        lcquery &= StringResources.ReadString(232980)
        lcquery &= StringResources.ReadString(233178)
        lcquery &= StringResources.ReadString(233406)
        lcquery &= StringResources.ReadString(233620)
        If tnDateCriteria = 1 Then
            ' Only tnDateCriteria 1 adds the range, and the to date is wrapped differently from
            ' the from date. Swapping the two arguments would place each date in the other's
            ' fragments.
            lcquery &= StringResources.ReadString(233872)
            lcquery &= StringResources.ReadString(234018) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(234103)
            lcquery &= StringResources.ReadString(234146)
            lcquery &= StringResources.ReadString(234290) & EscapeSqlValue(tcTodate) & StringResources.ReadString(234375)
        End If
        ' The second part starts immediately after the first part's optional date block, at
        ' 234412. It repeats 233620 and the same date block, so both parts use the same range.
        lcquery &= StringResources.ReadString(234412)
        lcquery &= StringResources.ReadString(234435)
        lcquery &= StringResources.ReadString(234713)
        lcquery &= StringResources.ReadString(234921)
        lcquery &= StringResources.ReadString(234970)
        lcquery &= StringResources.ReadString(233620)
        ' Nothing follows this second date block before the encryption step. The query therefore
        ' ends with 234375 when the range is present, or with 233620 when it is not.
        If tnDateCriteria = 1 Then
            lcquery &= StringResources.ReadString(233872)
            lcquery &= StringResources.ReadString(234018) & EscapeSqlValue(tcFromdate) & StringResources.ReadString(234103)
            lcquery &= StringResources.ReadString(234146)
            lcquery &= StringResources.ReadString(234290) & EscapeSqlValue(tcTodate) & StringResources.ReadString(234375)
        End If
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcquery = lcquery + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcquery)
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcquery)
        End If
        Return lcquery
    End Function
End Class
