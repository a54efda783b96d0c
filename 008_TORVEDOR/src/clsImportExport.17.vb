' Builds the SQL text for several export queries. Each function picks a query shape from the
' integer selector tnAngleselection, and in places from an option string, then joins numbered
' fragments read through StringResources, placing caller values between them. All three functions
' end the same way: when gcksinsql is "1", a comment line holding a value from Rnd() is appended,
' the text is logged, encrypted by CommonCryptoEngine.EncryptSql and logged again. The randomnum
' variable they write is declared elsewhere in the class and shared by all three. Errors are
' handed to the connection's catchoperation, and the function then returns Nothing.
Imports System.Data.OleDb
Imports CCMService.Common
Imports System.Reflection
Imports System.Net.NetworkInformation
Imports Resources


Partial Public Class clsImportExport
    ''' <summary>
    ''' Returns the query for the export chosen by tnAngleselection (1 to 4). Any other selector, or
    ''' selector 1 with an unmatched tcexpoption, leaves the text empty before the optional
    ''' encryption step.
    ''' </summary>
    Function getkradocexportCKYC(loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcexpoption As String, ByVal tcholder As String, ByVal tcclientcode As String, ByVal tcpannumber As String, ByVal tctransnumber As String, ByVal gcksinsql As String) As String
        Try
            Dim lcselectsql As String = String.Empty

            ' The method name is read by reflection at run time, and the selector is logged with
            ' it so the chosen branch shows in the connection's log.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & " : tnAngleselection - " & tnAngleselection)
            Select Case tnAngleselection
                Case 1

                    ' Selector 1 splits on tcexpoption: one value builds a query filtered by
                    ' holder and client, and the other adds a transaction-number filter. A value
                    ' matching neither leaves the query empty.
                    If tcexpoption = StringResources.ReadString(1611598) Then

                        ' The two holder branches start with different fragment sequences, and
                        ' only this branch also filters on tcpannumber.
                        If tcholder = StringResources.ReadString(1294796) Then
                            ' Each branch clears the text before appending, so nothing built
                            ' earlier can carry into the query.
                            lcselectsql = ""
                            lcselectsql = lcselectsql & StringResources.ReadString(1704764)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705012)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705089)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705247)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705350) & tcholder
                            lcselectsql = lcselectsql & StringResources.ReadString(1705411)
                            ' Single quotes in the value are doubled before it is inserted, so a
                            ' client code O'Brien is written as O''Brien, which the database reads
                            ' back as O'Brien.
                            lcselectsql = lcselectsql & StringResources.ReadString(1705530) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(751)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705595) & Replace(tcpannumber, "'", "''") & StringResources.ReadString(751)

                        Else

                            lcselectsql = ""
                            lcselectsql = lcselectsql & StringResources.ReadString(1705676)
                            lcselectsql = lcselectsql & StringResources.ReadString(1706038)
                            lcselectsql = lcselectsql & StringResources.ReadString(1693984)
                            lcselectsql = lcselectsql & StringResources.ReadString(1694146)
                            lcselectsql = lcselectsql & StringResources.ReadString(1696964)
                            lcselectsql = lcselectsql & StringResources.ReadString(1706188)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705247)
                            lcselectsql = lcselectsql & StringResources.ReadString(1706301) & tcholder
                            lcselectsql = lcselectsql & StringResources.ReadString(1706366)
                            lcselectsql = lcselectsql & StringResources.ReadString(1705530) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(751)

                        End If

                        ' This is appended after either holder branch, so both get the same final
                        ' fragment; the transaction-number path below does not receive it.
                        lcselectsql = lcselectsql & StringResources.ReadString(1696305)

                    ElseIf tcexpoption = StringResources.ReadString(1600222) Then
                        lcselectsql = ""
                        lcselectsql = lcselectsql & StringResources.ReadString(1706483)
                        lcselectsql = lcselectsql & StringResources.ReadString(1706881)
                        lcselectsql = lcselectsql & StringResources.ReadString(1693984)
                        lcselectsql = lcselectsql & StringResources.ReadString(1694146)
                        lcselectsql = lcselectsql & StringResources.ReadString(1707073)
                        lcselectsql = lcselectsql & StringResources.ReadString(1707237)
                        lcselectsql = lcselectsql & StringResources.ReadString(1707362)
                        lcselectsql = lcselectsql & StringResources.ReadString(1707508)
                        lcselectsql = lcselectsql & StringResources.ReadString(1707617)
                        lcselectsql = lcselectsql & StringResources.ReadString(1706301) & tcholder
                        lcselectsql = lcselectsql & StringResources.ReadString(1707732)
                        lcselectsql = lcselectsql & StringResources.ReadString(1705530) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(751)
                        ' Here the quotes around the transaction number are written in code rather
                        ' than taken from fragments, and its single quotes are doubled the same
                        ' way.
                        lcselectsql = lcselectsql & StringResources.ReadString(1707819) & "'" & Replace(tctransnumber, "'", "''") & "'"

                    End If

                ' Selector 2 places the client code, with quotes doubled, between two fragments
                ' and uses no other input.
                Case 2
                    lcselectsql = ""
                    lcselectsql = lcselectsql & StringResources.ReadString(1707892) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(20273)
                ' Selector 3 repeats the fragment sequence of the holder branch of selector 1,
                ' except that fragment 1708180 takes the place of the holder value and there is no
                ' tcpannumber filter or final 1696305 fragment.
                Case 3
                    lcselectsql = ""
                    lcselectsql = lcselectsql & StringResources.ReadString(1704764)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705012)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705089)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705247)
                    lcselectsql = lcselectsql & StringResources.ReadString(1708180)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705411)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705530) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(751)

                ' Selector 4 shares fragments 1705089 and 1705247 with selectors 1 and 3 but
                ' otherwise uses its own sequence.
                Case 4
                    lcselectsql = ""
                    lcselectsql = lcselectsql & StringResources.ReadString(1708243)
                    lcselectsql = lcselectsql & StringResources.ReadString(1708547)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705089)
                    lcselectsql = lcselectsql & StringResources.ReadString(1705247)
                    lcselectsql = lcselectsql & StringResources.ReadString(1709167)
                    lcselectsql = lcselectsql & StringResources.ReadString(1709274)
                    lcselectsql = lcselectsql & StringResources.ReadString(1709401)
                    lcselectsql = lcselectsql & StringResources.ReadString(1694294) & tcclientcode & StringResources.ReadString(384080)

            End Select

            ' Only the exact string "1" turns encryption on; any other flag value returns the
            ' plain text.
            If gcksinsql = "1" Then
                ' Rnd returns a Single from 0 up to but not including 1. After a line break and
                ' "--" it becomes a trailing SQL line comment; for example, 0.7055475 gives a last
                ' line of --0.7055475. Repeated calls therefore produce differing text while the
                ' query itself does not change.
                randomnum = Rnd()
                lcselectsql += vbCrLf & "--" & randomnum
                ' The query is logged twice: in plain form here and in encrypted form after the
                ' next line.
                Logger.WriteLog(LogCategory.General, "Sql Body " & lcselectsql)
                ' The encrypted string replaces the plain text, so callers receive only the
                ' encrypted form whenever the flag is "1".
                lcselectsql = CommonCryptoEngine.EncryptSql(lcselectsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.General, "Sql Body " & lcselectsql)

            End If

            ' Assigning to the function name sets the return value. If an exception is raised
            ' before this line, it is skipped and the function returns Nothing.
            getkradocexportCKYC = lcselectsql

        Catch ex As Exception
            ' The exception is passed to the connection's handler and not rethrown, so callers see
            ' Nothing rather than an error.
            loclsconnect.catchoperation(ex)
        End Try

    End Function
    ''' <summary>
    ''' Returns the query for the export fill. Selector 1 picks a twelve-fragment or a
    ''' three-fragment query by tcimpexpoption, and both start with fragment 1709491. Selector 2 is
    ''' a fixed four-fragment query. No caller value is inserted into any of these queries.
    ''' </summary>
    Function getexportfill(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcimpexpoption As String, ByVal gcksinsql As String) As String
        Try

            Dim lcselectsql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & " : tnAngleselection - " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    If tcimpexpoption = StringResources.ReadString(1709444) Then

                        lcselectsql = StringResources.ReadString(1709491)
                        lcselectsql = lcselectsql & StringResources.ReadString(1709604)
                        lcselectsql = lcselectsql & StringResources.ReadString(1709744)
                        lcselectsql = lcselectsql & StringResources.ReadString(1709920)
                        lcselectsql = lcselectsql & StringResources.ReadString(1710102)
                        lcselectsql = lcselectsql & StringResources.ReadString(1710244)
                        lcselectsql = lcselectsql & StringResources.ReadString(1710365)
                        lcselectsql = lcselectsql & StringResources.ReadString(1710515)
                        lcselectsql = lcselectsql & StringResources.ReadString(1710677)
                        lcselectsql = lcselectsql & StringResources.ReadString(1710865)
                        lcselectsql = lcselectsql & StringResources.ReadString(1711039)
                        lcselectsql = lcselectsql & StringResources.ReadString(1711197)

                    Else

                        ' Any tcimpexpoption other than the one tested above gets this shorter
                        ' query, so unknown option values are not rejected.
                        lcselectsql = StringResources.ReadString(1709491)
                        lcselectsql = lcselectsql & StringResources.ReadString(1711349)
                        lcselectsql = lcselectsql & StringResources.ReadString(1711517)

                    End If

                Case 2
                    ' Selector 2 ignores tcimpexpoption entirely.
                    lcselectsql = StringResources.ReadString(184437)
                    lcselectsql = lcselectsql & StringResources.ReadString(184502)
                    lcselectsql = lcselectsql & StringResources.ReadString(184589)
                    lcselectsql = lcselectsql & StringResources.ReadString(184676)
                ' The empty Case Else means an unknown selector returns an empty string. With
                ' gcksinsql "1", it returns the encryption of just the random comment line.
                Case Else
            End Select

            ' This is the same comment, log and encryption step as in getkradocexportCKYC, and it
            ' also overwrites the shared randomnum.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcselectsql += vbCrLf & "--" & randomnum
                Logger.WriteLog(LogCategory.General, "Sql Body " & lcselectsql)
                lcselectsql = CommonCryptoEngine.EncryptSql(lcselectsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.General, "Sql Body " & lcselectsql)
            End If

            getexportfill = lcselectsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the income export query. Selector 1 inserts tcfirm once, selector 2 is fixed text,
    ''' and selector 3 inserts tcfinalyr three times and tcfirm once, then adds a client filter on
    ''' request. tcclient and tcclientcheck are read only by selector 3.
    ''' </summary>
    Function getexpincome(loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfinalyr As String, ByVal tcfirm As String, ByVal tcclient As String, ByVal tcclientcheck As String, ByVal gcksinsql As String) As String
        Try

            Dim lcselectsql As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & " : tnAngleselection - " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcselectsql = StringResources.ReadString(1711687)
                    lcselectsql = lcselectsql & StringResources.ReadString(1711847)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712027)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712112)
                    lcselectsql = lcselectsql & StringResources.ReadString(645043)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712221)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712375)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712537)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712667) & tcfirm & StringResources.ReadString(20273)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712746)

                Case 2
                    ' Case 2 appends to lcselectsql instead of clearing it first. The result is
                    ' still just these six fragments because the variable holds its String.Empty
                    ' start value at this point.
                    lcselectsql = lcselectsql & StringResources.ReadString(1712821)
                    lcselectsql = lcselectsql & StringResources.ReadString(1712902)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713005)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713106)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713209)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713310)
                Case 3
                    lcselectsql = ""
                    lcselectsql = lcselectsql & StringResources.ReadString(1713413)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713454)
                    ' The same tcfinalyr value is inserted here and again in two later fragments,
                    ' so all three parts of the query use one value.
                    lcselectsql = lcselectsql & StringResources.ReadString(1713690) & tcfinalyr & StringResources.ReadString(1713725)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713826)
                    lcselectsql = lcselectsql & StringResources.ReadString(1713855)
                    lcselectsql = lcselectsql & StringResources.ReadString(1714051) & tcfinalyr & StringResources.ReadString(1714086)
                    lcselectsql = lcselectsql & StringResources.ReadString(1714189)
                    lcselectsql = lcselectsql & StringResources.ReadString(1714567)
                    lcselectsql = lcselectsql & StringResources.ReadString(1714933)
                    lcselectsql = lcselectsql & StringResources.ReadString(1715241)
                    lcselectsql = lcselectsql & StringResources.ReadString(1715296)
                    lcselectsql = lcselectsql & StringResources.ReadString(1715452)
                    lcselectsql = lcselectsql & StringResources.ReadString(1715608)
                    lcselectsql = lcselectsql & StringResources.ReadString(1715764)
                    lcselectsql = lcselectsql & StringResources.ReadString(1715930) & tcfinalyr & StringResources.ReadString(1716021)
                    lcselectsql = lcselectsql & StringResources.ReadString(1716042)
                    lcselectsql = lcselectsql & StringResources.ReadString(1716176)
                    lcselectsql = lcselectsql & StringResources.ReadString(1716265)
                    ' tcfirm is placed between fragments 1716360 and 1716441 here, using a
                    ' different fragment pair from the one in selector 1.
                    lcselectsql = lcselectsql & StringResources.ReadString(1716360) & tcfirm & StringResources.ReadString(1716441)
                    lcselectsql = lcselectsql & StringResources.ReadString(1716456)
                    ' The client filter is skipped only when tcclientcheck equals resource
                    ' 1595788; any other value adds a filter on tcclient.
                    If tcclientcheck <> StringResources.ReadString(1595788) Then
                        lcselectsql = lcselectsql & StringResources.ReadString(1716547) & tcclient & StringResources.ReadString(41541)
                    End If
            End Select


            ' This finishing step matches the other two functions, so an unmatched selector here
            ' also yields an empty or comment-only encrypted string.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcselectsql += vbCrLf & "--" & randomnum
                Logger.WriteLog(LogCategory.General, "Sql Body " & lcselectsql)
                lcselectsql = CommonCryptoEngine.EncryptSql(lcselectsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.General, "Sql Body " & lcselectsql)
            End If


            getexpincome = lcselectsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try


    End Function


End Class
