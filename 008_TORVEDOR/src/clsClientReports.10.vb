' Builds a report query text for one of two stages chosen by tnAngleselection by joining fixed
' fragments read from StringResources with caller-supplied dates, a client range or
' user-defined-set filter, a decimal-dependent field count and pieces produced by the
' clsconnection object. Stage 1 runs a two-pass loop: the first pass assembles a tagged parameter
' block and the second embeds it at the front of the main text, so the pass order matters. Stage 2
' yields a fixed text only for local output. When gcKSINSQL is "1", the result gets a random
' suffix, which is also kept in the class field _randomSuffix, is logged, and is encrypted before
' it is returned.
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports
    Public Function getComRptUti2(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cDecflag As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal gcKSINSQL As String) As String
        ' Accumulates the returned text, and any branch that assigns nothing leaves it empty. An
        ' unmatched tnAngleselection, or stage 2 with non-local output, returns "" or the
        ' encrypted form of "" when gcKSINSQL is "1".
        Dim gotComRptUti2 As String = ""
        Dim lcClientDet As String = ""
        Dim lcClientsel As String = ""
        Dim llRptgenerated As Boolean = False
        Dim lnFields As Integer = 0
        Dim laRptCond() As String
        ' Filled only on the first loop pass and read on the second, so it must stay declared
        ' outside the loop.
        Dim lcXmlParam As String = ""

        Select Case tnAngleselection
            Case 1
                ' Pass 0 must run before pass 1 because pass 1 prefixes the query with lcXmlParam.
                ' Reversing or merging the passes would emit an empty parameter block.
                For licur As Integer = 0 To 1
                    If licur = 0 Then
                        lcXmlParam = lcXmlParam & StringResources.ReadString(588917)
                        ' Dates are inserted exactly as passed, including the space after the
                        ' opening FROMDATE tag. For example, "01/01/2020" becomes "<FROMDATE>
                        ' 01/01/2020</FROMDATE>".
                        lcXmlParam = lcXmlParam & "<FROMDATE> " & p_cFromDate & "</FROMDATE>" & "<TODATE>" & p_cTodate & "</TODATE>"
                        lcXmlParam = lcXmlParam & "<PARAMETER></PARAMETER>"
                    Else
                        ' An Integer compared with False, so the client filter is built only when
                        ' p_nEntireClient is 0. Any other value leaves lcClientsel empty.
                        If p_nEntireClient = False Then
                            If p_cClientSelection = "BET1" Then
                                ' Both bounds must be non-blank after trimming, otherwise no range
                                ' is added. For example, from "A100" and to "A200" give " BETWEEN
                                ' 'A100' AND 'A200' ". The bounds themselves are inserted
                                ' untrimmed.
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcClientsel = lcClientsel & " BETWEEN '" & p_cClientFrom & "'"
                                    lcClientsel = lcClientsel & " AND '" & p_cClientTo & "' "
                                End If
                            ElseIf p_cClientSelection = "NOT BET2" Then
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcClientsel = lcClientsel & " NOT BETWEEN '" & p_cClientFrom & "'"
                                    lcClientsel = lcClientsel & " AND '" & p_cClientTo & "' "
                                End If
                            ElseIf p_cClientSelection = "UDS3" Then
                                If p_cUdsstr.Trim <> "" Then
                                    ' The connector depends on p_cUdscond: blank gives " AND
                                    ' t6.fldname IN ", exactly "AND NOT" after trimming gives NOT
                                    ' IN, and any other value gives " OR t6.fldname IN ".
                                    lcClientsel = lcClientsel & IIf(p_cUdscond.Trim = "", " AND t6.fldname IN ", IIf(p_cUdscond.Trim = "AND NOT", " AND t6.fldname NOT IN", " OR t6.fldname IN "))
                                    ' Only the opening parenthesis is added here, followed by the
                                    ' trimmed set text.
                                    lcClientsel = lcClientsel & " (" & p_cUdsstr.Trim
                                End If
                            End If
                        End If
                        If p_cReportcond <> "" Then
                            ' Split needs at least one "|" in p_cReportcond. Without it, laRptCond
                            ' has one element and indexing element 1 throws. The client filter is
                            ' appended to the first two parts only.
                            laRptCond = p_cReportcond.Split("|"c)
                            laRptCond(0) += lcClientsel
                            laRptCond(1) += lcClientsel
                        End If
                        'Decimal flag setting
                        If p_cDecflag = "Y" Then
                            ' "Y" selects 1 and every other value, including lowercase "y",
                            ' selects 2. The number is written into the query text further down.
                            lnFields = 1
                        Else
                            lnFields = 2
                        End If
                        ' The parameter block from pass 0 sits between two fixed fragments at the
                        ' very start, and each later line appends in order, so fragment order is
                        ' significant.
                        gotComRptUti2 = StringResources.ReadString(575867) & lcXmlParam & StringResources.ReadString(41541)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(380385)
                        ' getmaskstr receives two resource strings and its return value is spliced
                        ' between fixed fragments.
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(589490) & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) & StringResources.ReadString(589774)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(589805)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(590189)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(590276)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(590446)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(590782)
                        gotComRptUti2 = gotComRptUti2 & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591123)) & StringResources.ReadString(591176) & loclsconnect.getmaskstr(StringResources.ReadString(591201), StringResources.ReadString(591214)) & StringResources.ReadString(591273) & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591308)) & StringResources.ReadString(591373) & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591404)) & StringResources.ReadString(591469)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(591500)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(591702)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(591940)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592360)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(316518)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592451)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592494)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592634)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592703)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592861)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(592928)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593080)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593145)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593297)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593362)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593512)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593583)
                        ' Decimal setting lands here as the digit 1 or 2 directly after the
                        ' fragment.
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593741) & lnFields
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593838)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(317637)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593907)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(316301)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(593980)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594051)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594209)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594345)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594509)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594667)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594740)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594900)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(594971)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(392833)
                        ' Only login type 1 appends the branch filter text built by the connection
                        ' object, and other login types get no extra text.
                        If loclsconnect.gnlogintype = 1 Then
                            gotComRptUti2 = gotComRptUti2 & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                        End If
                    End If
                Next
            Case 2
                If llRptgenerated = False Then
                    ' Exact, case-sensitive match on "Local", so any other output option leaves
                    ' the result empty.
                    If p_cOutputoption = "Local" Then
                        gotComRptUti2 = StringResources.ReadString(595129)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595180)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595259)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595334)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595375)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595436)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595473)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595528)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(588610)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595662)
                        gotComRptUti2 = gotComRptUti2 & StringResources.ReadString(595739)
                    End If
                End If
        End Select
        ' Applies to both stages and to an empty result alike. The suffix is added before
        ' encryption, so it becomes part of the encrypted text.
        If gcKSINSQL = "1" Then
            ' Rnd returns a Single in the range 0 inclusive to 1 exclusive. It is converted to
            ' text and kept in the class field, where other members of the class can read it.
            _randomSuffix = CStr(Rnd())
            gotComRptUti2 = gotComRptUti2 & "<ranNum>" & _randomSuffix
            Logger.WriteLog(LogCategory.Debug, "Before encryption Sql Query " & gotComRptUti2)
            ' The query is logged at Debug level both before and after this call, so both forms
            ' appear in the log.
            gotComRptUti2 = CommonCryptoEngine.EncryptSql(gotComRptUti2, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "After encryption Sql Query " & gotComRptUti2)
        End If
        ' Returns either the plain text or the encrypted form, depending only on gcKSINSQL.
        Return gotComRptUti2
    End Function
End Class
