' Builds the SQL text for one client report and returns it as a string for the caller to run.
' getComRptUti4 picks a query by tnAngleselection and joins it from numbered StringResources
' fragments in a fixed order; the first query also quotes the caller's date range into the text. A
' separate client filter is built from the selection parameters into a local string. When
' gcKSINSQL is "1", the finished text is tagged with a random marker, written to the log and
' encrypted before it is returned.
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports


#Region "Report user interface"

    ''' <summary>
    ''' Returns "" when tnAngleselection is neither 1 nor 2, or when it is 2 and p_cOutputoption is
    ''' not exactly "Excel". The only exception is that the gcKSINSQL step still runs on that empty
    ''' text.
    ''' </summary>
    Public Function getComRptUti4(loclsconnect As clsconnection, tnAngleselection As Integer, p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, _
                                  p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, _
                                  p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, _
                                  Optional gcKSINSQL As String = Nothing) As String

        Dim lcSql As String = ""
        Dim lcCONDITION As String = ""


        Dim lbHasFields As Boolean = False


        ' There is no Case Else, so any other value leaves lcSql empty.
        Select Case tnAngleselection
            Case 1

                If p_cReportcond Is Nothing Then p_cReportcond = ""

                ' Removes every " WHERE " in the caller's condition, so " WHERE x = 1" becomes "x
                ' = 1". The condition can then follow the client range directly.
                p_cReportcond = p_cReportcond.Replace(" WHERE ", "")

                ' The client filter is built only when p_nEntireClient is 0; any other value skips
                ' straight to adding the report condition.
                If p_nEntireClient = 0 Then

                    ' The selection names are matched exactly and case-sensitively; an unmatched
                    ' name adds no client filter.
                    If p_cClientSelection = "Account" Then

                        ' Both bounds must be non-blank, or no range is added; a Nothing bound
                        ' fails at Trim, so callers must pass strings. For example, "A100" and
                        ' "A199" give an inclusive text range on cCBRID.
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lcCONDITION = lcCONDITION & " CBNUM.cCBRID >= '" & p_cClientFrom & "' "
                            lcCONDITION = lcCONDITION & " AND CBNUM.cCBRID <= '" & p_cClientTo & "'  "


                        End If

                    ElseIf p_cClientSelection = "Client Name" Then

                        ' Same inclusive range rule as the account branch, but compared on cAName.
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lcCONDITION = lcCONDITION & " CBNUM.cAName >= '" & p_cClientFrom & "' "
                            lcCONDITION = lcCONDITION & " AND CBNUM.cAName <= '" & p_cClientTo & "'  "

                        End If

                    ElseIf p_cClientSelection = "UDS Field" Then

                        If p_cUdsstr.Trim <> "" Then
                            ' Chooses the joining word from p_cUdscond: blank gives " WHERE ",
                            ' "AND" gives " AND", and any other value gives " OR". With "AND" and
                            ' a UDS string "x=1", the result is " AND x=1".
                            lcCONDITION &= IIf(p_cUdscond.Trim = "", " WHERE ", IIf(p_cUdscond.Trim = "AND", " AND", " OR"))
                            lcCONDITION = lcCONDITION & " " & p_cUdsstr.Trim
                        End If

                    End If

                End If

                ' Appended with no separator, so any needed spacing or joining word must already
                ' be in p_cReportcond.
                lcCONDITION += p_cReportcond

                ' The fragments form one statement and must stay in this order; inserting,
                ' dropping or reordering one changes the SQL.
                lcSql = StringResources.ReadString(596860)
                lcSql += StringResources.ReadString(709732)
                lcSql += StringResources.ReadString(709954)
                lcSql += StringResources.ReadString(710098)
                lcSql += StringResources.ReadString(710256)
                lcSql += StringResources.ReadString(710408)
                lcSql += StringResources.ReadString(710602)
                lcSql += StringResources.ReadString(710770)
                lcSql += StringResources.ReadString(710932)
                lcSql += StringResources.ReadString(711092)
                lcSql += StringResources.ReadString(711189)
                lcSql += StringResources.ReadString(711351)
                lcSql += StringResources.ReadString(711511)
                lcSql += StringResources.ReadString(711608)
                lcSql += StringResources.ReadString(711770)
                lcSql += StringResources.ReadString(711930)
                lcSql += StringResources.ReadString(712027)
                lcSql += StringResources.ReadString(712189)
                lcSql += StringResources.ReadString(712349)
                lcSql += StringResources.ReadString(712446)
                lcSql += StringResources.ReadString(712608)
                lcSql += StringResources.ReadString(712768)
                lcSql += StringResources.ReadString(712865)
                lcSql += StringResources.ReadString(713027)
                lcSql += StringResources.ReadString(713187)
                lcSql += StringResources.ReadString(713284)
                lcSql += StringResources.ReadString(713446)
                lcSql += StringResources.ReadString(713606)
                lcSql += StringResources.ReadString(713703)
                lcSql += StringResources.ReadString(713865)
                lcSql += StringResources.ReadString(714025)
                lcSql += StringResources.ReadString(714122)
                lcSql += StringResources.ReadString(714284)
                lcSql += StringResources.ReadString(598193)
                lcSql += StringResources.ReadString(316518)
                lcSql += StringResources.ReadString(714452)
                lcSql += StringResources.ReadString(714511)
                lcSql += StringResources.ReadString(593297)
                lcSql += StringResources.ReadString(593362)
                lcSql += StringResources.ReadString(598436)
                lcSql += StringResources.ReadString(316743)
                lcSql += StringResources.ReadString(714655)
                lcSql += StringResources.ReadString(714764)
                lcSql += StringResources.ReadString(714922)
                lcSql += StringResources.ReadString(715007)
                lcSql += StringResources.ReadString(715116)
                lcSql += StringResources.ReadString(715274)
                lcSql += StringResources.ReadString(715373)
                lcSql += StringResources.ReadString(715482)
                lcSql += StringResources.ReadString(715640)
                lcSql += StringResources.ReadString(715739)
                lcSql += StringResources.ReadString(715848)
                lcSql += StringResources.ReadString(716006)
                lcSql += StringResources.ReadString(716105)
                lcSql += StringResources.ReadString(716214)
                lcSql += StringResources.ReadString(716372)
                lcSql += StringResources.ReadString(716471)
                lcSql += StringResources.ReadString(716580)
                lcSql += StringResources.ReadString(716738)
                lcSql += StringResources.ReadString(716837)
                lcSql += StringResources.ReadString(716946)
                lcSql += StringResources.ReadString(717104)
                lcSql += StringResources.ReadString(717203)
                lcSql += StringResources.ReadString(717312)
                lcSql += StringResources.ReadString(717470)
                lcSql += StringResources.ReadString(717569)
                lcSql += StringResources.ReadString(717678)
                lcSql += StringResources.ReadString(717834)
                ' A Nothing date becomes "". Doubling single quotes keeps a value such as "O'x"
                ' inside its literal as "O''x", and the fragments on either side supply the
                ' surrounding text.
                lcSql = lcSql & StringResources.ReadString(717933) & If(p_cFromDate, "").Replace("'", "''") & StringResources.ReadString(213618)
                lcSql = lcSql & StringResources.ReadString(575711) & If(p_cTodate, "").Replace("'", "''") & StringResources.ReadString(213781)
                lcSql += StringResources.ReadString(718097)
                lcSql += StringResources.ReadString(718174)

            Case 2
                ' Only the Excel output has a query here.
                If p_cOutputoption = "Excel" Then
                    lcSql = StringResources.ReadString(718209)
                    lcSql += StringResources.ReadString(718294)
                    lcSql += StringResources.ReadString(718381)
                    lcSql += StringResources.ReadString(718494)
                    lcSql += StringResources.ReadString(718529)
                    lcSql += StringResources.ReadString(718646)
                    lcSql += StringResources.ReadString(718763)
                    lcSql += StringResources.ReadString(718880)
                    lcSql += StringResources.ReadString(718997)
                    lcSql += StringResources.ReadString(719114)
                    lcSql += StringResources.ReadString(719231)
                    lcSql += StringResources.ReadString(719348)
                    lcSql += StringResources.ReadString(719465)
                    lcSql += StringResources.ReadString(705950)

                End If

        End Select

        ' The default of Nothing does not equal "1", so callers that omit gcKSINSQL get plain SQL
        ' back.
        If gcKSINSQL = "1" Then
            '------------ start LCCOMHIST
            _randomSuffix = Rnd()
            ' Rnd gives a Single in [0, 1). Placed after "--", the marker is a SQL line comment
            ' that makes each returned text differ without changing the query. If lcSql was empty,
            ' the marker is the whole text.
            lcSql &= " --LCCOMHIST, " & _randomSuffix
            ' The first log entry records the readable SQL; the second, after EncryptSql, records
            ' the encrypted form that is returned.
            Logger.WriteLog(LogCategory.Information, "getComRptUti4 (LCCOMHIST)  " & lcSql)

            ' Everything appended so far, marker included, goes through EncryptSql, so the caller
            ' receives only the encrypted text in this mode.
            lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Information, "getComRptUti4 (LCCOMHIST)  " & lcSql)
            '------------ end LCCOMHIST
        End If

        ' The returned text is plain SQL, encrypted SQL, or "", depending on the branches above.
        Return lcSql
    End Function

#End Region


End Class
