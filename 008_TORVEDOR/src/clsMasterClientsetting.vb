' Builds SQL command text and returns it as a string without running it. Each public method takes
' an integer selector that picks one statement, and every SQL fragment comes from
' StringResources.ReadString by numeric id, with caller values spliced between the fragments. Some
' values are trimmed, some have single quotes doubled, and some are inserted exactly as passed.
' Every method ends with the same tail: when the optional gcKSINSQL matches one resource string, a
' fresh Rnd value is stored in the shared RandomNum field and appended, and the text is replaced
' by the output of CommonCryptoEngine.EncryptSql. All methods except the first log their name and
' selector through the passed clsconnection and pass exceptions to its catchoperation.
Imports CCMService.Common
Imports Resources

''' <summary>
''' The class holds no connection or query state of its own apart from RandomNum. Each method
''' receives a clsconnection and uses it only for WriteLog and catchoperation;
''' getAcEkycBrokerageScheme does not use it at all. The methods never call one another. An instance
''' can serve many callers, but each encrypted build overwrites RandomNum.
''' </summary>
Public Class clsMasterClientsetting
    ''' <summary>
    ''' Holds, as text, the last Rnd value appended by any method of this instance in encryption
    ''' mode. It stays an empty string until the first such build, and builds without the flag leave
    ''' it unchanged. Because every method writes to this one field, a caller that reads it must do
    ''' so before the same instance builds another encrypted statement.
    ''' </summary>
    Public RandomNum As String = String.Empty
    ''' <summary>
    ''' Has no As clause, so the declared return type is Object, although the value is always the
    ''' t_sql string. It has no Try block and writes no log line, unlike the other methods, so an
    ''' exception thrown while building the text, such as calling Trim on a tcfirm of Nothing in
    ''' case 1, reaches the caller directly. Selector 1 uses tcfirm, selector 5 uses tcschemecode,
    ''' and selectors 2 to 4 use neither value.
    ''' </summary>
    Public Function getAcEkycBrokerageScheme(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, tcfirm As String, tcschemecode As String, Optional ByVal gcKSINSQL As String = Nothing)
        Dim t_sql As String = String.Empty

        ' A selector outside 1 to 5 matches no case, so t_sql keeps its empty starting value. In
        ' encryption mode the tail below still appends the random suffix to that empty text and
        ' encrypts the result.
        Select Case tnAngleselection
            Case 1
                t_sql = String.Empty
                t_sql &= StringResources.ReadString(2062643)
                ' The firm value is trimmed and every single quote is doubled, which is the
                ' standard way to put a quote inside an SQL string literal. For example, " O'Neil
                ' " becomes "O''Neil". The value sits between two resource fragments, and fragment
                ' 13870 follows it.
                t_sql &= StringResources.ReadString(2062789) & tcfirm.Trim.Replace("'", "''") & StringResources.ReadString(13870)
                t_sql &= StringResources.ReadString(2062858)
            Case 2
                t_sql = String.Empty
                t_sql &= StringResources.ReadString(2062921)
                t_sql &= StringResources.ReadString(2063034)
            Case 3
                ' This case appends without first resetting t_sql. The variable still holds the
                ' empty string from its declaration, so the result is the same as in the cases
                ' that reset it.
                t_sql &= StringResources.ReadString(2063147)
                t_sql &= StringResources.ReadString(2063236)
            Case 4
                t_sql = String.Empty
                t_sql &= StringResources.ReadString(2063283)
                t_sql &= StringResources.ReadString(2063479)
                t_sql &= StringResources.ReadString(2063534)
            Case 5
                t_sql = String.Empty
                t_sql &= StringResources.ReadString(2063619)
                t_sql &= StringResources.ReadString(2063714)
                t_sql &= StringResources.ReadString(2063888)
                t_sql &= StringResources.ReadString(2064084)
                ' The scheme code is inserted exactly as passed, with no trimming, so any leading
                ' or trailing spaces in tcschemecode end up in the statement text. This is the
                ' only case in this method that reads tcschemecode.
                t_sql &= StringResources.ReadString(2064139) & tcschemecode & StringResources.ReadString(13870)
        End Select
        ' Encryption tail. It runs only when gcKSINSQL equals the string read from resource 2143.
        ' When the argument is left out it stays Nothing, and only a caller that passes that flag
        ' string gets encrypted output; otherwise the plain statement built above is returned
        ' unchanged. The same block is repeated at the end of every method in this class.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single of at least 0 and less than 1, and assigning it to the String
            ' field converts it to text. For example, a result of 0.7055475 is stored as
            ' "0.7055475". The field is overwritten on every encrypted build.
            RandomNum = Rnd()
            ' The random value goes after the finished statement, behind the fragment read from
            ' resource 2146. Repeated builds of the same statement therefore yield different plain
            ' text whenever Rnd returns a different value. It must be appended before encryption
            ' so that it becomes part of the encrypted text.
            t_sql &= StringResources.ReadString(2146) & RandomNum
            ' Logs the full plain statement, including the random suffix, at Debug level through
            ' the shared Logger before encryption replaces it. This is the only place where the
            ' readable text of an encrypted build is recorded.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
            ' The plain text is replaced by whatever CommonCryptoEngine.EncryptSql returns. Its
            ' second argument is read from resource 2184. From here on t_sql no longer holds
            ' readable SQL, so the caller must hand it to something that accepts this encrypted
            ' form.
            t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
            ' Logs the encrypted result at Debug level, so the log pairs each plain statement with
            ' its encrypted output.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
        End If
        Return t_sql
    End Function
    ''' <summary>
    ''' Builds one of two fixed statements. Neither case uses a caller value, so for a given
    ''' selector the plain text differs between calls only by the random suffix in encryption mode.
    ''' The whole build runs inside Try: any exception goes to loclsconnect.catchoperation, and the
    ''' method then returns Nothing.
    ''' </summary>
    Public Function getAutoprocesssetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty
            ' Writes an entry log line before the Select. GetCurrentMethod().Name supplies the
            ' method's own name, here "getAutoprocesssetting", and the selector follows it. Every
            ' call is therefore logged, including calls whose selector matches no case. The same
            ' line opens every later method, each logging its own name.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Case 1 assigns the first fragment, which discards anything held before, and
                    ' then appends nine more fixed fragments.
                    t_sql = StringResources.ReadString(2064224)
                    t_sql &= StringResources.ReadString(2064321)
                    t_sql &= StringResources.ReadString(2064410)
                    t_sql &= StringResources.ReadString(2064491)
                    t_sql &= StringResources.ReadString(2064572)
                    t_sql &= StringResources.ReadString(2064673)
                    t_sql &= StringResources.ReadString(2064772)
                    t_sql &= StringResources.ReadString(2064861)
                    t_sql &= StringResources.ReadString(2064956)
                    t_sql &= StringResources.ReadString(2065053)
                Case 2
                    ' Case 2 joins twenty-one fixed fragments with no caller input. Changing the
                    ' order of these appends changes the statement, because each fragment simply
                    ' follows the previous one.
                    t_sql = StringResources.ReadString(2065114)
                    t_sql &= StringResources.ReadString(2065213)
                    t_sql &= StringResources.ReadString(2065308)
                    t_sql &= StringResources.ReadString(2065397)
                    t_sql &= StringResources.ReadString(2065480)
                    t_sql &= StringResources.ReadString(2065563)
                    t_sql &= StringResources.ReadString(2065664)
                    t_sql &= StringResources.ReadString(2065765)
                    t_sql &= StringResources.ReadString(2065856)
                    t_sql &= StringResources.ReadString(2065951)
                    t_sql &= StringResources.ReadString(2066050)
                    t_sql &= StringResources.ReadString(2066145)
                    t_sql &= StringResources.ReadString(2066236)
                    t_sql &= StringResources.ReadString(2066331)
                    t_sql &= StringResources.ReadString(2066424)
                    t_sql &= StringResources.ReadString(2066513)
                    t_sql &= StringResources.ReadString(2066606)
                    t_sql &= StringResources.ReadString(2066687)
                    t_sql &= StringResources.ReadString(2066784)
                    t_sql &= StringResources.ReadString(2066879)
                    t_sql &= StringResources.ReadString(2066968)
            End Select
            ' Same encryption tail as in getAcEkycBrokerageScheme. Here it sits inside the Try, so
            ' a failure in EncryptSql or in the logger is caught below instead of reaching the
            ' caller.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            ' catchoperation receives the exception. The Function then ends without a Return, so
            ' the caller gets Nothing rather than a statement and should check for it.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Has no As clause, so the declared return type is Object, holding the t_sql string or Nothing
    ''' after an exception. Selectors 1 to 19 each read only some parameters. tcfirm is used by 2,
    ''' 6, 8, 9 and 11; tcformcode by 4; tcclientcode by 5, 6, 7 and 17; tcexchange by 7, 8, 9 and
    ''' 11; tcfinancialyear by 9 and 11; tccommonclientnumber by 12 to 17 and 19; tcsignatureno by
    ''' 16; and the two dates by 18. Cases 1, 3 and 10 use no caller value.
    ''' </summary>
    Public Function getAutoProcessAccount(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfirm As String, ByVal tcformcode As String, ByVal tcclientcode As String, ByVal tcexchange As String, ByVal tcfinancialyear As String, ByVal tccommonclientnumber As String, ByVal tcsignatureno As String, ByVal tcfromdt As String, ByVal tctodate As String, Optional ByVal gcKSINSQL As String = Nothing)
        Try
            Dim t_sql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Case 1 joins ten fixed fragments. The first one is assigned rather than
                    ' appended, which starts the text fresh.
                    t_sql = StringResources.ReadString(2067031)
                    t_sql &= StringResources.ReadString(2067177)
                    t_sql &= StringResources.ReadString(2067349)
                    t_sql &= StringResources.ReadString(2067483)
                    t_sql &= StringResources.ReadString(2067697)
                    t_sql &= StringResources.ReadString(2067831)
                    t_sql &= StringResources.ReadString(2068015)
                    t_sql &= StringResources.ReadString(2068229)
                    t_sql &= StringResources.ReadString(2068407)
                    t_sql &= StringResources.ReadString(2068530)
                Case 2
                    ' Case 2 is the longest statement here. The firm value is spliced in about
                    ' halfway through, and the fragments after it continue the same statement.
                    t_sql = StringResources.ReadString(2068595)
                    t_sql &= StringResources.ReadString(2068729)
                    t_sql &= StringResources.ReadString(2068925)
                    t_sql &= StringResources.ReadString(2069143)
                    t_sql &= StringResources.ReadString(2069341)
                    t_sql &= StringResources.ReadString(2069513)
                    t_sql &= StringResources.ReadString(2069659)
                    t_sql &= StringResources.ReadString(2069851)
                    t_sql &= StringResources.ReadString(2070135)
                    t_sql &= StringResources.ReadString(2070267)
                    t_sql &= StringResources.ReadString(2070360)
                    t_sql &= StringResources.ReadString(2070445)
                    t_sql &= StringResources.ReadString(2070528)
                    t_sql &= StringResources.ReadString(2070621)
                    t_sql &= StringResources.ReadString(2070791)
                    t_sql &= StringResources.ReadString(2070933)
                    t_sql &= StringResources.ReadString(2071107)
                    ' tcfirm is inserted as passed, without trimming or quote doubling, and
                    ' fragment 751 follows it. Fragment 751 closes the inserted value in many
                    ' cases across this class.
                    t_sql &= StringResources.ReadString(2071281) & tcfirm & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2071360)
                    t_sql &= StringResources.ReadString(2071381)
                    t_sql &= StringResources.ReadString(2071557)
                    t_sql &= StringResources.ReadString(2071745)
                    t_sql &= StringResources.ReadString(2071881)
                    t_sql &= StringResources.ReadString(2072083)
                    t_sql &= StringResources.ReadString(2072259)
                    t_sql &= StringResources.ReadString(2072409)
                    t_sql &= StringResources.ReadString(2072605)
                    t_sql &= StringResources.ReadString(2072795)
                    t_sql &= StringResources.ReadString(2072933)
                    t_sql &= StringResources.ReadString(2073030)
                    t_sql &= StringResources.ReadString(2073119)
                    t_sql &= StringResources.ReadString(2073206)
                    t_sql &= StringResources.ReadString(2073299)
                    t_sql &= StringResources.ReadString(2073477)
                Case 3
                    ' Case 3 starts with the same opening fragment as case 2 and reuses many of
                    ' its later fragments, such as 2071360, 2071557 and 2072933 to 2073477. It has
                    ' no firm value, though. Because the resource is shared, changing the text of
                    ' a shared resource id changes both statements.
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2068595)
                    t_sql &= StringResources.ReadString(2073655)
                    t_sql &= StringResources.ReadString(2073853)
                    t_sql &= StringResources.ReadString(2074073)
                    t_sql &= StringResources.ReadString(2074273)
                    t_sql &= StringResources.ReadString(2074447)
                    t_sql &= StringResources.ReadString(2074595)
                    t_sql &= StringResources.ReadString(2074789)
                    t_sql &= StringResources.ReadString(2075125)
                    t_sql &= StringResources.ReadString(2075279)
                    t_sql &= StringResources.ReadString(2075415)
                    t_sql &= StringResources.ReadString(2075510)
                    t_sql &= StringResources.ReadString(2075597)
                    t_sql &= StringResources.ReadString(2075682)
                    t_sql &= StringResources.ReadString(2075777)
                    t_sql &= StringResources.ReadString(2075870)
                    t_sql &= StringResources.ReadString(2076042)
                    t_sql &= StringResources.ReadString(2076186)
                    t_sql &= StringResources.ReadString(2076362)
                    t_sql &= StringResources.ReadString(2071360)
                    t_sql &= StringResources.ReadString(2076538)
                    t_sql &= StringResources.ReadString(2071557)
                    t_sql &= StringResources.ReadString(2076716)
                    t_sql &= StringResources.ReadString(2076940)
                    t_sql &= StringResources.ReadString(2077128)
                    t_sql &= StringResources.ReadString(2077318)
                    t_sql &= StringResources.ReadString(2077476)
                    t_sql &= StringResources.ReadString(2077573)
                    t_sql &= StringResources.ReadString(2077813)
                    t_sql &= StringResources.ReadString(2077969)
                    t_sql &= StringResources.ReadString(2072933)
                    t_sql &= StringResources.ReadString(2073030)
                    t_sql &= StringResources.ReadString(2073119)
                    t_sql &= StringResources.ReadString(2073206)
                    t_sql &= StringResources.ReadString(2078107)
                    t_sql &= StringResources.ReadString(2073299)
                    t_sql &= StringResources.ReadString(2073477)
                Case 4
                    t_sql = StringResources.ReadString(2078202)
                    t_sql &= StringResources.ReadString(2078404)
                    t_sql &= StringResources.ReadString(2078538)
                    ' Case 4 places the form code, as passed, at the end of the statement,
                    ' followed only by fragment 751.
                    t_sql &= StringResources.ReadString(2078589) & tcformcode & StringResources.ReadString(751)
                Case 5
                    ' Case 5 is a single fragment plus the client code with its single quotes
                    ' doubled. For example, "AB'C" becomes "AB''C". tcclientcode must not be
                    ' Nothing, because Replace is called on it; a Nothing value ends in
                    ' catchoperation.
                    t_sql = StringResources.ReadString(2078664) & tcclientcode.Replace("'", "''") & StringResources.ReadString(751)
                Case 6
                    t_sql = StringResources.ReadString(2078838)
                    t_sql &= StringResources.ReadString(2078998)
                    t_sql &= StringResources.ReadString(2079101)
                    t_sql &= StringResources.ReadString(2079188)
                    t_sql &= StringResources.ReadString(708664)
                    ' Case 6 inserts the firm and then the client code, each as passed and each
                    ' closed by fragment 751, before the final fragment 2079502.
                    t_sql &= StringResources.ReadString(2079354) & tcfirm & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2079431) & tcclientcode & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2079502)
                Case 7
                    ' The exchange value is trimmed and placed right after the first fragment, so
                    ' it appears near the start of the statement. The client code comes last.
                    t_sql = StringResources.ReadString(2079730) & tcexchange.Trim & StringResources.ReadString(2079765)
                    t_sql &= StringResources.ReadString(2079846)
                    t_sql &= StringResources.ReadString(2080010)
                    t_sql &= StringResources.ReadString(2080178)
                    t_sql &= StringResources.ReadString(2080338)
                    t_sql &= StringResources.ReadString(2080538)
                    t_sql &= StringResources.ReadString(2080589) & tcclientcode & StringResources.ReadString(751)
                Case 8
                    t_sql = StringResources.ReadString(2080662)
                    ' tcexchange goes in untrimmed, and fragment 20273 closes it.
                    t_sql &= StringResources.ReadString(2080878) & tcexchange & StringResources.ReadString(20273)
                    ' The firm clause is added only when tcfirm holds something other than spaces.
                    ' For example, "  " is skipped, while " F1 " is inserted untrimmed as " F1 ".
                    ' tcfirm must not be Nothing, because Trim is called on it.
                    If tcfirm.Trim <> String.Empty Then t_sql &= StringResources.ReadString(2080915) & tcfirm & StringResources.ReadString(384601)
                    t_sql &= StringResources.ReadString(2080960)
                Case 9
                    t_sql = StringResources.ReadString(2081039)
                    t_sql &= StringResources.ReadString(2081120)
                    t_sql &= StringResources.ReadString(2081215)
                    t_sql &= StringResources.ReadString(2081290)
                    ' Case 9 filters by firm, exchange and financial year in that order. The firm
                    ' is closed by fragment 384601 and the exchange by fragment 20273.
                    t_sql &= StringResources.ReadString(2081367) & tcfirm & StringResources.ReadString(384601)
                    t_sql &= StringResources.ReadString(2081416) & tcexchange & StringResources.ReadString(20273)
                    t_sql &= StringResources.ReadString(2081469) & tcfinancialyear & StringResources.ReadString(751)
                Case 10
                    ' Case 10 joins fifteen fixed fragments and takes no caller input.
                    t_sql = StringResources.ReadString(2081502)
                    t_sql &= StringResources.ReadString(2081615)
                    t_sql &= StringResources.ReadString(2081722)
                    t_sql &= StringResources.ReadString(2081833)
                    t_sql &= StringResources.ReadString(2081944)
                    t_sql &= StringResources.ReadString(2082055)
                    t_sql &= StringResources.ReadString(2082162)
                    t_sql &= StringResources.ReadString(2082271)
                    t_sql &= StringResources.ReadString(2082376)
                    t_sql &= StringResources.ReadString(2082467)
                    t_sql &= StringResources.ReadString(2082554)
                    t_sql &= StringResources.ReadString(2082633)
                    t_sql &= StringResources.ReadString(2082769)
                    t_sql &= StringResources.ReadString(2082937)
                    t_sql &= StringResources.ReadString(2083095)
                Case 11
                    t_sql = StringResources.ReadString(2083257)
                    ' Case 11 uses the same trio of firm, exchange and financial year as case 9,
                    ' and the year clause is the very same fragment 2081469. The firm and exchange
                    ' are introduced and closed by different fragments, though.
                    t_sql &= StringResources.ReadString(1818817) & tcfirm & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2083389) & tcexchange & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2081469) & tcfinancialyear & StringResources.ReadString(751)
                Case 12
                    t_sql = String.Empty
                    ' Val reads the leading numeric part of the text, and CStr turns it back into
                    ' a string, so only a number reaches the statement. For example, "  00123abc"
                    ' gives 123, which becomes "123", and an empty string gives "0".
                    t_sql &= StringResources.ReadString(2083434) & CStr(Val(tccommonclientnumber))
                Case 13
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2083634)
                    t_sql &= StringResources.ReadString(2083790)
                    t_sql &= StringResources.ReadString(2083938)
                    ' Here tccommonclientnumber is inserted as raw text, closed by fragment 53021,
                    ' without going through Val as in cases 12 and 17. Any non-numeric characters
                    ' therefore appear in the statement as given.
                    t_sql &= StringResources.ReadString(2084017) & tccommonclientnumber & StringResources.ReadString(53021)
                    t_sql &= StringResources.ReadString(2084112)
                    t_sql &= StringResources.ReadString(2084274)
                Case 14
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2084454)
                    t_sql &= StringResources.ReadString(2084630)
                    t_sql &= StringResources.ReadString(2084792)
                    ' Case 14 uses the same shape as case 13: three opening fragments, the client
                    ' number closed by fragment 53021, and two closing fragments. Only the
                    ' fragment ids differ.
                    t_sql &= StringResources.ReadString(2084881) & tccommonclientnumber & StringResources.ReadString(53021)
                    t_sql &= StringResources.ReadString(2084986)
                    t_sql &= StringResources.ReadString(2085158)
                Case 15
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2085352)
                    t_sql &= StringResources.ReadString(2085562)
                    ' Case 15 inserts the client number after two opening fragments, with the same
                    ' 53021 closer as cases 13 and 14.
                    t_sql &= StringResources.ReadString(2085645) & tccommonclientnumber & StringResources.ReadString(53021)
                    t_sql &= StringResources.ReadString(2085744)
                    t_sql &= StringResources.ReadString(2085910)
                Case 16
                    ' Appending String.Empty changes nothing. t_sql is still empty at this point,
                    ' so this case starts from empty text like the others.
                    t_sql &= String.Empty
                    t_sql &= StringResources.ReadString(2086088)
                    t_sql &= StringResources.ReadString(2086195)
                    ' Case 16 needs both a signature number and a common client number. Each is
                    ' inserted as passed and closed by fragment 53021, with the signature number
                    ' placed earlier in the statement.
                    t_sql &= StringResources.ReadString(2086258) & tcsignatureno & StringResources.ReadString(53021)
                    t_sql &= StringResources.ReadString(2086309)
                    t_sql &= StringResources.ReadString(2086455)
                    t_sql &= StringResources.ReadString(2086607)
                    t_sql &= StringResources.ReadString(2086809)
                    t_sql &= StringResources.ReadString(2086904) & tccommonclientnumber & StringResources.ReadString(53021)
                    t_sql &= StringResources.ReadString(2087050)
                Case 17
                    t_sql = StringResources.ReadString(2087127)
                    t_sql &= StringResources.ReadString(2087335)
                    t_sql &= StringResources.ReadString(2087495) & tcclientcode & StringResources.ReadString(751)
                    ' The client code goes in as passed, and the common client number goes through
                    ' Val, as in case 12. For example, "7X" becomes "7", which keeps that part
                    ' numeric.
                    t_sql &= StringResources.ReadString(2087562) & CStr(Val(tccommonclientnumber))
                Case 18
                    t_sql = StringResources.ReadString(2087655)
                    t_sql &= StringResources.ReadString(2087831)
                    t_sql &= StringResources.ReadString(2088045)
                    t_sql &= StringResources.ReadString(2088217)
                    t_sql &= StringResources.ReadString(2088320)
                    t_sql &= StringResources.ReadString(2088498)
                    t_sql &= StringResources.ReadString(2088605)
                    t_sql &= StringResources.ReadString(2088781)
                    t_sql &= StringResources.ReadString(2088874)
                    t_sql &= StringResources.ReadString(2089046)
                    t_sql &= StringResources.ReadString(2089133)
                    t_sql &= StringResources.ReadString(2089230)
                    ' The date range is added only when both dates are non-empty. If only one date
                    ' is given, no date condition is appended at all. Both dates are inserted as
                    ' passed, each followed by fragment 213618.
                    If tcfromdt <> "" And tctodate <> "" Then
                        t_sql &= StringResources.ReadString(2089333) & tcfromdt & StringResources.ReadString(213618)
                        t_sql &= StringResources.ReadString(2089481) & tctodate & StringResources.ReadString(213618)
                    End If
                Case 19
                    ' Case 19 is a single fragment followed by the common client number, inserted
                    ' as raw text and closed by fragment 53021.
                    t_sql = StringResources.ReadString(2089629) & tccommonclientnumber & StringResources.ReadString(53021)
            End Select
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of six statements. tcserialno is read by selectors 2, 4 and 6, and tcfirm only by
    ''' selector 3. Selectors 1 and 5 are fixed text. Errors go to catchoperation, and the method
    ''' then returns Nothing.
    ''' </summary>
    Public Function getfrminventory(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcserialno As String, ByVal tcfirm As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Case 1 appends without resetting, relying on t_sql still being the empty
                    ' declaration value. It joins eight fixed fragments.
                    t_sql &= StringResources.ReadString(2089773)
                    t_sql &= StringResources.ReadString(2089884)
                    t_sql &= StringResources.ReadString(2089979)
                    t_sql &= StringResources.ReadString(2090086)
                    t_sql &= StringResources.ReadString(2090175)
                    t_sql &= StringResources.ReadString(2090274)
                    t_sql &= StringResources.ReadString(2090351)
                    t_sql &= StringResources.ReadString(2090481)
                Case 2
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2090522)
                    t_sql &= StringResources.ReadString(2090682)
                    ' The serial clause is optional. With an empty serial number, only the two
                    ' base fragments are returned. Otherwise the number is added with its single
                    ' quotes doubled and fragment 13870 after it.
                    If tcserialno <> "" Then
                        t_sql &= StringResources.ReadString(2090789) & tcserialno.Replace("'", "''") & StringResources.ReadString(13870)
                    End If
                Case 3
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2090830)
                    t_sql &= StringResources.ReadString(2090927)
                    ' The firm condition is added only for a non-empty tcfirm. The value is
                    ' inserted untrimmed and without quote doubling, followed by fragment 13870.
                    If tcfirm <> "" Then t_sql &= StringResources.ReadString(2090968) & tcfirm & StringResources.ReadString(13870)
                Case 4
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2091011)
                    t_sql &= StringResources.ReadString(2091157)
                    t_sql &= StringResources.ReadString(2091361)
                    ' The serial number is the last item of the plain statement, with no closing
                    ' fragment after it. In encryption mode the random suffix fragment follows it
                    ' directly.
                    t_sql &= StringResources.ReadString(2091454) & tcserialno
                Case 5
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2091529)
                    t_sql &= StringResources.ReadString(2091640)
                Case 6
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2091828)
                    ' Case 6 has the same shape as case 4: fixed fragments ending in the raw
                    ' serial number.
                    t_sql &= StringResources.ReadString(2091966) & tcserialno
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds inward listing statements. Most cases filter on tccond and then decide whether to
    ''' append the caller-built branch filter by comparing tclogintype with tcvalue. tcserail is
    ''' read only by cases 8 to 11. Errors go to catchoperation, and the method then returns
    ''' Nothing.
    ''' </summary>
    Public Function getInwardfill(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccond As String, ByVal tclogintype As String, ByVal tcvalue As String, ByVal tcbranchfilter As String, ByVal tcserail As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2092041)
                    t_sql &= StringResources.ReadString(2092235)
                    t_sql &= StringResources.ReadString(2092427)
                    t_sql &= StringResources.ReadString(2092494)
                Case 2
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2092571)
                    t_sql &= StringResources.ReadString(2092723)
                    t_sql &= StringResources.ReadString(2092796)
                    t_sql &= StringResources.ReadString(2092863)
                Case 3
                    ' Case 3 is one fragment and the trimmed condition, closed by fragment 751.
                    t_sql = StringResources.ReadString(2092932) & tccond.Trim & StringResources.ReadString(751)
                Case 4
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2093055)
                    t_sql &= StringResources.ReadString(2093150)
                    t_sql &= StringResources.ReadString(2093261)
                    t_sql &= StringResources.ReadString(2093397)
                    t_sql &= StringResources.ReadString(2093514)
                    ' tccond is inserted as passed between fragments 2093585 and 2093628, and
                    ' fragment 616101 closes the statement.
                    t_sql &= StringResources.ReadString(2093585) & tccond & StringResources.ReadString(2093628)
                    t_sql &= StringResources.ReadString(616101)
                Case 5
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2093055)
                    t_sql &= StringResources.ReadString(2093150)
                    t_sql &= StringResources.ReadString(2093261)
                    t_sql &= StringResources.ReadString(2093397)
                    ' Case 5 is identical to case 4 except for this fifth fragment, 2093655
                    ' instead of 2093514. Shared fragments 2093055 to 2093397 and 2093585 appear
                    ' in both cases, so changes to them affect both.
                    t_sql &= StringResources.ReadString(2093655)
                    t_sql &= StringResources.ReadString(2093585) & tccond & StringResources.ReadString(2093628)
                    t_sql &= StringResources.ReadString(616101)
                Case 6
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2093726)
                    t_sql &= StringResources.ReadString(2093823)
                    t_sql &= StringResources.ReadString(2093924)
                    t_sql &= StringResources.ReadString(2094029)
                    t_sql &= StringResources.ReadString(2094148)
                    t_sql &= StringResources.ReadString(2094466)
                    t_sql &= StringResources.ReadString(2094652)
                    t_sql &= StringResources.ReadString(2094898)
                    t_sql &= StringResources.ReadString(2094979)
                    t_sql &= StringResources.ReadString(2095281)
                    t_sql &= StringResources.ReadString(2095525)
                    t_sql &= StringResources.ReadString(2095743)
                    t_sql &= StringResources.ReadString(2093150)
                    t_sql &= StringResources.ReadString(2093261)
                    t_sql &= StringResources.ReadString(2093397)
                    ' The condition ends this part with no closing fragment, so whatever follows,
                    ' either the branch filter or fragment 2095856, is joined directly after it.
                    t_sql &= StringResources.ReadString(2093585) & tccond
                    ' The branch filter is appended only when the two strings are equal. It is
                    ' used verbatim, so the caller must pass a complete SQL fragment that fits
                    ' right after the condition text.
                    If tclogintype = tcvalue Then
                        t_sql &= tcbranchfilter
                    End If
                    t_sql &= StringResources.ReadString(2095856)
                Case 7
                    ' Case 7 starts from the empty declaration value without resetting and joins
                    ' sixteen fixed fragments before the login-type test.
                    t_sql &= StringResources.ReadString(2095927)
                    t_sql &= StringResources.ReadString(2096093)
                    t_sql &= StringResources.ReadString(2096178)
                    t_sql &= StringResources.ReadString(2096394)
                    t_sql &= StringResources.ReadString(2096566)
                    t_sql &= StringResources.ReadString(2096756)
                    t_sql &= StringResources.ReadString(2096920)
                    t_sql &= StringResources.ReadString(2097021)
                    t_sql &= StringResources.ReadString(2097261)
                    t_sql &= StringResources.ReadString(2097481)
                    t_sql &= StringResources.ReadString(2097659)
                    t_sql &= StringResources.ReadString(2097811)
                    t_sql &= StringResources.ReadString(2097965)
                    t_sql &= StringResources.ReadString(2098038)
                    t_sql &= StringResources.ReadString(2098153)
                    t_sql &= StringResources.ReadString(2098202)
                    ' Unlike case 6, both branches add a fragment here. A matching login type adds
                    ' fragment 2098309 and then the branch filter, while any other value adds only
                    ' fragment 2098348.
                    If tclogintype = tcvalue Then
                        t_sql &= StringResources.ReadString(2098309)
                        t_sql &= tcbranchfilter
                    Else
                        t_sql &= StringResources.ReadString(2098348)
                    End If
                Case 8
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2098387)
                    t_sql &= StringResources.ReadString(2098597)
                    t_sql &= StringResources.ReadString(2098813)
                    t_sql &= StringResources.ReadString(2098993)
                    t_sql &= StringResources.ReadString(2099179)
                    t_sql &= StringResources.ReadString(2099355)
                    t_sql &= StringResources.ReadString(2099432)
                    t_sql &= StringResources.ReadString(2099852)
                    t_sql &= StringResources.ReadString(2100050)
                    t_sql &= StringResources.ReadString(2100242)
                    t_sql &= StringResources.ReadString(2100422)
                    t_sql &= StringResources.ReadString(2100604)
                    t_sql &= StringResources.ReadString(2100776)
                    t_sql &= StringResources.ReadString(2100964)
                    t_sql &= StringResources.ReadString(2101158)
                    t_sql &= StringResources.ReadString(2101322)
                    t_sql &= StringResources.ReadString(2101490)
                    t_sql &= StringResources.ReadString(2101702)
                    t_sql &= StringResources.ReadString(2101914)
                    t_sql &= StringResources.ReadString(2102114)
                    t_sql &= StringResources.ReadString(2102316)
                    t_sql &= StringResources.ReadString(2102510)
                    t_sql &= StringResources.ReadString(2102698)
                    t_sql &= StringResources.ReadString(2093150)
                    ' The serial value is inserted raw, directly between fragments 2102848 and
                    ' 2102917, in the middle of the statement. It is not at the end.
                    t_sql &= StringResources.ReadString(2102848) & tcserail
                    t_sql &= StringResources.ReadString(2102917)
                    t_sql &= StringResources.ReadString(2103053)
                    t_sql &= StringResources.ReadString(2093585) & tccond
                    ' The same equality test as in case 6 decides whether the raw branch filter
                    ' follows the condition. Nothing comes after it in this case.
                    If tclogintype = tcvalue Then t_sql &= tcbranchfilter
                Case 9
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2103170)
                    t_sql &= StringResources.ReadString(2103195)
                    t_sql &= StringResources.ReadString(2103387)
                    t_sql &= StringResources.ReadString(2103426)
                    t_sql &= StringResources.ReadString(2103489)
                    t_sql &= StringResources.ReadString(2103568)
                    t_sql &= StringResources.ReadString(2103605)
                    t_sql &= StringResources.ReadString(2103630)
                    t_sql &= StringResources.ReadString(2103723)
                    t_sql &= StringResources.ReadString(2103901)
                    t_sql &= StringResources.ReadString(2103988)
                    t_sql &= StringResources.ReadString(2104132)
                    t_sql &= StringResources.ReadString(2104183)
                    ' Case 9 places the serial value after 2104254, and twelve more fixed
                    ' fragments follow. None of them depend on caller input.
                    t_sql &= StringResources.ReadString(2104254) & tcserail
                    t_sql &= StringResources.ReadString(2104297)
                    t_sql &= StringResources.ReadString(2104334)
                    t_sql &= StringResources.ReadString(1296789)
                    t_sql &= StringResources.ReadString(1296836)
                    t_sql &= StringResources.ReadString(1296879)
                    t_sql &= StringResources.ReadString(1296920)
                    t_sql &= StringResources.ReadString(1296977)
                    t_sql &= StringResources.ReadString(1297064)
                    t_sql &= StringResources.ReadString(1297127)
                    t_sql &= StringResources.ReadString(1297198)
                    t_sql &= StringResources.ReadString(2104359)
                    t_sql &= StringResources.ReadString(2104474)
                Case 10
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2104535)
                    t_sql &= StringResources.ReadString(2104648)
                    t_sql &= StringResources.ReadString(2104747)
                    t_sql &= StringResources.ReadString(2104844)
                    t_sql &= StringResources.ReadString(2104990)
                    t_sql &= StringResources.ReadString(2105095)
                    t_sql &= StringResources.ReadString(2105184)
                    t_sql &= StringResources.ReadString(2105293)
                    t_sql &= StringResources.ReadString(2105425)
                    ' Case 10 ends with the raw serial value after nine fixed fragments.
                    t_sql &= StringResources.ReadString(2105472) & tcserail
                Case 11
                    t_sql = StringResources.ReadString(2105541) & tccond.Trim & StringResources.ReadString(751)
                    ' tcserail is trimmed and compared with resource string 2105707; on a match,
                    ' fragment 2105732 is added before any branch filter. getinwardValidation case
                    ' 7 uses the same test on tcdoctype, and Setbranch case 4 uses it on an
                    ' untrimmed tccond.
                    If tcserail.Trim = StringResources.ReadString(2105707) Then t_sql &= StringResources.ReadString(2105732)
                    If tclogintype = tcvalue Then t_sql &= tcbranchfilter
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of four statements. Each can end with the caller's branch filter when tclogintype
    ''' equals tcvalue. Cases 1 to 3 share one shape: three fixed fragments, the condition, fragment
    ''' 751 and the optional filter. Errors go to catchoperation, and the method then returns
    ''' Nothing.
    ''' </summary>
    Public Function Setbranch(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccond As String, ByVal tclogintype As String, ByVal tcvalue As String, ByVal tcbranchfilter As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2105807)
                    t_sql &= StringResources.ReadString(2105924)
                    t_sql &= StringResources.ReadString(2106039)
                    ' Calling ToString on a String returns the same string, so this is simply the
                    ' trimmed condition. Cases 1 and 2 trim it, while case 3 inserts it as passed.
                    t_sql &= StringResources.ReadString(2106162) & tccond.ToString().Trim() & StringResources.ReadString(751)
                    If tclogintype = tcvalue Then
                        t_sql &= tcbranchfilter
                    End If
                Case 2
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2106251)
                    t_sql &= StringResources.ReadString(2106346)
                    t_sql &= StringResources.ReadString(2106441)
                    t_sql &= StringResources.ReadString(2106502) & tccond.Trim & StringResources.ReadString(751)
                    If tclogintype = tcvalue Then
                        t_sql &= tcbranchfilter
                    End If
                Case 3
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2106571)
                    t_sql &= StringResources.ReadString(2106692)
                    t_sql &= StringResources.ReadString(2106811)
                    ' Case 3 inserts tccond without trimming, unlike cases 1 and 2, so surrounding
                    ' spaces become part of the statement.
                    t_sql &= StringResources.ReadString(2106898) & tccond & StringResources.ReadString(751)
                    If tclogintype = tcvalue Then
                        t_sql &= tcbranchfilter
                    End If
                Case 4
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2106991)
                    t_sql &= StringResources.ReadString(2107177)
                    t_sql &= StringResources.ReadString(2107379)
                    t_sql &= StringResources.ReadString(2107593)
                    t_sql &= StringResources.ReadString(2107785)
                    t_sql &= StringResources.ReadString(2107886)
                    t_sql &= StringResources.ReadString(2108030)
                    t_sql &= StringResources.ReadString(2108220)
                    t_sql &= StringResources.ReadString(2108418)
                    t_sql &= StringResources.ReadString(2108505)
                    t_sql &= StringResources.ReadString(2108677)
                    t_sql &= StringResources.ReadString(2108853)
                    t_sql &= StringResources.ReadString(2109029)
                    t_sql &= StringResources.ReadString(2109203)
                    t_sql &= StringResources.ReadString(2109371)
                    ' Case 4 compares the untrimmed tccond with resource string 2105707; a match
                    ' adds fragment 2105732. getInwardfill case 11 runs the same test on a trimmed
                    ' value, so " X " would match there but not here.
                    If tccond = StringResources.ReadString(2105707) Then t_sql &= StringResources.ReadString(2105732)
                    If tclogintype = tcvalue Then
                        t_sql &= tcbranchfilter
                    End If
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of two statements. Each is split three ways on the account type tcacctype, which
    ''' is compared with resource strings, and the email or mobile value, PAN and client code are
    ''' spliced into each variant. Errors, including a Nothing input that gets Trim or Replace
    ''' called on it, go to catchoperation, and the method then returns Nothing.
    ''' </summary>
    Public Function getInwardEMAILMOBILE(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcemailmobile As String, ByVal tcpan As String, ByVal tcclientcode As String, ByVal tcacctype As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' The If tests four account types. A match on any of them takes the first
                    ' variant, even where the ElseIf below lists the same value.
                    If (tcacctype = StringResources.ReadString(1294796) Or tcacctype = StringResources.ReadString(2046416) Or tcacctype = StringResources.ReadString(2109507) Or tcacctype = StringResources.ReadString(2109510)) Then
                        t_sql = StringResources.ReadString(2109513)
                        t_sql &= StringResources.ReadString(2109707)
                        t_sql &= StringResources.ReadString(2109893)
                        t_sql &= StringResources.ReadString(2109988)
                        t_sql &= StringResources.ReadString(2110286)
                        t_sql &= StringResources.ReadString(2110440)
                        t_sql &= StringResources.ReadString(2110606)
                        t_sql &= StringResources.ReadString(2110766)
                        t_sql &= StringResources.ReadString(2110916)
                        t_sql &= StringResources.ReadString(2111074) & tcemailmobile.Trim.ToUpper.Replace("'", "''") & StringResources.ReadString(751)
                        ' In this first variant the PAN and client code have their quotes doubled
                        ' but are not trimmed. The other two variants trim them first.
                        t_sql &= StringResources.ReadString(2111179) & tcpan.Replace("'", "''") & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2111266) & tcclientcode.Replace("'", "''") & StringResources.ReadString(751)
                    ElseIf (tcacctype = StringResources.ReadString(2046410) Or tcacctype = StringResources.ReadString(2046413) Or tcacctype = StringResources.ReadString(2109507) Or tcacctype = StringResources.ReadString(2109510)) Then
                        t_sql = StringResources.ReadString(2111349)
                        t_sql &= StringResources.ReadString(2111543)
                        t_sql &= StringResources.ReadString(2109893)
                        t_sql &= StringResources.ReadString(2111721)
                        t_sql &= StringResources.ReadString(1662143)
                        t_sql &= StringResources.ReadString(2112019)
                        t_sql &= StringResources.ReadString(2110606)
                        t_sql &= StringResources.ReadString(2110916)
                        t_sql &= StringResources.ReadString(2112185)
                        t_sql &= StringResources.ReadString(2111074) & tcemailmobile.Trim.ToUpper.Replace("'", "''") & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2111179) & tcpan.Trim.Replace("'", "''") & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2111266) & tcclientcode.Trim.Replace("'", "''") & StringResources.ReadString(751)
                    Else
                        ' Any other account type, including an empty one, gets this third variant.
                        ' It uses its own fragments for the three value clauses: 2113178, 2113285
                        ' and 2113374.
                        t_sql = StringResources.ReadString(2112327)
                        t_sql &= StringResources.ReadString(2112457)
                        t_sql &= StringResources.ReadString(2112556)
                        t_sql &= StringResources.ReadString(2112702)
                        t_sql &= StringResources.ReadString(2112860)
                        t_sql &= StringResources.ReadString(2113018)
                        t_sql &= StringResources.ReadString(2113178) & tcemailmobile.Trim.ToUpper.Replace("'", "''") & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2113285) & tcpan.Trim.Replace("'", "''") & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2113374) & tcclientcode.Trim.Replace("'", "''") & StringResources.ReadString(751)
                    End If
                Case 2
                    ' Case 2 repeats the same three-way account-type split as case 1, with the
                    ' same reach for the ElseIf, but builds different statements.
                    If (tcacctype = StringResources.ReadString(1294796) Or tcacctype = StringResources.ReadString(2046416) Or tcacctype = StringResources.ReadString(2109507) Or tcacctype = StringResources.ReadString(2109510)) Then
                        t_sql = StringResources.ReadString(2113459)
                        t_sql &= StringResources.ReadString(2113655)
                        t_sql &= StringResources.ReadString(2113843)
                        t_sql &= StringResources.ReadString(2113940)
                        t_sql &= StringResources.ReadString(2114240)
                        t_sql &= StringResources.ReadString(2114396)
                        t_sql &= StringResources.ReadString(2114564)
                        t_sql &= StringResources.ReadString(2114732)
                        t_sql &= StringResources.ReadString(2113018)
                        t_sql &= StringResources.ReadString(2114884) & tcemailmobile.Trim & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2113285) & tcpan.Trim & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2114977) & tcclientcode.Trim & StringResources.ReadString(751)
                    ElseIf (tcacctype = StringResources.ReadString(2046410) Or tcacctype = StringResources.ReadString(2046413) Or tcacctype = StringResources.ReadString(2109507) Or tcacctype = StringResources.ReadString(2109510)) Then
                        t_sql = StringResources.ReadString(2111349)
                        t_sql &= StringResources.ReadString(2111543)
                        t_sql &= StringResources.ReadString(2109893)
                        t_sql &= StringResources.ReadString(2115050)
                        t_sql &= StringResources.ReadString(2115234)
                        t_sql &= StringResources.ReadString(1662143)
                        t_sql &= StringResources.ReadString(2112019)
                        t_sql &= StringResources.ReadString(2115364)
                        t_sql &= StringResources.ReadString(2110916)
                        t_sql &= StringResources.ReadString(2112185)
                        t_sql &= StringResources.ReadString(2115530) & tcemailmobile.Trim & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2111179) & tcpan.Trim & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2111266) & tcclientcode.Trim & StringResources.ReadString(751)
                    Else
                        ' This third variant of case 2 shares fragments 2112702, 2112860, 2113018,
                        ' 2113285 and 2113374 with the third variant of case 1.
                        t_sql = StringResources.ReadString(2115621)
                        t_sql &= StringResources.ReadString(2113843)
                        t_sql &= StringResources.ReadString(2115753)
                        t_sql &= StringResources.ReadString(2112702)
                        t_sql &= StringResources.ReadString(2112860)
                        t_sql &= StringResources.ReadString(2113018)
                        t_sql &= StringResources.ReadString(2114884) & tcemailmobile.Trim & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2113285) & tcpan.Trim & StringResources.ReadString(751)
                        t_sql &= StringResources.ReadString(2113374) & tcclientcode.Trim & StringResources.ReadString(751)
                    End If
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of fifteen statements from a condition value, a PAN, a client code and a firm.
    ''' Each case reads its own subset. Cases 6 and 7 use no caller value at all. Errors go to
    ''' catchoperation, and the method then returns Nothing.
    ''' </summary>
    Public Function getInward(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccond As String, ByVal tcpan As String, ByVal tcclientcode As String, ByVal tcfirm As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    t_sql = StringResources.ReadString(2115897)
                    ' Case 1 places the trimmed condition between fragments 2115974 and 2116186.
                    t_sql &= StringResources.ReadString(2115974) & tccond.Trim & StringResources.ReadString(2116186)
                Case 2
                    t_sql = StringResources.ReadString(2116299)
                    t_sql &= StringResources.ReadString(2116509)
                    ' The client code is trimmed but tccond is not. Each is closed by its own
                    ' fragment, 384601 and 384080, before the final fragment.
                    t_sql &= StringResources.ReadString(2116598) & tcclientcode.Trim & StringResources.ReadString(384601)
                    t_sql &= StringResources.ReadString(2116792) & tccond & StringResources.ReadString(384080)
                    t_sql &= StringResources.ReadString(2116930)
                Case 3
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2117060)
                    t_sql &= StringResources.ReadString(1718091)
                    t_sql &= StringResources.ReadString(601698)
                    t_sql &= StringResources.ReadString(2117326)
                    t_sql &= StringResources.ReadString(2117383)
                    t_sql &= StringResources.ReadString(601934)
                    t_sql &= StringResources.ReadString(2117547)
                    t_sql &= StringResources.ReadString(2117660)
                    t_sql &= StringResources.ReadString(2117703) & tcclientcode.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2117744)
                    t_sql &= StringResources.ReadString(1973697)
                    t_sql &= StringResources.ReadString(2117906)
                    t_sql &= StringResources.ReadString(2118200)
                    t_sql &= StringResources.ReadString(2118239)
                    ' Case 3 is a long statement with two inserted values: the trimmed client code
                    ' about halfway in, and the untrimmed condition near the end.
                    t_sql &= StringResources.ReadString(2118278) & tccond & StringResources.ReadString(384080)
                    t_sql &= StringResources.ReadString(2118325)
                    t_sql &= StringResources.ReadString(2118414)
                Case 4
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2118477)
                    t_sql &= StringResources.ReadString(2118566)
                    t_sql &= StringResources.ReadString(2112702)
                    t_sql &= StringResources.ReadString(2118645) & tcclientcode.Trim & StringResources.ReadString(751)
                Case 5
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2118714)
                    t_sql &= StringResources.ReadString(2118874)
                    ' The PAN is trimmed, and fragment 13870 closes it.
                    t_sql &= StringResources.ReadString(2118965) & tcpan.Trim & StringResources.ReadString(13870)
                Case 6
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2119066)
                    t_sql &= StringResources.ReadString(2119202)
                    t_sql &= StringResources.ReadString(2119325)
                Case 7
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2119428)
                    t_sql &= StringResources.ReadString(2119636)
                    t_sql &= StringResources.ReadString(17672)
                Case 8
                    ' Case 8 is one fragment plus the untrimmed condition, closed by 751.
                    t_sql = StringResources.ReadString(2119808) & tccond & StringResources.ReadString(751)
                Case 9
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2119956)
                    t_sql &= StringResources.ReadString(2120027)
                    t_sql &= StringResources.ReadString(2120441)
                    t_sql &= StringResources.ReadString(186174)
                    t_sql &= StringResources.ReadString(2120514) & tccond.Trim & StringResources.ReadString(751)
                Case 10
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2120583)
                    t_sql &= StringResources.ReadString(2120652)
                    t_sql &= StringResources.ReadString(2120699) & tcclientcode.Trim & StringResources.ReadString(751)
                    ' tccond has no closing fragment of its own, so fragment 2120815 follows it
                    ' directly. Case 11 below likewise follows tccond directly with the firm
                    ' clause.
                    t_sql &= StringResources.ReadString(2120750) & tccond
                    t_sql &= StringResources.ReadString(2120815)
                Case 11
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2120858)
                    t_sql &= StringResources.ReadString(2121008) & tcclientcode.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2120750) & tccond
                    ' The firm is trimmed and closed by fragment 751.
                    t_sql &= StringResources.ReadString(2121059) & tcfirm.Trim & StringResources.ReadString(751)
                Case 12
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2121114)
                    t_sql &= StringResources.ReadString(2121256)
                    t_sql &= StringResources.ReadString(2120514) & tcclientcode.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2121333)
                    ' The extra clause is added only when tccond is non-empty. With an empty
                    ' tccond this case produces exactly the same text as setinwardclientdetail
                    ' case 3 and getinwardData case 11 for the same client code.
                    If tccond <> "" Then
                        t_sql &= StringResources.ReadString(2121489) & tccond
                    End If
                Case 13
                    t_sql = StringResources.ReadString(2121558)
                    t_sql &= StringResources.ReadString(2121938)
                    t_sql &= StringResources.ReadString(2122092)
                    t_sql &= StringResources.ReadString(2122250)
                    t_sql &= StringResources.ReadString(2122410)
                    ' Both the PAN and the condition have their quotes doubled but are not
                    ' trimmed, and fragment 2122579 sits between them.
                    t_sql &= StringResources.ReadString(2122540) & tcpan.Replace("'", "''") & StringResources.ReadString(2122579) & tccond.Replace("'", "''") & StringResources.ReadString(751)
                Case 14
                    ' Case 14 is one fragment plus the untrimmed PAN, closed by 384601.
                    t_sql = StringResources.ReadString(2122620) & tcpan & StringResources.ReadString(384601)
                Case 15
                    t_sql = StringResources.ReadString(2122894)
                    ' Both values are trimmed. The condition is the last item of the statement,
                    ' with no closing fragment.
                    t_sql &= StringResources.ReadString(2123294) & tcpan.Trim & StringResources.ReadString(2123504) & tccond.Trim
            End Select
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of three statements. tccond is used in every case, and tcmergeval only in case 1.
    ''' Errors go to catchoperation, and the method then returns Nothing.
    ''' </summary>
    Public Function setinwardclientdetail(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccond As String, ByVal tcmergeval As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2123539)
                    t_sql &= StringResources.ReadString(2123755)
                    t_sql &= StringResources.ReadString(2123941)
                    t_sql &= StringResources.ReadString(2124135)
                    t_sql &= StringResources.ReadString(2124519)
                    t_sql &= StringResources.ReadString(2124833)
                    t_sql &= StringResources.ReadString(2125051)
                    t_sql &= StringResources.ReadString(2125243)
                    t_sql &= StringResources.ReadString(2125389)
                    t_sql &= StringResources.ReadString(2125535)
                    t_sql &= StringResources.ReadString(2125685)
                    t_sql &= StringResources.ReadString(2125879)
                    t_sql &= StringResources.ReadString(2126091)
                    t_sql &= StringResources.ReadString(2126245)
                    t_sql &= StringResources.ReadString(2126409)
                    t_sql &= StringResources.ReadString(2126571)
                    t_sql &= StringResources.ReadString(2126737)
                    t_sql &= StringResources.ReadString(2114396)
                    t_sql &= StringResources.ReadString(2126905)
                    t_sql &= StringResources.ReadString(2127071)
                    t_sql &= StringResources.ReadString(2127201)
                    t_sql &= StringResources.ReadString(2127331)
                    ' Fragment 2118645 also introduces the trimmed client code in getInward case
                    ' 4. Here tccond is inserted without trimming.
                    t_sql &= StringResources.ReadString(2118645) & tccond & StringResources.ReadString(751)
                    ' CBool accepts "True" or "False" in any letter case, or numeric text such as
                    ' "1" or "0", with any non-zero number counting as True. Other text, or an
                    ' empty string, throws InvalidCastException, which ends in catchoperation.
                    If CBool(tcmergeval) Then
                        t_sql &= StringResources.ReadString(2127410)
                    End If
                Case 2
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2127481)
                    t_sql &= StringResources.ReadString(2127697)
                    t_sql &= StringResources.ReadString(2127883)
                    t_sql &= StringResources.ReadString(2128081)
                    t_sql &= StringResources.ReadString(2128471)
                    t_sql &= StringResources.ReadString(2128625)
                    t_sql &= StringResources.ReadString(2128805)
                    t_sql &= StringResources.ReadString(2128941)
                    t_sql &= StringResources.ReadString(2129073)
                    t_sql &= StringResources.ReadString(2102917)
                    t_sql &= StringResources.ReadString(2129200) & tccond & StringResources.ReadString(751)
                Case 3
                    t_sql = String.Empty
                    ' Case 3 uses the same four fragments in the same order as getInward case 12
                    ' and getinwardData case 11. Edits to one copy do not reach the others.
                    t_sql &= StringResources.ReadString(2121114)
                    t_sql &= StringResources.ReadString(2121256)
                    t_sql &= StringResources.ReadString(2120514) & tccond.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2121333)
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of fifteen short validation statements. tccondition is used by most cases,
    ''' tcInaccspecode and tcmergevalue by cases 1 and 2, and tcdoctype by cases 7 and 8. Cases 4,
    ''' 9, 10 and 11 are fixed text. Errors go to catchoperation, and the method then returns
    ''' Nothing.
    ''' </summary>
    Public Function getinwardValidation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, ByVal tcInaccspecode As String, ByVal tcmergevalue As String, ByVal tcdoctype As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    t_sql = String.Empty
                    ' The code value has its quotes doubled and is closed by fragment 13870.
                    t_sql &= StringResources.ReadString(2129275) & tcInaccspecode.Replace("'", "''") & StringResources.ReadString(13870)
                    ' The extra condition is added only when tccondition holds something other
                    ' than spaces. It is inserted with its quotes doubled but not trimmed.
                    If tccondition.Trim <> String.Empty Then t_sql &= StringResources.ReadString(2129415) & tccondition.Replace("'", "''") & StringResources.ReadString(751)
                Case 2
                    ' tcmergevalue is converted with CBool, which throws on text it cannot read as
                    ' a Boolean. True and False choose different opening and closing fragments
                    ' around the same code value.
                    If CBool(tcmergevalue) Then
                        t_sql &= StringResources.ReadString(2129454) & tcInaccspecode & StringResources.ReadString(2116186)
                    Else
                        t_sql &= StringResources.ReadString(2129734) & tcInaccspecode & StringResources.ReadString(2130008)
                    End If
                Case 3
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2130047) & tccondition & StringResources.ReadString(2130152)
                Case 4
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2130249)
                Case 5
                    t_sql = String.Empty
                    ' Cases 5 and 6 share the opening fragment and the trimmed condition and
                    ' differ only in the last fragment, 2130536 or 2130603. getinwardData case 6
                    ' repeats case 5 exactly.
                    t_sql &= StringResources.ReadString(2130352) & tccondition.Trim() & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2130536)
                Case 6
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2130352) & tccondition.Trim() & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2130603)
                Case 7
                    t_sql = String.Empty
                    ' Case 7 uses the same opening fragment and the same trimmed-doctype test as
                    ' getInwardfill case 11, but it never appends a branch filter.
                    t_sql &= StringResources.ReadString(2105541) & tccondition.Trim() & StringResources.ReadString(751)
                    If tcdoctype.Trim = StringResources.ReadString(2105707) Then t_sql &= StringResources.ReadString(2105732)
                Case 8
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2130650) & tccondition.Trim() & StringResources.ReadString(751)
                    ' Both values are trimmed, and the document type ends the statement with no
                    ' closing fragment.
                    t_sql &= StringResources.ReadString(2130876) & tcdoctype.Trim()
                Case 9
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2130995)
                Case 10
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2131116)
                Case 11
                    t_sql = StringResources.ReadString(2131528)
                Case 12
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2131617) & tccondition & StringResources.ReadString(751)
                Case 13
                    ' Case 13 appends to the still-empty t_sql without resetting it, which gives
                    ' the same result as resetting first.
                    t_sql &= StringResources.ReadString(2131738) & tccondition.Trim() & StringResources.ReadString(751)
                Case 14
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2131851)
                    t_sql &= StringResources.ReadString(2131999)
                    ' The extra fragment depends on tccondition. Either of the first two resource
                    ' values adds fragment 2132305, a third value adds fragment 2132375, and any
                    ' other value leaves only the two base fragments.
                    If tccondition = StringResources.ReadString(2132257) Or tccondition = StringResources.ReadString(2132280) Then
                        t_sql &= StringResources.ReadString(2132305)
                    ElseIf tccondition = StringResources.ReadString(2132356) Then
                        t_sql &= StringResources.ReadString(2132375)
                    End If
                Case 15
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2132422) & tccondition.Trim() & StringResources.ReadString(751)
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds one of fifteen inward data statements. Case 1 has the most branching: a login-type
    ''' test chooses between the caller filter and a fixed fragment, optional date bounds follow,
    ''' and an optional reference clause comes last. Case 10 reads tclogintype as a Boolean rather
    ''' than comparing it. Errors go to catchoperation, and the method then returns Nothing.
    ''' </summary>
    Public Function getinwardData(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, ByVal tclogintype As String, ByVal tcvalue As String, ByVal tcfiletr As String, ByVal tcdatefrom As String, ByVal tcdateto As String, ByVal tcprint As String, ByVal tcstate As String, ByVal tcreference As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim t_sql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    t_sql &= StringResources.ReadString(2132554)
                    t_sql &= StringResources.ReadString(2132692)
                    t_sql &= StringResources.ReadString(2132787)
                    t_sql &= StringResources.ReadString(2132937)
                    t_sql &= StringResources.ReadString(2133042)
                    t_sql &= StringResources.ReadString(2133149)
                    t_sql &= StringResources.ReadString(2133198)
                    t_sql &= StringResources.ReadString(2133352)
                    t_sql &= StringResources.ReadString(2133421)
                    t_sql &= StringResources.ReadString(2133510)
                    t_sql &= StringResources.ReadString(2133603)
                    t_sql &= StringResources.ReadString(2133680)
                    t_sql &= StringResources.ReadString(2133838)
                    t_sql &= StringResources.ReadString(2097965)
                    t_sql &= StringResources.ReadString(2133957)
                    ' The condition is inserted raw after the fifteen fixed fragments, so
                    ' everything appended next continues directly from it.
                    t_sql &= StringResources.ReadString(2093585) & tccondition
                    ' When tclogintype equals tcvalue, the caller filter tcfiletr is appended
                    ' verbatim, followed by date bounds built from fragments 2133996 and 2134035.
                    ' Otherwise fragment 2134074 is added, and the bounds use fragments 2134145
                    ' and 2134186. Each branch adds the dates only if both are non-empty, with
                    ' their quotes doubled.
                    If tclogintype = tcvalue Then
                        t_sql &= tcfiletr
                        If tcdatefrom <> "" And tcdateto <> "" Then
                            t_sql &= StringResources.ReadString(2133996) & tcdatefrom.Replace("'", "''") & StringResources.ReadString(751)
                            t_sql &= StringResources.ReadString(2134035) & tcdateto.Replace("'", "''") & StringResources.ReadString(751)
                        End If
                    Else
                        t_sql &= StringResources.ReadString(2134074)
                        If tcdatefrom <> "" And tcdateto <> "" Then
                            t_sql &= StringResources.ReadString(2134145) & tcdatefrom.Replace("'", "''") & StringResources.ReadString(751)
                            t_sql &= StringResources.ReadString(2134186) & tcdateto.Replace("'", "''") & StringResources.ReadString(751)
                        End If
                    End If
                    ' The reference clause depends on a separate equality test, tcprint against
                    ' tcstate, and is independent of the login-type branch above. The reference
                    ' has its quotes doubled and is closed by 751.
                    If tcprint = tcstate Then t_sql &= StringResources.ReadString(2134227) & tcreference.Replace("'", "''") & StringResources.ReadString(751)
                Case 2
                    t_sql &= StringResources.ReadString(2134266)
                    t_sql &= StringResources.ReadString(2134333)
                    t_sql &= StringResources.ReadString(2134446)
                    t_sql &= StringResources.ReadString(2134573)
                    t_sql &= StringResources.ReadString(2134735)
                    ' Case 2 appends to empty text and ends with the untrimmed condition and
                    ' fragment 751.
                    t_sql &= StringResources.ReadString(2134820) & tccondition & StringResources.ReadString(751)
                Case 3
                    t_sql &= StringResources.ReadString(2134901)
                    t_sql &= StringResources.ReadString(2135109)
                    t_sql &= StringResources.ReadString(2135397)
                    t_sql &= StringResources.ReadString(2135579)
                    t_sql &= StringResources.ReadString(2135694)
                    t_sql &= StringResources.ReadString(2135844)
                    t_sql &= StringResources.ReadString(2136022)
                    t_sql &= StringResources.ReadString(2136168)
                    t_sql &= StringResources.ReadString(2136251)
                    ' The condition is inserted raw in the middle of case 3, and three fixed
                    ' fragments follow it.
                    t_sql &= StringResources.ReadString(2136387) & tccondition
                    t_sql &= StringResources.ReadString(2136470)
                    t_sql &= StringResources.ReadString(2136559)
                    t_sql &= StringResources.ReadString(2136638)
                    ' Both dates must be non-empty for the date clause to be added, but only
                    ' tcdatefrom is written into it. tcdateto merely gates the clause.
                    If tcdatefrom <> "" And tcdateto <> "" Then t_sql &= StringResources.ReadString(2136721) & tcdatefrom & StringResources.ReadString(751)
                    ' The reference is always added in case 3. It is inserted as passed, without
                    ' quote doubling, and closed by 751.
                    t_sql &= StringResources.ReadString(2136812) & tcreference & StringResources.ReadString(751)
                Case 4
                    ' Cases 4 and 5 each consist of one fragment and the trimmed condition closed
                    ' by 751.
                    t_sql = StringResources.ReadString(2136857) & tccondition.Trim & StringResources.ReadString(751)
                Case 5
                    t_sql = StringResources.ReadString(2137025) & tccondition.Trim & StringResources.ReadString(751)
                Case 6
                    t_sql = StringResources.ReadString(2130352) & tccondition.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2130536)
                Case 7
                    ' Case 7 appends five fixed fragments to the empty starting text and uses no
                    ' caller value.
                    t_sql &= StringResources.ReadString(2137211)
                    t_sql &= StringResources.ReadString(2137332)
                    t_sql &= StringResources.ReadString(2137453)
                    t_sql &= StringResources.ReadString(2137570)
                    t_sql &= StringResources.ReadString(2137687)
                Case 8
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2137784)
                    t_sql &= StringResources.ReadString(2137992)
                    t_sql &= StringResources.ReadString(2138174)
                    t_sql &= StringResources.ReadString(2105425)
                    ' The trimmed condition comes after four fixed fragments, and fragment 2138503
                    ' follows it.
                    t_sql &= StringResources.ReadString(2138430) & tccondition.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2138503)
                Case 9
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2138552)
                    t_sql &= StringResources.ReadString(2138734)
                    t_sql &= StringResources.ReadString(2096093)
                    t_sql &= StringResources.ReadString(2094148)
                    t_sql &= StringResources.ReadString(2138934)
                    t_sql &= StringResources.ReadString(2139114)
                    t_sql &= StringResources.ReadString(2139304)
                    t_sql &= StringResources.ReadString(2139486)
                    t_sql &= StringResources.ReadString(2094979)
                    t_sql &= StringResources.ReadString(2139632)
                    t_sql &= StringResources.ReadString(2139794)
                    t_sql &= StringResources.ReadString(2139994)
                    t_sql &= StringResources.ReadString(2140210)
                    t_sql &= StringResources.ReadString(2140313)
                    t_sql &= StringResources.ReadString(2140459)
                    t_sql &= StringResources.ReadString(2140605)
                    t_sql &= StringResources.ReadString(2140718)
                    t_sql &= StringResources.ReadString(2140843)
                    t_sql &= StringResources.ReadString(2140956)
                    t_sql &= StringResources.ReadString(2141094)
                    ' The condition ends case 9 unless the login-type test adds the raw caller
                    ' filter after it.
                    t_sql &= StringResources.ReadString(2141213) & tccondition
                    If tclogintype = tcvalue Then t_sql &= tcfiletr
                Case 10
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2141258)
                    t_sql &= StringResources.ReadString(2141478)
                    t_sql &= StringResources.ReadString(2141674)
                    t_sql &= StringResources.ReadString(2141868)
                    t_sql &= StringResources.ReadString(2124135)
                    t_sql &= StringResources.ReadString(2142006)
                    t_sql &= StringResources.ReadString(2142366)
                    t_sql &= StringResources.ReadString(2142534)
                    t_sql &= StringResources.ReadString(2142732)
                    t_sql &= StringResources.ReadString(2142876)
                    t_sql &= StringResources.ReadString(2126091)
                    t_sql &= StringResources.ReadString(2126245)
                    t_sql &= StringResources.ReadString(2126409)
                    t_sql &= StringResources.ReadString(2126905)
                    t_sql &= StringResources.ReadString(2126571)
                    t_sql &= StringResources.ReadString(2143266)
                    t_sql &= StringResources.ReadString(2143438)
                    t_sql &= StringResources.ReadString(2127071)
                    t_sql &= StringResources.ReadString(2127201)
                    t_sql &= StringResources.ReadString(2143610)
                    t_sql &= StringResources.ReadString(2127331)
                    ' Here tclogintype must be Boolean text such as "True" or "1", not a login
                    ' type; unreadable text throws and ends in catchoperation. True inserts
                    ' tccondition twice, each time with its quotes doubled, and then fragment
                    ' 1671050. False inserts tcvalue as passed.
                    If CBool(tclogintype) Then
                        t_sql &= StringResources.ReadString(2143744) & tccondition.Replace("'", "''") & StringResources.ReadString(2143823) & tccondition.Replace("'", "''") & StringResources.ReadString(20273)
                        t_sql &= StringResources.ReadString(1671050)
                    Else
                        t_sql &= StringResources.ReadString(2143902) & tcvalue & StringResources.ReadString(751)
                    End If
                Case 11
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2121114)
                    t_sql &= StringResources.ReadString(2121256)
                    ' Case 11 repeats the statement built by setinwardclientdetail case 3, using
                    ' the trimmed tccondition.
                    t_sql &= StringResources.ReadString(2120514) & tccondition.Trim & StringResources.ReadString(751)
                    t_sql &= StringResources.ReadString(2121333)
                Case 12
                    ' Cases 12 to 14 each wrap the untrimmed condition in a single pair of
                    ' fragments. Case 14 appends to the still-empty t_sql instead of assigning,
                    ' which gives the same result.
                    t_sql = StringResources.ReadString(2143973) & tccondition & StringResources.ReadString(2144247)
                Case 13
                    t_sql = StringResources.ReadString(2144385) & tccondition & StringResources.ReadString(13870)
                Case 14
                    t_sql &= StringResources.ReadString(2144541) & tccondition & StringResources.ReadString(13870)
                Case 15
                    t_sql = String.Empty
                    ' Case 15 joins thirty fixed fragments with no caller input, so the plain text
                    ' is the same on every call apart from the encryption suffix.
                    t_sql &= StringResources.ReadString(2144671)
                    t_sql &= StringResources.ReadString(2144706)
                    t_sql &= StringResources.ReadString(2144769)
                    t_sql &= StringResources.ReadString(2144870)
                    t_sql &= StringResources.ReadString(2144963)
                    t_sql &= StringResources.ReadString(2145066)
                    t_sql &= StringResources.ReadString(2145169)
                    t_sql &= StringResources.ReadString(2145268)
                    t_sql &= StringResources.ReadString(2145377)
                    t_sql &= StringResources.ReadString(2145482)
                    t_sql &= StringResources.ReadString(2145575)
                    t_sql &= StringResources.ReadString(2145676)
                    t_sql &= StringResources.ReadString(2145777)
                    t_sql &= StringResources.ReadString(2145878)
                    t_sql &= StringResources.ReadString(2145981)
                    t_sql &= StringResources.ReadString(2146084)
                    t_sql &= StringResources.ReadString(2146193)
                    t_sql &= StringResources.ReadString(2146298)
                    t_sql &= StringResources.ReadString(2146399)
                    t_sql &= StringResources.ReadString(2146496)
                    t_sql &= StringResources.ReadString(2146599)
                    t_sql &= StringResources.ReadString(2146698)
                    t_sql &= StringResources.ReadString(2146797)
                    t_sql &= StringResources.ReadString(2146902)
                    t_sql &= StringResources.ReadString(2147013)
                    t_sql &= StringResources.ReadString(2147120)
                    t_sql &= StringResources.ReadString(2147225)
                    t_sql &= StringResources.ReadString(2147274)
                    t_sql &= StringResources.ReadString(2147321)
                    t_sql &= StringResources.ReadString(2147372)
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Has no As clause, so the declared return type is Object. Both cases build one statement from
    ''' values separated by fragment 500105. The mobile number, branch email and email body have
    ''' their quotes doubled, while tcinspecificcode and tcuserid are inserted as passed. Errors go
    ''' to catchoperation, and the method then returns Nothing.
    ''' </summary>
    Public Function getinwardInsert(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcinspecificcode As String, ByVal tcmobileno As String, ByVal tcbranchemail As String, ByVal tcemailbody As String, ByVal tcuserid As String, ByVal tcmsg As String, Optional ByVal gcKSINSQL As String = Nothing)
        Try
            Dim t_sql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' The literal 0 is concatenated as the text "0" between fragments 416266 and
                    ' 416276. Case 1 then ends with the user id and fragment 2147769.
                    t_sql = StringResources.ReadString(2147413) & tcinspecificcode & StringResources.ReadString(500105) & tcmobileno.Replace("'", "''") &
                    StringResources.ReadString(500105) & tcbranchemail.Replace("'", "''") & StringResources.ReadString(500105) & tcemailbody.Replace("'", "''") &
                    StringResources.ReadString(416266) & 0 & StringResources.ReadString(416276) & tcuserid & StringResources.ReadString(2147769)
                Case 2
                    ' Case 2 repeats case 1 up to the user id. It then adds fragment 500105, the
                    ' message with its quotes doubled, and fragment 20273 instead of 2147769. Any
                    ' change to the shared prefix has to be made in both cases.
                    t_sql = StringResources.ReadString(2147413) & tcinspecificcode & StringResources.ReadString(500105) & tcmobileno.Replace("'", "''") &
                    StringResources.ReadString(500105) & tcbranchemail.Replace("'", "''") & StringResources.ReadString(500105) & tcemailbody.Replace("'", "''") &
                    StringResources.ReadString(416266) & 0 & StringResources.ReadString(416276) & tcuserid &
                    StringResources.ReadString(500105) & tcmsg.Replace("'", "''") & StringResources.ReadString(20273)
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Declared As Object, although a successful call returns the t_sql string. tnreasoncode
    ''' defaults to 0 and is read only by cases 3 and 4. Errors go to catchoperation, and the method
    ''' then returns Nothing.
    ''' </summary>
    Public Function getRejReasonmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal tnreasoncode As Integer = 0, Optional ByVal gcKSINSQL As String = Nothing) As Object
        Try
            Dim t_sql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    t_sql = String.Empty
                    ' Cases 1 and 5 share their first two fragments and differ only in the third,
                    ' 2148018 or 2148825.
                    t_sql &= StringResources.ReadString(2147824)
                    t_sql &= StringResources.ReadString(2147919)
                    t_sql &= StringResources.ReadString(2148018)
                Case 2
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2148129)
                    t_sql &= StringResources.ReadString(2148220)
                Case 3
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2148331)
                    t_sql &= StringResources.ReadString(2148503)
                    ' The Integer is converted to text during concatenation. For example, a reason
                    ' code of 12 becomes "12" at the end of the statement, and leaving the
                    ' argument out gives "0".
                    t_sql &= StringResources.ReadString(2148558) & tnreasoncode
                Case 4
                    ' Case 4 wraps the reason code between one fragment and fragment 53021, which
                    ' also closes the raw client numbers in getAutoProcessAccount.
                    t_sql = StringResources.ReadString(2148621) & tnreasoncode & StringResources.ReadString(53021)
                Case 5
                    t_sql = String.Empty
                    t_sql &= StringResources.ReadString(2147824)
                    t_sql &= StringResources.ReadString(2147919)
                    t_sql &= StringResources.ReadString(2148825)
            End Select

            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                t_sql &= StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & t_sql)
                t_sql = CommonCryptoEngine.EncryptSql(t_sql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & t_sql)
            End If
            Return t_sql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
