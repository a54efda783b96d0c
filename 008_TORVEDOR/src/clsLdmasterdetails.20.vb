' Builds SQL statement text for opening-balance and pledgee-master lookups from numbered string
' resources, choosing the fragment set by a selection number. Each function joins fragments in a
' fixed order, splices in caller values with their apostrophes doubled, and returns the text
' without running it. When the optional flag matches a resource value, both functions add a random
' suffix, log the plain text, encrypt it and log the encrypted form. Both write the random value
' into the class member RandomNum, so each call overwrites the value left by the previous one.
Imports CCMService.Common
Imports Resources
Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns opening-balance statement text for the given selection, built only from string
    ''' resources plus the exchange, branch and firm values. Every filter value has its single
    ''' quotes doubled before it is inserted.
    ''' </summary>
    Function getLdOpeningBalance(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcExchange As String, ByVal tcBranchcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSqlstr As String = String.Empty


        ' Each branch starts the string over with its first fragment rather than appending. A
        ' selection outside 1 to 7 matches no branch, so the empty string from initialisation goes
        ' on to the flag step unchanged.
        Select Case tnAngleselection
            ' Fragment order is the statement order: moving, dropping or repeating a ReadString
            ' call changes the SQL itself, not just its layout.
            Case 1
                lcSqlstr = StringResources.ReadString(1972049)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972092)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972113)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972176)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972221)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972272)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972329)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972380)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972431)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972516)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972619)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972658)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972709)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972808)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972877)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972972)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973029)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973048)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973075)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973098)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973123)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973152)
                ' Doubling apostrophes turns a value such as O'Hara into O''Hara before it sits
                ' between fragment 47088 and its closing fragment, so a quote in the data does not
                ' end the literal early.
                lcSqlstr = lcSqlstr & StringResources.ReadString(47088) & Replace(tcExchange, "'", "''") & StringResources.ReadString(1973179)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973212)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973243)
                lcSqlstr = lcSqlstr & StringResources.ReadString(47088) & Replace(tcBranchcode, "'", "''") & StringResources.ReadString(1973294)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973321)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973356)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973403)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973504)
                ' The firm value is inserted here between fragments 1973581 and 1973626, and again
                ' further down with a different opening fragment, so both places must receive the
                ' same value.
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973581) & Replace(tcFirm, "'", "''") & StringResources.ReadString(1973626)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973697)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973708)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973757)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973792)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973821)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973846)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973873)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973908)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973943)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973984)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974031)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974090)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974139)
                ' This second firm insertion is closed by fragment 751, the same closing fragment
                ' used after the pledge filters in the second function.
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974186) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974237)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974308)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974377)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974450)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974535)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974614)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974687)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974756)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974817)

            ' Selection 2 reuses most of selection 1's fragments in the same sequence but starts
            ' with different opening fragments and leaves out several of selection 1's fragments.
            ' Its two firm insertions use their own opening fragments.
            Case 2
                lcSqlstr = StringResources.ReadString(1974898)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972516)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974913)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972113)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972329)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972380)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972431)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974952)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972658)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972877)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1972972)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973029)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973048)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973075)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973098)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973123)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973152)
                lcSqlstr = lcSqlstr & StringResources.ReadString(47088) & Replace(tcExchange, "'", "''") & StringResources.ReadString(1973179)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973212)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973243)
                lcSqlstr = lcSqlstr & StringResources.ReadString(47088) & Replace(tcBranchcode, "'", "''") & StringResources.ReadString(1973294)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973321)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973356)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973403)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973504)
                ' Unlike selection 1, nothing is appended directly after the firm value, so the
                ' next fragment, 1973697, follows it immediately in the text.
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975005) & Replace(tcFirm, "'", "''")
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973697)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973708)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973757)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973792)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973821)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973846)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973873)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973908)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973943)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1973984)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974031)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974090)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974139)
                ' Again the firm value is followed directly by the next shared fragment instead of
                ' by fragment 751.
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975050) & Replace(tcFirm, "'", "''")
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974237)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974308)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974377)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974450)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974535)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974614)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974687)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974756)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1974817)


            ' Selections 3 to 6 are fixed text: none of the exchange, branch or firm arguments
            ' reach the statement, so their values do not affect the result.
            Case 3
                lcSqlstr = StringResources.ReadString(1975101)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975202)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975257)
            Case 4
                lcSqlstr = StringResources.ReadString(1975326)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975447)
            Case 5
                lcSqlstr = StringResources.ReadString(1975518)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975734)
            Case 6
                lcSqlstr = StringResources.ReadString(1975839)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1975950)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976059)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976168)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976271)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976338)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976375)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976480)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976587)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976702)
            ' Selection 7 uses the exchange and branch values but not the firm.
            Case 7
                lcSqlstr = StringResources.ReadString(1976813)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976898)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1976969)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977046)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977208)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977372)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977449)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977528)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977637)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977736)
                ' The exchange value is appended with no closing fragment of its own; the branch
                ' fragment on the next line follows it directly.
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977827) & Replace(tcExchange, "'", "''")
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977866) & Replace(tcBranchcode, "'", "''")
                lcSqlstr = lcSqlstr & StringResources.ReadString(1977901)

        End Select
        ' The flag defaults to "0" and is compared with resource 2143 as a string, so only an
        ' exact match triggers the suffix, logging and encryption below. Otherwise the plain text
        ' is returned.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd() returns a Single of at least 0 and less than 1. Storing it in the shared
            ' member means concurrent calls on one instance can overwrite each other's value.
            RandomNum = Rnd()
            ' The random number is converted to text by the & operator and appended after fragment
            ' 2146, so two otherwise identical requests normally produce different text.
            lcSqlstr = lcSqlstr & StringResources.ReadString(2146) & RandomNum
            ' The plain text is logged before encryption, so the log keeps a readable copy of the
            ' statement including the random suffix.
            Logger.WriteLog(LogCategory.SqlQuery, StringResources.ReadString(2151) & lcSqlstr)
            ' The encryption key text comes from resource 2184. From here on the returned string
            ' is the encrypted form, not the SQL, so callers must handle it accordingly.
            lcSqlstr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSqlstr, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlQuery, StringResources.ReadString(2217) & lcSqlstr)
        End If
        ' The result is returned through the function-name variable. Whether it is plain or
        ' encrypted depends only on the flag test above.
        getLdOpeningBalance = lcSqlstr

    End Function
    ''' <summary>
    ''' Returns pledgee-master statement text for the given selection, built from string resources
    ''' plus the pledge id, pledge code and firm values, each with doubled single quotes. Filters
    ''' are optional in some branches and always present in others.
    ''' </summary>
    Function getLDPledgeeMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcPledgeId As String, ByVal tcPledgeCode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSqlstr As String = String.Empty


        ' Only selections 1 to 4 add text. Selection 5 and any other value leave the string empty
        ' before the flag step.
        Select Case tnAngleselection
            Case 1
                lcSqlstr = StringResources.ReadString(1977968)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978039)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978098)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978161)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978234)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978307)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978386)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978461)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978542)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978615)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978682)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978755)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978816)
                ' In selection 1 each filter is added only if its value is not blank after Trim.
                ' For example, "   " adds nothing, while " A1 " is inserted untrimmed with its
                ' spaces. Calling Trim requires the argument to be a string rather than Nothing.
                If tcPledgeId.Trim <> String.Empty Then lcSqlstr = lcSqlstr & StringResources.ReadString(1978909) & Replace(tcPledgeId, "'", "''") & StringResources.ReadString(751)
                If tcPledgeCode.Trim <> String.Empty Then lcSqlstr = lcSqlstr & StringResources.ReadString(1978962) & Replace(tcPledgeCode, "'", "''") & StringResources.ReadString(751)
                ' The firm filter is closed by fragment 13870 rather than 751, unlike the two
                ' filters above it.
                If tcFirm.Trim <> String.Empty Then lcSqlstr = lcSqlstr & StringResources.ReadString(1979021) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
            Case 2
                lcSqlstr = StringResources.ReadString(1979090)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979159)
                ' Selection 2 always inserts both the id and the code, even when they are blank,
                ' so an empty value still becomes part of the statement text.
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979218) & Replace(tcPledgeId, "'", "''") & StringResources.ReadString(751)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1978962) & Replace(tcPledgeCode, "'", "''") & StringResources.ReadString(751)
            Case 3
                lcSqlstr = StringResources.ReadString(1979275)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979388)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979473)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979574)
            Case 4
                ' Selection 4 inserts the code, then the firm closed by fragment 20273, then the
                ' id. Each of these insertions is unconditional.
                lcSqlstr = StringResources.ReadString(1979671)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979758) & Replace(tcPledgeCode, "'", "''") & StringResources.ReadString(751)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979823) & Replace(tcFirm, "'", "''") & StringResources.ReadString(20273)
                lcSqlstr = lcSqlstr & StringResources.ReadString(1979898) & Replace(tcPledgeId, "'", "''") & StringResources.ReadString(751)
            Case 5

        End Select
        ' This is the same post-processing as in the opening-balance function: the flag check, the
        ' random suffix, a log before and after, and encryption with the key from resource 2184.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcSqlstr = lcSqlstr & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.SqlQuery, StringResources.ReadString(2151) & lcSqlstr)
            lcSqlstr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSqlstr, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SqlQuery, StringResources.ReadString(2217) & lcSqlstr)
        End If
        ' As above, this returns either the plain or the encrypted text, depending on the flag.
        getLDPledgeeMaster = lcSqlstr

    End Function

End Class
