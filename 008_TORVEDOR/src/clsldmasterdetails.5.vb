' Builds Oracle SQL statement text for cheque book, company and courier master lookups and returns
' it as a string without running it. Each function picks a query shape from an integer selector
' and joins fixed fragments read from StringResources in a set order. Caller values are spliced
' between those fragments. Every function then reaches the same tail: when gcksinsql is "1", it
' appends a random value, logs the statement, passes it through CommonCryptoEngine.EncryptSql and
' logs the result. The only member these functions write is RandomNum, in that tail, so they can
' be called in any order.
Imports Oracle.ManagedDataAccess.Client

Imports CCMService.Common
Imports Resources

Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns cheque book query text for selectors 1 to 5. Selectors 1, 3 and 4 use the bank code,
    ''' 1 and 3 also use the starting cheque number, and 1, 2 and 3 use tcFirm.
    ''' </summary>
    Public Function getChequeBookMast(loclsconnect As TORVEDOR.clsconnection,
                                  ByVal tnAngleselection As Integer, ByVal tcBankcode As String,
                                  ByVal tcStartchequeno As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        ' Starts empty, so a selector outside 1 to 5 returns an empty string, or only the
        ' transformed random suffix when gcksinsql is "1".
        Dim lcSqlstmt As String = String.Empty

        Select Case tnAngleselection

            Case 1

                ' The fragments are concatenated strictly in this order, and the optional filters
                ' below are appended after the last of them.
                lcSqlstmt = StringResources.ReadString(1826264)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826371)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826472)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826567)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826664)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826775)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826880)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1826993)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827094)

                ' Both values are trimmed only for this test; the untrimmed bank code is what gets
                ' escaped. And does not short-circuit, so both Trim calls run and neither argument
                ' may be Nothing. If only one of the two is filled, neither filter is added.
                If tcBankcode.Trim() <> String.Empty And tcStartchequeno.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827187) & EscapeSqlLiteral(tcBankcode) & StringResources.ReadString(751)
                    ' Val keeps the leading numeric part and CStr formats it, so "00125" becomes
                    ' "125", "12AB" becomes "12", and text with no leading number becomes "0".
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827254) & CStr(Val(tcStartchequeno))
                End If

                ' The firm filter does not depend on the bank and cheque filter and is added
                ' whenever tcFirm holds non-blank text.
                If tcFirm.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827329) & tcFirm & StringResources.ReadString(384080)
                End If
            Case 2

                lcSqlstmt = StringResources.ReadString(1827378)
                ' No blank check is made here, so tcFirm is inserted as given even when empty.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827530) & tcFirm & StringResources.ReadString(53021)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827577)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827672)
                ' Appends the number of comma-separated entries in tcFirm. "A,B,C" gives "3", and
                ' an empty tcFirm still gives "1" because Split returns one empty element.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827733) & tcFirm.Split(","c).Count().ToString()

            Case 3

                lcSqlstmt = StringResources.ReadString(1827790)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827825)
                ' Selector 3 applies bank code, cheque number and firm without any emptiness
                ' checks.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827884) & EscapeSqlLiteral(tcBankcode) & StringResources.ReadString(13870)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1827929) & CStr(Val(tcStartchequeno))
                ' tcFirm is the last thing appended, with no closing fragment after it.
                lcSqlstmt &= StringResources.ReadString(1827980) & tcFirm

            Case 4

                lcSqlstmt = StringResources.ReadString(1828029)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828193)
                ' Selector 4 uses only the bank code; tcStartchequeno and tcFirm are ignored.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828286) & EscapeSqlLiteral(tcBankcode) & StringResources.ReadString(751)

            Case 5
                ' Selector 5 is fixed text and uses none of the arguments.
                lcSqlstmt = StringResources.ReadString(1828347)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828446)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828553)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828610)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828683)

        End Select

        ' The comparison is an exact string match. The default "0", or any other value, returns
        ' the plain statement unchanged.
        If gcksinsql = "1" Then
            ' Rnd yields a Single from 0 up to but not including 1, and it is appended as text
            ' after a fixed fragment.
            RandomNum = Rnd()
            lcSqlstmt = lcSqlstmt & StringResources.ReadString(2146) & RandomNum
            ' The statement is logged before EncryptSql so the log keeps the readable form, then
            ' logged again after the transformation.
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2151) & lcSqlstmt)
            ' From here on the function returns whatever EncryptSql produces, so callers that pass
            ' "1" receive transformed text rather than plain SQL.
            lcSqlstmt = CommonCryptoEngine.EncryptSql(lcSqlstmt, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2217) & lcSqlstmt)
        End If

        ' Assigning to the function name sets the return value.
        getChequeBookMast = lcSqlstmt

    End Function

    ''' <summary>
    ''' Returns company query text for selectors 1 to 8. tcCompanycode is used by selectors 1, 2 and
    ''' 6, and tcFirm by 1, 2, 4, 5 and 6. Selectors 3, 7 and 8 are fixed text.
    ''' </summary>
    Public Function getCompanyMaster(loclsconnect As TORVEDOR.clsconnection,
                                  ByVal tnAngleselection As Integer, ByVal tcCompanycode As String,
                                  ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcSqlstmt As String = String.Empty

        Select Case tnAngleselection

            Case 1

                lcSqlstmt = StringResources.ReadString(1828726)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828809)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828896)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828983)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829068)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829153)

                ' The company filter is added only when the code is non-blank after trimming, and
                ' the escaped value is the untrimmed one.
                If tcCompanycode.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829202) & EscapeSqlLiteral(tcCompanycode) & StringResources.ReadString(751)
                End If

                If tcFirm.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829261) & tcFirm & StringResources.ReadString(384080)
                End If
            Case 2

                lcSqlstmt = StringResources.ReadString(1829308)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829393)
                ' Selector 2 reuses fragments 1828896, 1828809 and 1828983 from selector 1, in a
                ' different order, so editing those resources changes both queries.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828896)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828809)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829466)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829549)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829632)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829713)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829798)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829883)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829964)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830041)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830118)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830195)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830272)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830355)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830434)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830529)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830628)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830719)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830800)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830885)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1830970)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831063)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831156)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831235)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831330)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831413)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831500)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831593)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831676)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831767)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831848)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1831933)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1828983)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832020)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832107)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832204)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832301)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832390)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832479)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832564)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832643)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832726)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832819)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832912)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1832993)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833082)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833165)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833260)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833347)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833436)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833531)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833610)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833695)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833798)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833885)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1833982)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834053)
                ' Ends with the same fragment as selector 1 and then applies the same two optional
                ' filters, so the filter logic of selectors 1 and 2 must be changed together.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829153)

                If tcCompanycode.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829202) & EscapeSqlLiteral(tcCompanycode) & StringResources.ReadString(751)
                End If

                If tcFirm.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1829261) & tcFirm & StringResources.ReadString(384080)
                End If
            Case 3
                ' Selector 3 is a single fragment and ignores every argument.
                lcSqlstmt = StringResources.ReadString(1834144)
            Case 4
                lcSqlstmt = StringResources.ReadString(1834298)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834361)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834416)

                ' The firm filter is added only for non-blank text.
                If tcFirm.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834469) & tcFirm & StringResources.ReadString(384080)
                End If

                ' This fragment is appended whether or not the firm filter was added.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834522)

                ' This check is an exact empty test, not a trimmed one, so a whitespace-only
                ' tcFirm skips the filter above but still appends a count of "1". "X,Y" appends
                ' "2".
                If Not tcFirm.Equals(String.Empty) Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(41360) & tcFirm.Split(","c).Count().ToString()
                End If

            Case 5
                lcSqlstmt = StringResources.ReadString(1834597)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834654)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834697)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834744)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834783)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834850)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834901)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1834950)
                ' Selector 5 inserts tcFirm without a blank check, followed by the comma count
                ' below.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835001) & tcFirm & StringResources.ReadString(41541)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835070)
                ' CStr gives the same digits as ToString, so "A,B" appends "2".
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(41360) & CStr(tcFirm.Split(","c).Count())

            Case 6
                lcSqlstmt = StringResources.ReadString(1835119)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835200)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835257)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835316)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835369)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835444)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835481)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835572)
                ' Selector 6 escapes both values and adds them unconditionally. tcFirm is treated
                ' here as one literal rather than a comma-separated list.
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835621) & EscapeSqlLiteral(tcCompanycode) & StringResources.ReadString(751)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835666) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(751)

            Case 7
                ' Selectors 7 and 8 are fixed text built only from resources.
                lcSqlstmt = StringResources.ReadString(1835721)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1835995)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1836295)
            Case 8
                lcSqlstmt = StringResources.ReadString(1836392)
        End Select

        ' Same flag tail as in getChequeBookMast, so a change to one copy needs the same change in
        ' the others.
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcSqlstmt = lcSqlstmt & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2151) & lcSqlstmt)
            lcSqlstmt = CommonCryptoEngine.EncryptSql(lcSqlstmt, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2217) & lcSqlstmt)
        End If

        getCompanyMaster = lcSqlstmt

    End Function

    ''' <summary>
    ''' Returns courier query text for selectors 1 and 2. Only selector 1 reads tcCouriercode.
    ''' </summary>
    Public Function getLDCourierMast(loclsconnect As TORVEDOR.clsconnection, ByVal tnAngleselection As Integer, ByVal tcCouriercode As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcSqlstmt As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSqlstmt = StringResources.ReadString(1836572)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1836667)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1836724)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1836795)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1836882)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1836969)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837056)

                ' The courier filter is added only for a non-blank code, and the code must not be
                ' Nothing because Trim is called on it.
                If tcCouriercode.Trim() <> String.Empty Then
                    lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837113) & EscapeSqlLiteral(tcCouriercode) & StringResources.ReadString(751)
                End If
            Case 2
                ' Selector 2 is fixed text and ignores tcCouriercode.
                lcSqlstmt = StringResources.ReadString(1837184)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837283)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837350)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837429)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837524)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837619)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837714)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837781)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837860)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1837935)
                lcSqlstmt = lcSqlstmt & StringResources.ReadString(1838010)

        End Select

        ' Same random-suffix, log and EncryptSql tail as the other two functions. An unmatched
        ' selector reaches it with an empty statement.
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcSqlstmt = lcSqlstmt & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2151) & lcSqlstmt)
            lcSqlstmt = CommonCryptoEngine.EncryptSql(lcSqlstmt, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2217) & lcSqlstmt)
        End If

        getLDCourierMast = lcSqlstmt

    End Function

End Class
