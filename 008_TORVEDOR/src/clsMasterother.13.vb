' Builds SQL command text for two lookups by choosing, from a numeric selector, a fixed sequence
' of text fragments read from StringResources and splicing caller-supplied values between them.
' Each function starts from an empty string and appends the fragments of the chosen Select Case
' branch. Several branches double any single quote in a value before inserting it, so the quote
' stays inside the literal. Both functions end with the same optional step: when gcKSINSQL matches
' resource 2143, a random number is appended and the text is logged, encrypted through
' CommonCryptoEngine.EncryptSql, and logged again. Nothing is executed here; the finished string
' is returned to the caller.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother
    ''' <summary>
    ''' Returns query text for the selector tnAngleselection. tccondition, tctransactionno, tcvalue
    ''' and tcdrecgivdate are used only by the branches that reference them. There is no Try block,
    ''' so a failed conversion of tcvalue or tctransactionno raises straight to the caller.
    ''' </summary>
    Public Function getFormTrackerDispatched(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, ByVal tctransactionno As String, ByVal tcvalue As String, ByVal tcdrecgivdate As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starting from an empty string means a selector outside 1 to 18 matches no Case and
        ' yields an empty result, or only the random suffix when the gcKSINSQL step runs.
        Dim lcSqlStrings As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSqlStrings = ""
                ' Branch 1 is built only from fixed fragments, so its text does not depend on any
                ' argument.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375079)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375122)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375155)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375194)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375229)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375270)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375311)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375384)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375461)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375494)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375529)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375566)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375597)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375632)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375663)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375690)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375717)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375748)
            Case 2
                lcSqlStrings = ""
                ' Branches 2, 3 and 15 share several fragments (1320906, 2376011 through 2376418).
                ' An edit to one of those resources changes all three queries.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375811)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(1320906)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375928)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376011)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376094)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376173)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376248)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376329)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376418)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376495)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376552)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376677)
                ' CBool on a string accepts "True"/"False" and numeric text: "False" or "0" adds
                ' the date filter, while "True" or "5" skips it. Text such as "" or "yes" throws
                ' InvalidCastException.
                If Not CBool(tcvalue) Then
                    ' The date is inserted between two fragments with quotes doubled. For example,
                    ' the input 12'05 becomes 12''05, which keeps the literal closed by resource
                    ' 751.
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376748) + tcdrecgivdate.Replace("'", "''") + StringResources.ReadString(751)
                End If
                ' The closing fragment is added whether or not the date filter was, so the
                ' statement ends the same way in both cases.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376857)
            Case 3
                lcSqlStrings = ""
                ' Branch 3 combines fragments also used by branches 2 and 13 (1320553, 2377262)
                ' with its own, and filters on tccondition.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376934)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376979)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377064)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377161)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377262)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(1320553)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377347)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377432)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(1320906)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(1320989)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377517)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375928)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376011)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376094)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376173)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376248)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376329)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376418)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377600)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377659)
                ' tccondition is escaped by doubling quotes and wrapped by resource 2377712 and
                ' the closing fragment 751, which several branches use the same way.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377712) + tccondition.Replace("'", "''") + StringResources.ReadString(751)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377787)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377908)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376677)
            Case 4
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378056)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378163)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378268)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378389)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378486)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378575)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378664)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378741)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378822)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2378915)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379000)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379085)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379182)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379285)
                ' tccondition is appended here with no closing fragment, so whatever follows
                ' continues the same clause.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379360) + tccondition
                ' CDbl must parse tctransactionno: "0" or "0.00" leaves the extra filter out, "42"
                ' adds it, and non-numeric text such as "" throws.
                If Not CDbl(tctransactionno) = 0 Then
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379437) + tctransactionno
                End If
                ' Branch 4 ends with fragment 2376677, the same ending used in branches 2, 3 and
                ' 15.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376677)
            Case 5
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379516)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375748)
                ' Branches 5, 6, 9 and 14 each place tccondition between a leading fragment and
                ' resource 751.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379611) + tccondition + StringResources.ReadString(751)
            Case 6
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379694)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379850)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379917) + tccondition + StringResources.ReadString(751)
            Case 7
                ' Branch 7 assigns its first fragment directly instead of clearing first; the
                ' result is the same because the string starts empty.
                lcSqlStrings = StringResources.ReadString(2379992)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379285)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380164)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380239)
            Case 8
                ' Branches 8, 9 and 10 append without resetting. They still start from the empty
                ' initial value, because only one Case runs per call.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380366)
            Case 9
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380524)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380651)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380694) + tccondition + StringResources.ReadString(751)
            Case 10
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2105807)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380769)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380870)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380989) + tccondition.Replace("'", "''") + StringResources.ReadString(751)
            Case 11
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2106251)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381076)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381157)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381214) + tccondition.Replace("'", "''") + StringResources.ReadString(751)
            Case 12
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2106571)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381281)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381386)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381469) + tccondition.Replace("'", "''") + StringResources.ReadString(751)
            Case 13
                lcSqlStrings = ""
                lcSqlStrings = StringResources.ReadString(2381560)
                ' Branch 13 reuses fragments from branches 1 and 3 (2377262, 1320553, 2375494,
                ' 2375748) around its own.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2377262)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(1320553)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381597)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381692)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375494)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381813)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375748)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381872)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2381947) + tccondition.Replace("'", "''") + StringResources.ReadString(751)
                ' Same CBool rule as branch 2 but inverted: a true tcvalue adds three extra
                ' fragments filtered on tctransactionno.
                If CBool(tcvalue) Then
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382022)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382113)
                    ' This value is closed by resource 384080 rather than 751, unlike the other
                    ' quoted inserts in this method.
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382202) + tctransactionno.Replace("'", "''") + StringResources.ReadString(384080)
                End If
                ' Fragment 2382321 closes branch 13 whether or not the tcvalue clauses were added.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382321)
            Case 14
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382390)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2379285)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382443) + tccondition + StringResources.ReadString(751)
            Case 15
                lcSqlStrings = ""
                ' Branch 15 matches branch 2 except that 2382532 replaces 2375928 and there is
                ' never a date filter; both endings, 2376677 and 2376857, are appended.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2375811)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(1320906)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382532)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376011)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376094)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376173)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376248)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376329)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376418)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376495)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376552)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376677)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2376857)
            Case 16
                ' Here tccondition only selects between two endings (2382734 or 2382823) by
                ' comparison with resource 2143, the same resource that gates encryption; its text
                ' is never inserted.
                If tccondition = StringResources.ReadString(2143) Then
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382627)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380651)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382734)
                Else
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382627)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380651)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382823)
                End If
            Case 17
                lcSqlStrings = ""
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380524)
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2380651)
                ' tctransactionno is appended as the final piece, with no closing fragment after
                ' it.
                lcSqlStrings = lcSqlStrings + StringResources.ReadString(2382912) + tctransactionno
            Case 18
                ' Branch 18 is a single fixed fragment that ignores every argument.
                lcSqlStrings = StringResources.ReadString(2382985)
        End Select

        ' Encryption runs only when the caller passes gcKSINSQL equal to resource 2143; otherwise
        ' the plain text is returned.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single in the range 0 up to but not including 1, for example
            ' 0.7055475. The value is stored in RandomNum, which is not a local, so it is still
            ' readable after the call.
            RandomNum = CStr(Rnd())
            ' The suffix is added before encryption, so the text being encrypted differs between
            ' calls even when the query is the same.
            lcSqlStrings = lcSqlStrings & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSqlStrings)
            ' The plain text is logged at Debug level first and the encrypted form after. The
            ' encryption key comes from resource 2184.
            lcSqlStrings = CommonCryptoEngine.EncryptSql(lcSqlStrings, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSqlStrings)
        End If
        'return the string created
        Return lcSqlStrings
    End Function
    ''' <summary>
    ''' Returns branch-master query text for selector values 1 to 7, using the branch and firm
    ''' arguments only in the branches that reference them. Any exception is handed to
    ''' loclsconnect.catchoperation, and the function then returns Nothing, because no Return runs
    ''' after the Catch.
    ''' </summary>
    Public Function getCommonBranchmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCommonbranchCode As String, ByVal tcNSDLDPID As String, ByVal Firmnumber As String, ByVal tcCDSLBranch As String, ByVal tcNSDLBranch As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim lcSqlStrings As String = String.Empty
            ' Logs the current method name and the selector through the connection object before
            ' any text is built, so a trace exists even if a later step throws.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2383056)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2383186)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2383388)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2383590)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2383790)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2383964)
                    ' The code filter is added only when the trimmed value is non-empty, so "  "
                    ' and "" both give the unfiltered list. A Nothing value throws at Trim and
                    ' ends in the Catch block.
                    If (tcCommonbranchCode.Trim <> (String.Empty)) Then
                        lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384106) + tcCommonbranchCode.Replace("'", "''") + StringResources.ReadString(13870)
                    End If
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384189)
                Case 2
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384280)
                    ' tcNSDLDPID is quote-escaped and closed by resource 751.
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384488) + tcNSDLDPID.Replace("'", "''") + StringResources.ReadString(751)
                Case 3
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384571)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384678)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384799)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384876)
                Case 4
                    lcSqlStrings = ""
                    ' Branches 4 and 5 share the leading fragment 2384961 and differ only in the
                    ' fragments after it; neither uses an argument.
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384961)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385082)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385292)
                Case 5
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2384961)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385452)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385660)
                Case 6
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385751)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385836)
                    ' Branch 6 inserts two escaped values, Firmnumber and then tcCDSLBranch, and
                    ' each has its own closing fragment (53021 and 253554).
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2385959) + Firmnumber.Replace("'", "''") + StringResources.ReadString(53021)
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2386048) + tcCDSLBranch.Replace("'", "''") + StringResources.ReadString(253554)
                Case 7
                    lcSqlStrings = ""
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2386137)
                    ' tcNSDLBranch is closed by 13870, the same closer used for the branch code in
                    ' branch 1.
                    lcSqlStrings = lcSqlStrings + StringResources.ReadString(2386309) + tcNSDLBranch.Replace("'", "''") + StringResources.ReadString(13870)
            End Select
            ' Same optional suffix-and-encrypt step as the method above, with the same resources,
            ' logging order and RandomNum update.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = CStr(Rnd())
                lcSqlStrings = lcSqlStrings & StringResources.ReadString(2146) & RandomNum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcSqlStrings)
                lcSqlStrings = CommonCryptoEngine.EncryptSql(lcSqlStrings, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcSqlStrings)
            End If
            'return the string created
            Return lcSqlStrings
        Catch ex As Exception
            ' catchoperation receives the exception. The caller gets Nothing rather than a partial
            ' string, so a Nothing result signals that building failed.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
