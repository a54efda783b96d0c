' Builds SQL text for the lookups its methods are named after and returns it without running it.
' Each public method picks a fixed query from StringResources by tnAngleselection. Caller values
' are spliced in only after EscapeSqlLiteral doubles their single quotes. Every method ends with
' the same optional tail: when gcksinsql equals resource 2143, it appends resource 2146 and a
' fresh RandomNum, logs the plain text, encrypts it through CommonCryptoEngine.EncryptSql, logs
' the result and returns the encrypted text instead.
Imports CCMService.Common
Imports Resources
Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, for example O'Neil
    ''' becomes O''Neil. It is called on every caller value before that value is concatenated into a
    ''' query.
    ''' </summary>
    Private Shared Function EscapeSqlLiteral(ByVal tcValue As String) As String
        ' Nothing is returned unchanged; the & operator later treats it as an empty string, so a
        ' Nothing argument adds no characters between the surrounding fragments.
        If tcValue Is Nothing Then Return tcValue
        Return tcValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns one of four queries chosen by tnAngleselection. Only selector 1 uses the branch,
    ''' product and firm arguments, each adding a filter when non-empty.
    ''' </summary>
    Public Function getLDBranchCtclLimit(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBranchCode As String, ByVal tcProductcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSqlString As String = String.Empty
        ' There is no Case Else, so a selector outside 1 to 4 leaves lcSqlString as String.Empty.
        ' That empty text still goes through the encryption tail when the flag matches.
        Select Case tnAngleselection
            Case 1
                lcSqlString = ""
                lcSqlString = lcSqlString & StringResources.ReadString(1816598)
                lcSqlString = lcSqlString & StringResources.ReadString(1816790)
                lcSqlString = lcSqlString & StringResources.ReadString(1816946)
                lcSqlString = lcSqlString & StringResources.ReadString(1817102)
                lcSqlString = lcSqlString & StringResources.ReadString(1817187)
                ' tcBranchCode and tcProductcode are trimmed before testing, so they must not be
                ' Nothing here. A value of only spaces adds no filter.
                If tcBranchCode.Trim <> String.Empty Then
                    ' The trimmed value is escaped, so "  B'1 " is inserted as B''1.
                    lcSqlString = lcSqlString & StringResources.ReadString(1817266) & EscapeSqlLiteral(tcBranchCode.Trim) & StringResources.ReadString(253554)
                End If
                If tcProductcode.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1817305) & EscapeSqlLiteral(tcProductcode.Trim) & StringResources.ReadString(751)
                End If
                ' tcFirm alone is checked for Nothing first, so passing Nothing just skips the
                ' firm filter instead of failing on Trim.
                If tcFirm IsNot Nothing Then
                    If tcFirm.Trim <> String.Empty Then
                        ' Unlike branch and product, the firm value is escaped but not trimmed, so
                        ' surrounding spaces reach the SQL text.
                        lcSqlString = lcSqlString & StringResources.ReadString(1817348) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(751)
                    End If
                End If
            Case 2
                lcSqlString = StringResources.ReadString(1817389)
            Case 3
                ' lcSqlString is still String.Empty at this point, so appending gives the same
                ' result as assigning the resource directly.
                lcSqlString = lcSqlString & StringResources.ReadString(1817577)
            Case 4
                lcSqlString = lcSqlString & StringResources.ReadString(1817715)
        End Select
        ' gcksinsql defaults to "0". Encryption happens only when the caller passes a value
        ' exactly equal to resource 2143.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' RandomNum is a member of the class, so each call overwrites it. Rnd returns a Single
            ' in the range 0 to just under 1.
            RandomNum = Rnd()
            ' The & operator turns the Single into text, so each returned query ends with a
            ' different number even when the inputs are the same.
            lcSqlString = lcSqlString & StringResources.ReadString(2146) & RandomNum
            ' The plain text is logged before encryption and the encrypted text after, so both
            ' forms appear in the debug log.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSqlString)
            lcSqlString = CommonCryptoEngine.EncryptSql(lcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSqlString)
        End If
        Return lcSqlString
    End Function

    ''' <summary>
    ''' Returns one of nine queries chosen by tnAngleselection. Which of the bank, branch, firm and
    ''' RO code arguments are read depends on the selector, and unmatched selectors yield
    ''' String.Empty before the encryption tail.
    ''' </summary>
    Public Function getLDBranchMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBranchCode As String, ByVal tcBankcode As String, ByVal tcFirm As String, ByVal tcROcode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSqlString As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' The same escaped bank code is placed three times in selector 1, across this line
                ' and the later fragment. tcBankcode is not trimmed or tested, so an empty value
                ' is inserted as an empty literal.
                lcSqlString = StringResources.ReadString(1817851) & EscapeSqlLiteral(tcBankcode) & StringResources.ReadString(1817904) & EscapeSqlLiteral(tcBankcode) & StringResources.ReadString(1817979)
                lcSqlString = lcSqlString & StringResources.ReadString(1818008)
                lcSqlString = lcSqlString & StringResources.ReadString(1818079) & EscapeSqlLiteral(tcBankcode) & StringResources.ReadString(13870)
                lcSqlString = lcSqlString & StringResources.ReadString(1818128)
            Case 2
                lcSqlString = StringResources.ReadString(1818175)
                lcSqlString = lcSqlString & StringResources.ReadString(1818260)
                lcSqlString = lcSqlString & StringResources.ReadString(1818383)
                lcSqlString = lcSqlString & StringResources.ReadString(1818494)
                lcSqlString = lcSqlString & StringResources.ReadString(1818613)
            Case 3
                lcSqlString = StringResources.ReadString(1818716)
                ' VB And does not short-circuit, so Trim runs on both tcFirm and tcROcode, and
                ' neither may be Nothing. Both filters are added together only when both are
                ' non-blank.
                If tcFirm.Trim <> String.Empty And tcROcode.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1818817) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(13870)
                    lcSqlString = lcSqlString & StringResources.ReadString(1818858) & EscapeSqlLiteral(tcROcode) & StringResources.ReadString(13870)
                End If
                ' This closing fragment is appended whether or not the two filters were added.
                lcSqlString = lcSqlString & StringResources.ReadString(1818887)
            Case 4
                lcSqlString = StringResources.ReadString(1818924)
                lcSqlString = lcSqlString & StringResources.ReadString(1819118)
                lcSqlString = lcSqlString & StringResources.ReadString(1819358)
                lcSqlString = lcSqlString & StringResources.ReadString(1819588)
                lcSqlString = lcSqlString & StringResources.ReadString(1819828)
            Case 5
                lcSqlString = StringResources.ReadString(1819939)
                lcSqlString = lcSqlString & StringResources.ReadString(1820133)
                lcSqlString = lcSqlString & StringResources.ReadString(1820279)
                lcSqlString = lcSqlString & StringResources.ReadString(1820419)
                lcSqlString = lcSqlString & StringResources.ReadString(1820585)
                lcSqlString = lcSqlString & StringResources.ReadString(1820719)
                lcSqlString = lcSqlString & StringResources.ReadString(1820915)
                lcSqlString = lcSqlString & StringResources.ReadString(1821165)
                lcSqlString = lcSqlString & StringResources.ReadString(1821230)
                ' Only the emptiness test trims tcBranchCode; the untrimmed value is what gets
                ' escaped and inserted.
                If tcBranchCode.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1821313) & EscapeSqlLiteral(tcBranchCode) & StringResources.ReadString(13870)
                End If
                ' As in getLDBranchCtclLimit, this firm filter tolerates Nothing, unlike selectors
                ' 3, 7, 8 and 9, which call Trim on tcFirm directly.
                If tcFirm IsNot Nothing Then
                    If tcFirm.Trim <> String.Empty Then
                        lcSqlString = lcSqlString & StringResources.ReadString(1821372) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(751)
                    End If
                End If
            Case 6
                lcSqlString = StringResources.ReadString(1821429)
            Case 7
                lcSqlString = StringResources.ReadString(1821667)
                lcSqlString = lcSqlString & StringResources.ReadString(1821794)
                lcSqlString = lcSqlString & StringResources.ReadString(1821887)
                lcSqlString = lcSqlString & StringResources.ReadString(1821980)
                lcSqlString = lcSqlString & StringResources.ReadString(1822085)
                lcSqlString = lcSqlString & StringResources.ReadString(1822184)
                ' The branch code is inserted unconditionally here, so an empty tcBranchCode
                ' yields an empty literal rather than dropping the filter.
                lcSqlString = lcSqlString & StringResources.ReadString(1822326) & EscapeSqlLiteral(tcBranchCode) & StringResources.ReadString(384601)
                If tcFirm.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1822429) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(13870)
                End If
                ' The remaining fragments are appended after the optional firm filter, so the
                ' filter lands in the middle of the query text.
                lcSqlString = lcSqlString & StringResources.ReadString(1822506)
                lcSqlString = lcSqlString & StringResources.ReadString(1822603)
            Case 8
                lcSqlString = StringResources.ReadString(1822716)
                lcSqlString = lcSqlString & StringResources.ReadString(1822803)
                lcSqlString = lcSqlString & StringResources.ReadString(1823023)
                lcSqlString = lcSqlString & StringResources.ReadString(1823078)
                lcSqlString = lcSqlString & StringResources.ReadString(1823183)
                lcSqlString = lcSqlString & StringResources.ReadString(1823302)
                lcSqlString = lcSqlString & StringResources.ReadString(1823387)
                lcSqlString = lcSqlString & StringResources.ReadString(1823446)
                ' The firm filter sits between fixed fragments, and the query is closed by the
                ' fragment after it.
                If tcFirm.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1823513) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(751)
                End If
                lcSqlString = lcSqlString & StringResources.ReadString(1823568)
            Case 9
                lcSqlString = StringResources.ReadString(1823659)
                lcSqlString = lcSqlString & StringResources.ReadString(1823732)
                lcSqlString = lcSqlString & StringResources.ReadString(1823817)
                lcSqlString = lcSqlString & StringResources.ReadString(1823862)
                ' Selector 9 adds each filter independently, so either or both may appear. Both
                ' tcBranchCode and tcFirm must be non-Nothing for the Trim calls.
                If tcBranchCode.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1823951) & EscapeSqlLiteral(tcBranchCode) & StringResources.ReadString(751)
                End If
                If tcFirm.Trim <> String.Empty Then
                    ' The firm filter is closed with a different resource fragment from the branch
                    ' filter.
                    lcSqlString = lcSqlString & StringResources.ReadString(1823990) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(41541)
                End If
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcSqlString = lcSqlString & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSqlString)
            lcSqlString = CommonCryptoEngine.EncryptSql(lcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSqlString)
        End If
        Return lcSqlString
    End Function

    ''' <summary>
    ''' Returns one of four fixed queries that take no caller values, so no escaping is needed. A
    ''' selector outside 1 to 4 gives String.Empty before the encryption tail.
    ''' </summary>
    Public Function getLDStatecitycountry(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSqlString As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSqlString = StringResources.ReadString(1824033)
            Case 2
                lcSqlString = StringResources.ReadString(1824197)
            Case 3
                lcSqlString = StringResources.ReadString(1824345)
            Case 4
                lcSqlString = ""
                lcSqlString = lcSqlString & StringResources.ReadString(1824485)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcSqlString = lcSqlString & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSqlString)
            lcSqlString = CommonCryptoEngine.EncryptSql(lcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSqlString)
        End If
        Return lcSqlString
    End Function

    ''' <summary>
    ''' Returns category queries for selectors 1 to 3. Selector 1 filters by category, subcategory
    ''' and scheme together; selector 3 always uses all three codes plus the firm.
    ''' </summary>
    Public Function getLDCategoryMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCategoryCode As String, ByVal tcSubcategorycode As String, ByVal tcSchemecode As String, Optional ByVal tcFirm As String = "", Optional ByVal gcksinsql As String = "0") As String
        Dim lcSqlString As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSqlString = StringResources.ReadString(1824637)
                lcSqlString = lcSqlString & StringResources.ReadString(1824746)
                lcSqlString = lcSqlString & StringResources.ReadString(1824855)
                lcSqlString = lcSqlString & StringResources.ReadString(1824970)
                lcSqlString = lcSqlString & StringResources.ReadString(1825075)
                lcSqlString = lcSqlString & StringResources.ReadString(1825182)
                ' Only tcCategoryCode is tested. When it is non-blank, the subcategory and scheme
                ' filters are appended too, even if those values are empty.
                If tcCategoryCode.Trim <> String.Empty Then
                    lcSqlString = lcSqlString & StringResources.ReadString(1825251) & EscapeSqlLiteral(tcCategoryCode) & StringResources.ReadString(751)
                    lcSqlString = lcSqlString & StringResources.ReadString(1825304) & EscapeSqlLiteral(tcSubcategorycode) & StringResources.ReadString(751)
                    lcSqlString = lcSqlString & StringResources.ReadString(1825357) & EscapeSqlLiteral(tcSchemecode) & StringResources.ReadString(751)
                End If
            Case 2
                lcSqlString = StringResources.ReadString(1825390)
                lcSqlString = lcSqlString & StringResources.ReadString(1825479)
                lcSqlString = lcSqlString & StringResources.ReadString(1825542)
                lcSqlString = lcSqlString & StringResources.ReadString(1825637)
                lcSqlString = lcSqlString & StringResources.ReadString(1825720)
                lcSqlString = lcSqlString & StringResources.ReadString(1825787)
                lcSqlString = lcSqlString & StringResources.ReadString(1825910)
            Case 3
                lcSqlString = StringResources.ReadString(1825961)
                lcSqlString = lcSqlString & StringResources.ReadString(1825994)
                ' All four values in selector 3 are inserted without emptiness tests. tcFirm
                ' defaults to "", so omitting it yields an empty firm literal.
                lcSqlString = lcSqlString & StringResources.ReadString(1826065) & EscapeSqlLiteral(tcCategoryCode) & StringResources.ReadString(751)
                lcSqlString = lcSqlString & StringResources.ReadString(1826114) & EscapeSqlLiteral(tcSubcategorycode) & StringResources.ReadString(751)
                lcSqlString = lcSqlString & StringResources.ReadString(1826169) & EscapeSqlLiteral(tcSchemecode) & StringResources.ReadString(751)
                ' The firm fragment is followed by its own closing resource, which ends selector
                ' 3's query.
                lcSqlString = lcSqlString & StringResources.ReadString(1826206) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(1826257)
        End Select
        ' This encryption tail is the same as in the other three methods and is driven by the same
        ' resources.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcSqlString = lcSqlString & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSqlString)
            lcSqlString = CommonCryptoEngine.EncryptSql(lcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSqlString)
        End If
        Return lcSqlString
    End Function

End Class
