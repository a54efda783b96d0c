' Builds SQL statements as text by joining fragments read from StringResources, with an integer
' selector choosing which fragments to use. Each method logs its own name and the selector through
' the passed clsconnection, builds the statement for the chosen case, and places caller values
' between fixed fragments. When the optional gcKSINSQL argument matches resource 2143, the
' finished text gets a random suffix, is logged, is encrypted by CommonCryptoEngine.EncryptSql and
' is logged again. The methods only return the text and never run it. Both methods write the
' class-level RandomNum field.
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother

    ''' <summary>
    ''' Builds one of fifteen statements chosen by tnAngleselection. Each case reads only some of
    ''' the parameters: tcvalue in cases 2 and 12, tcdrecgivdate in case 2, tccommonnumber in cases
    ''' 6 and 15, tccouriercode in case 7, tntransactionno in cases 3, 5, 8 and 12, and tccondition
    ''' in cases 5, 9, 10, 11 and 12. Callers may pass anything for the parameters that their case
    ''' does not read.
    ''' </summary>
    Public Function getformTrackerReceived(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, ByVal tntransactionno As Integer, ByVal tcvalue As String, ByVal tcdrecgivdate As String, ByVal tccommonnumber As String, ByVal tccouriercode As String, Optional gcKSINSQL As String = Nothing) As String
        Try
            Dim lcSqlStr As String = String.Empty
            ' The log entry holds the method name and the selector, so a logged query can be
            ' traced back to the case that built it.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            ' A selector outside 1 to 15 matches no case, so lcSqlStr stays empty and only the
            ' gcKSINSQL step below can change it.
            Select Case tnAngleselection
                Case 1
                    lcSqlStr = ""
                    ' Case 1 is built only from fixed fragments and takes no caller input.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375079)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375122)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375155)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375194)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375229)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375270)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2394802)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2394877)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375461)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375494)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375529)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375566)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375597)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375632)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375663)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375690)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2394954)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2394987)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395030)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395071)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375748)
                Case 2
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375811)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(1320906)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375928)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376011)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376094)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376173)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376248)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376329)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376418)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376495)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376552)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395116)
                    ' The date filter is added only when tcvalue equals resource 223294. For any
                    ' other tcvalue the statement goes straight from fragment 2395116 to the
                    ' closing fragment.
                    If tcvalue = StringResources.ReadString(223294) Then
                        ' Each single quote in the date text is doubled before the value is placed
                        ' between fragment 2395187 and fragment 751, so the text a'b is inserted
                        ' as a''b. A Nothing date would throw here and be handled by the Catch.
                        lcSqlStr = lcSqlStr + StringResources.ReadString(2395187) + tcdrecgivdate.Replace("'", "''") + StringResources.ReadString(751)
                    End If
                    ' This closing fragment is added on both branches, so it always comes after
                    ' the optional date filter.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376857)
                Case 3
                    lcSqlStr = ""
                    ' Case 3 reuses several fragments from case 2 (2375928 to 2376248 and 2376418)
                    ' and adds its own around them, so editing one of those shared resources
                    ' changes both statements.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376934)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376979)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377064)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377161)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377262)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(1320553)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395300)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395387)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(1320906)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(1320989)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377517)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375928)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376011)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376094)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376173)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376248)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395470)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395561)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395691)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395816)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376418)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377600)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377659)
                    ' The integer is joined with &, which writes it as decimal text. For example,
                    ' 42 becomes "42" before fragment 751 closes it.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377712) & tntransactionno & StringResources.ReadString(751)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377787)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377908)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395116)
                Case 4
                    lcSqlStr = ""
                    ' Case 4 uses only fixed fragments. Fragment 2379285 also appears in cases 5
                    ' and 15.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395911)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379285)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396079)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380239)
                Case 5
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378056)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378163)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378268)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378389)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378486)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378575)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378664)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378741)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378822)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2378915)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379000)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379085)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379182)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379285)
                    ' Unlike case 3, the transaction number is added here with no closing fragment
                    ' 751 after it.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379360) & tntransactionno
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395116)
                    ' The extra condition depends on the number, not on tccondition. With
                    ' tntransactionno = 0, fragment 2379437 and tccondition are left out. With 17,
                    ' both are added unchanged.
                    If tntransactionno <> 0 Then
                        lcSqlStr = lcSqlStr + StringResources.ReadString(2379437) + tccondition
                    End If
                Case 6
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379516)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375748)
                    ' Quotes in tccommonnumber are doubled, as for the date in case 2, before the
                    ' value is closed by fragment 751.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379611) + tccommonnumber.Replace("'", "''") + StringResources.ReadString(751)
                Case 7
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379694)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379850)
                    ' The courier code goes through the same quote doubling and closing fragment
                    ' 751 as the common number in case 6.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379917) + tccouriercode.Replace("'", "''") + StringResources.ReadString(751)

                Case 8
                    ' Case 8 does not reset lcSqlStr first. The result is the same because
                    ' lcSqlStr is always empty when the Select is entered.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380524)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380651)

                    If tntransactionno <> 0 Then
                        ' Select Case 1 always takes Case 1, so this works the same as appending
                        ' the fragment directly whenever the number is not zero.
                        Select Case 1
                            Case 1
                                lcSqlStr = lcSqlStr + StringResources.ReadString(2380694) & tntransactionno & StringResources.ReadString(751)
                        End Select
                    End If
                Case 9
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2105807)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380769)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380870)
                    ' Cases 9, 10 and 11 share one pattern: three fixed fragments, then
                    ' tccondition added unchanged, then fragment 751.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380989) + tccondition + StringResources.ReadString(751)
                Case 10
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2106251)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381076)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381157)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381214) + tccondition + StringResources.ReadString(751)

                Case 11
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2106571)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381281)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381386)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381469) + tccondition + StringResources.ReadString(751)
                Case 12
                    lcSqlStr = ""
                    ' Case 12 assigns the first fragment instead of appending it. The result is
                    ' the same because lcSqlStr was just set to "".
                    lcSqlStr = StringResources.ReadString(2381560)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2377262)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(1320553)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381597)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381692)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375494)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381813)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375748)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381872)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2381947) + tccondition + StringResources.ReadString(751)
                    ' This extra block is added only when tcvalue equals resource 223294, the same
                    ' test case 2 uses. The transaction number here is closed by fragment 384080,
                    ' not 751.
                    If tcvalue = StringResources.ReadString(223294) Then
                        lcSqlStr = lcSqlStr + StringResources.ReadString(2382022)
                        lcSqlStr = lcSqlStr + StringResources.ReadString(2382113)
                        lcSqlStr = lcSqlStr + StringResources.ReadString(2382202) & tntransactionno & StringResources.ReadString(384080)
                    End If
                    ' The closing fragment is added whether or not the tcvalue block was included.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2382321)
                Case 13
                    lcSqlStr = ""
                    ' Case 13 repeats case 2 with two differences: fragment 2382532 replaces
                    ' 2375928, and there is no optional date filter.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2375811)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(1320906)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2382532)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376011)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376094)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376173)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376248)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376329)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376418)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376495)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376552)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2395116)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2376857)
                Case 14
                    lcSqlStr = ""
                    ' Case 14 is built only from fixed fragments. Fragment 2380651 is shared with
                    ' case 8.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2382627)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2380651)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2382734)
                Case 15
                    lcSqlStr = ""
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2382390)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2379285)
                    ' tccommonnumber is added as passed, without the quote doubling that case 6
                    ' applies, and with no closing fragment after it.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396154) + tccommonnumber
            End Select
            ' This step runs after the Select, so it applies to every case, including an unmatched
            ' selector that left lcSqlStr empty.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                ' Rnd returns the next Single in [0, 1), such as 0.7055475, and it is added after
                ' fragment 2146. Repeated calls with the same inputs therefore usually produce
                ' different text.
                lcSqlStr = lcSqlStr & StringResources.ReadString(2146) & RandomNum
                ' The plain statement is logged before encryption, and the encrypted form is
                ' logged afterwards, so both can be found in the Query log.
                CCMService.Common.Logger.WriteLog(LogCategory.Query, StringResources.ReadString(2151) & lcSqlStr)
                ' Encryption uses the key text in resource 2184, and its output replaces lcSqlStr
                ' as the return value.
                lcSqlStr = CommonCryptoEngine.EncryptSql(lcSqlStr, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.Query, StringResources.ReadString(2217) & lcSqlStr)
            End If
            Return lcSqlStr
        Catch ex As Exception
            ' After catchoperation returns, the function ends without reaching Return, so a
            ' failing call gives the caller Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds one of three statements chosen by tnAngleselection, using tccondition in cases 1 and
    ''' 3. It follows the same logging, optional encryption and error handling as
    ''' getformTrackerReceived.
    ''' </summary>
    Public Function getVELNEDEXSchemeMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional gcKSINSQL As String = Nothing) As String
        Try

            Dim lcSqlStr As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' Case 1 starts from resource 53021 by assignment, not from an empty string.
                    lcSqlStr = StringResources.ReadString(53021)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396241)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396421)
                    ' The filter is added only when tccondition is not empty. A Nothing
                    ' tccondition makes .ToString throw, which goes to the Catch and makes the
                    ' method return Nothing.
                    If tccondition.ToString <> String.Empty Then
                        Select Case 1
                            Case 1
                                ' Here the value is passed through EscapeSqlLiteral instead of the
                                ' Replace used in the other method, then closed by fragment 751.
                                lcSqlStr = lcSqlStr + StringResources.ReadString(2396488) + EscapeSqlLiteral(tccondition) + StringResources.ReadString(751)
                        End Select
                    End If
                Case 2
                    lcSqlStr = ""
                    ' Case 2 uses only fixed fragments and ignores tccondition.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396547)
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396741)
                Case 3
                    lcSqlStr = ""
                    ' Case 3 is a single fragment followed by the EscapeSqlLiteral result and
                    ' fragment 751. It does not check for empty input, so an empty tccondition
                    ' still produces the filter.
                    lcSqlStr = lcSqlStr + StringResources.ReadString(2396866) + EscapeSqlLiteral(tccondition) + StringResources.ReadString(751)
            End Select
            ' This is the same suffix, logging and encryption sequence as in
            ' getformTrackerReceived, and it writes the same RandomNum field.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                lcSqlStr = lcSqlStr & StringResources.ReadString(2146) & RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.Query, StringResources.ReadString(2151) & lcSqlStr)
                lcSqlStr = CommonCryptoEngine.EncryptSql(lcSqlStr, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.Query, StringResources.ReadString(2217) & lcSqlStr)
            End If
            Return lcSqlStr
        Catch ex As Exception
            ' As in the first method, an exception leaves the function without a Return, so the
            ' result is Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
