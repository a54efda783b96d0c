' Builds the SQL text for two utilisation reports, one by policy and one by sub-agent, and returns
' it as a string rather than running it. Both functions have the same shape: date and client
' bounds go through EscapeSqlLiteral, a Select Case on the angle picks a statement, and most of
' the text comes from numbered StringResources fragments joined in a fixed order. For angle 1, a
' two-pass loop first builds a date-range clause for getcommondetailsquery. It then adds an
' optional client filter to both halves of a pipe-split report condition. A final step can append
' a random suffix, log the statement and replace it with the output of
' CommonCryptoEngine.EncryptSql.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Runtime.InteropServices
Imports CCMService.Common
Imports Resources


Partial Public Class clsClientReports

#Region "Utilisation Reports"

#Region "Utilisation by policy - Angle by property total repair auth count, repair limits, repair costs, repair estimates"
    ''' <summary>
    ''' Returns the policy-angle SQL for the chosen angle. For angle 1, p_cReportcond must hold at
    ''' least one pipe so that both condition halves exist; otherwise indexing laReportcond(1)
    ''' throws. Angles other than 1 and 2, or angle 2 with a non-matching output option, leave the
    ''' statement empty. The result is then empty unless the final gcKSINSQL branch appends to it.
    ''' </summary>
    Function getComRptutiPOA(ByVal loclsconnect As clsconnection, _
                             ByVal tnAngleselection As Integer, _
                             ByVal p_cdpid As String, _
                             ByVal p_nMenuindex As Integer, _
                             ByVal p_cFilename As String, _
                             ByVal p_cOutputoption As String, _
                             ByVal p_cFromDate As String, _
                             ByVal p_cTodate As String, _
                             ByVal p_nEntireClient As Integer, _
                             ByVal p_cClientSelection As String, _
                             ByVal p_cClientFrom As String, _
                             ByVal p_cClientTo As String, _
                             ByVal p_cUdsstr As String, _
                             ByVal p_cUdscond As String, _
                             ByVal p_cReportcond As String, _
                             ByVal p_cLocalOutput As String, _
                             ByVal p_cServeroutput As String, _
                             ByVal p_cUserId As String, _
                             ByVal p_cUserPassword As String, _
                             ByVal p_cDatabaseString As String, _
                             Optional ByVal gcKSINSQL As String = Nothing) As String


        Dim lcSqlStatement As String = ""
        Dim lcWhereclause As String = ""
        Dim lcFirstwhere As Boolean = False
        ' Holds the two report-condition halves and is filled only in the second loop pass.
        Dim laReportcond() As String
        ' Date-range clause built in the first loop pass and handed to getcommondetailsquery in
        ' the second, so it must be complete before that pass runs.
        Dim lcDaterangecls = ""
        ' The four bounds are rewritten in place through EscapeSqlLiteral before any
        ' concatenation, so every later use sees the escaped value. That covers both the date
        ' clause and the two query sections.
        p_cFromDate = EscapeSqlLiteral(p_cFromDate)
        p_cTodate = EscapeSqlLiteral(p_cTodate)
        p_cClientFrom = EscapeSqlLiteral(p_cClientFrom)
        p_cClientTo = EscapeSqlLiteral(p_cClientTo)


        Select Case tnAngleselection

            Case 1
                ' Two passes in a fixed order: pass 0 only prepares lcDaterangecls, and pass 1
                ' builds the whole statement. Swapping them would give getcommondetailsquery an
                ' empty date clause.
                For lnin As Integer = 0 To 1
                    If lnin = 0 Then
                        lcDaterangecls = ""
                        lcDaterangecls &= StringResources.ReadString(732023)
                        ' The from date sits between one pair of fragments and the to date between
                        ' another. The same closing fragments also end the date bounds in both
                        ' query sections below.
                        lcDaterangecls &= StringResources.ReadString(748467) & p_cFromDate & StringResources.ReadString(213618)
                        lcDaterangecls &= StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)

                    Else
                        ' A nonzero p_nEntireClient skips all client filtering, leaving
                        ' lcWhereclause empty so the report conditions are used as passed.
                        If p_nEntireClient = 0 Then
                            ' The selection value picks one of three filters by matching resource
                            ' strings; a value that matches none adds nothing.
                            If p_cClientSelection = StringResources.ReadString(582036) Then
                                ' Both bounds must be non-blank after trimming. For example, a set
                                ' from value with a blank to value gives no range clause at all,
                                ' not an open-ended one.
                                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                                    lcWhereclause &= StringResources.ReadString(582053) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcWhereclause &= StringResources.ReadString(582128) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582200) Then
                                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                                    lcWhereclause &= StringResources.ReadString(582209) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcWhereclause &= StringResources.ReadString(582282) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582345) Then
                                If Not p_cUdsstr.Trim = "" Then
                                    ' Nested IIf chooses a leading fragment: a blank p_cUdscond
                                    ' gives one, a condition equal to a fixed resource value gives
                                    ' a second, and any other value gives the third. IIf evaluates
                                    ' all its arguments, but each one here is only a resource
                                    ' read.
                                    lcWhereclause &= IIf(p_cUdscond.Trim = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim = StringResources.ReadString(582352), StringResources.ReadString(582359), StringResources.ReadString(582420)))

                                    ' The trimmed user-defined string is appended as-is after a
                                    ' fixed fragment.
                                    lcWhereclause &= StringResources.ReadString(582491) & p_cUdsstr.Trim


                                End If
                            End If
                        End If

                        ' Splitting on the pipe gives one condition per query section. For "A|B",
                        ' section one gets A plus the client filter and section two gets B plus
                        ' the same filter; any parts after the second are ignored.
                        laReportcond = p_cReportcond.Split("|"c)
                        laReportcond(0) &= lcWhereclause
                        laReportcond(1) &= lcWhereclause


                        lcSqlStatement = ""

                        ' Assignment rather than append discards anything earlier, so the
                        ' statement is rebuilt whole on this pass.
                        lcSqlStatement = StringResources.ReadString(213818)
                        ' The shared details query is wrapped between two fixed fragments and
                        ' opens the statement ahead of the first section.
                        lcSqlStatement &= StringResources.ReadString(213831) & getcommondetailsquery(False, lcDaterangecls, True) & StringResources.ReadString(41541)
                        lcSqlStatement &= StringResources.ReadString(758353)
                        lcSqlStatement &= StringResources.ReadString(758895)
                        lcSqlStatement &= StringResources.ReadString(759407)
                        lcSqlStatement &= StringResources.ReadString(759587)
                        lcSqlStatement &= StringResources.ReadString(759931)
                        lcSqlStatement &= StringResources.ReadString(760265)
                        lcSqlStatement &= StringResources.ReadString(760679)
                        lcSqlStatement &= StringResources.ReadString(760770)
                        lcSqlStatement &= StringResources.ReadString(644298)
                        lcSqlStatement &= StringResources.ReadString(760916)
                        lcSqlStatement &= StringResources.ReadString(599342)
                        lcSqlStatement &= StringResources.ReadString(761068)
                        lcSqlStatement &= StringResources.ReadString(599575)
                        lcSqlStatement &= StringResources.ReadString(761226)
                        lcSqlStatement &= StringResources.ReadString(509462)
                        lcSqlStatement &= StringResources.ReadString(761382)
                        lcSqlStatement &= StringResources.ReadString(761526)
                        lcSqlStatement &= StringResources.ReadString(744495)
                        lcSqlStatement &= StringResources.ReadString(718097)
                        ' The first section opens its from date with a different fragment than
                        ' lcDaterangecls does, but closes both bounds with the same fragments.
                        lcSqlStatement &= StringResources.ReadString(616468) & p_cFromDate & StringResources.ReadString(213618)
                        lcSqlStatement &= StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)
                        ' The first condition half, including any client filter, ends the first
                        ' section.
                        lcSqlStatement &= laReportcond(0)
                        ' The second section starts here. Several of its fragments match those of
                        ' the first section, but it carries its own date bounds and ends with the
                        ' second condition half.
                        lcSqlStatement &= StringResources.ReadString(761597)
                        lcSqlStatement &= StringResources.ReadString(762151)
                        lcSqlStatement &= StringResources.ReadString(759407)
                        lcSqlStatement &= StringResources.ReadString(762663)
                        lcSqlStatement &= StringResources.ReadString(763011)
                        lcSqlStatement &= StringResources.ReadString(763345)
                        lcSqlStatement &= StringResources.ReadString(763713)
                        lcSqlStatement &= StringResources.ReadString(763810)
                        lcSqlStatement &= StringResources.ReadString(599072)
                        lcSqlStatement &= StringResources.ReadString(593362)
                        lcSqlStatement &= StringResources.ReadString(599342)
                        lcSqlStatement &= StringResources.ReadString(763935)
                        lcSqlStatement &= StringResources.ReadString(599575)
                        lcSqlStatement &= StringResources.ReadString(594740)
                        lcSqlStatement &= StringResources.ReadString(509462)
                        lcSqlStatement &= StringResources.ReadString(761382)
                        lcSqlStatement &= StringResources.ReadString(761526)
                        lcSqlStatement &= StringResources.ReadString(744961)
                        lcSqlStatement &= StringResources.ReadString(616468) & p_cFromDate & StringResources.ReadString(213618)
                        lcSqlStatement &= StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)
                        lcSqlStatement &= StringResources.ReadString(718097)
                        lcSqlStatement &= laReportcond(1)

                    End If

                Next


            ' Angle 2 builds a short fixed statement with no dates or client filter, and only for
            ' one output option.
            Case 2
                If p_cOutputoption = StringResources.ReadString(574094) Then
                    lcSqlStatement = ""

                    lcSqlStatement &= StringResources.ReadString(764097)
                    lcSqlStatement &= StringResources.ReadString(764279)
                    lcSqlStatement &= StringResources.ReadString(764471)
                    lcSqlStatement &= StringResources.ReadString(17793)
                End If

        End Select

        ' Post-processing applies to whatever statement was built, empty or not. A value from Rnd,
        ' in the range 0 up to but not including 1, is stored in _randomSuffix and appended after
        ' a fixed fragment, so successive calls give differing text.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            lcSqlStatement &= StringResources.ReadString(2146) & _randomSuffix
            ' The statement is logged before and after EncryptSql, so both forms appear in the
            ' log. The returned string is the EncryptSql output, not the plain SQL.
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2151) & lcSqlStatement)
            lcSqlStatement = CommonCryptoEngine.EncryptSql(lcSqlStatement, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2217) & lcSqlStatement)
        End If


        ' Callers get either the plain statement or, when gcKSINSQL matched, the transformed one.
        Return lcSqlStatement

    End Function
#End Region

#Region "Utilisation by Sub-Agent - Angle by property total repair auth count, repair limits, repair costs, repair estimates"
    ''' <summary>
    ''' Builds the sub-agent version of the same report with the same parameters, escaping, filters
    ''' and post-processing. Only the fragment numbers that make up each section differ, so a change
    ''' to the filtering or pass logic usually has to be made in both functions.
    ''' </summary>
    Function getComRptutiSA(ByVal loclsconnect As clsconnection, _
                            ByVal tnAngleselection As Integer, _
                            ByVal p_cdpid As String, _
                            ByVal p_nMenuindex As Integer, _
                            ByVal p_cFilename As String, _
                            ByVal p_cOutputoption As String, _
                            ByVal p_cFromDate As String, _
                            ByVal p_cTodate As String, _
                            ByVal p_nEntireClient As Integer, _
                            ByVal p_cClientSelection As String, _
                            ByVal p_cClientFrom As String, _
                            ByVal p_cClientTo As String, _
                            ByVal p_cUdsstr As String, _
                            ByVal p_cUdscond As String, _
                            ByVal p_cReportcond As String, _
                            ByVal p_cLocalOutput As String, _
                            ByVal p_cServeroutput As String, _
                            ByVal p_cUserId As String, _
                            ByVal p_cUserPassword As String, _
                            ByVal p_cDatabaseString As String, _
                            Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcSqlStatement As String = ""
        Dim lcWhereclause As String = ""
        Dim lcFirstwhere As Boolean = False
        Dim laReportcond() As String
        Dim lcDaterangecls = ""
        p_cFromDate = EscapeSqlLiteral(p_cFromDate)
        p_cTodate = EscapeSqlLiteral(p_cTodate)
        p_cClientFrom = EscapeSqlLiteral(p_cClientFrom)
        p_cClientTo = EscapeSqlLiteral(p_cClientTo)


        ' Same angle dispatch as the policy function: only angle 1, and angle 2 with the matching
        ' output option, produce text.
        Select Case tnAngleselection

            Case 1
                For lnin As Integer = 0 To 1
                    If lnin = 0 Then
                        lcDaterangecls = ""
                        lcDaterangecls &= StringResources.ReadString(732023)
                        lcDaterangecls &= StringResources.ReadString(748467) & p_cFromDate & StringResources.ReadString(213618)
                        lcDaterangecls &= StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)

                    Else
                        ' Client filter rules match the policy function. The filter is appended to
                        ' both condition halves, so it limits both sections equally.
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = StringResources.ReadString(582036) Then
                                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                                    lcWhereclause &= StringResources.ReadString(582053) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcWhereclause &= StringResources.ReadString(582128) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582200) Then
                                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                                    lcWhereclause &= StringResources.ReadString(582209) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcWhereclause &= StringResources.ReadString(582282) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582345) Then
                                If Not p_cUdsstr.Trim = "" Then
                                    lcWhereclause &= IIf(p_cUdscond.Trim = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim = StringResources.ReadString(582352), StringResources.ReadString(582359), StringResources.ReadString(582420)))

                                    lcWhereclause &= StringResources.ReadString(582491) & p_cUdsstr.Trim


                                End If
                            End If
                        End If

                        ' As in the policy function, fewer than two pipe-separated parts makes
                        ' indexing the second half throw.
                        laReportcond = p_cReportcond.Split("|"c)
                        laReportcond(0) &= lcWhereclause
                        laReportcond(1) &= lcWhereclause


                        lcSqlStatement = ""

                        lcSqlStatement = StringResources.ReadString(213818)
                        lcSqlStatement &= StringResources.ReadString(213831) & getcommondetailsquery(False, lcDaterangecls, True) & StringResources.ReadString(41541)
                        ' First section body for sub-agents. Its fragment list differs from the
                        ' policy version, but it still ends with the date bounds and the first
                        ' condition half.
                        lcSqlStatement &= StringResources.ReadString(764552)
                        lcSqlStatement &= StringResources.ReadString(764722)
                        lcSqlStatement &= StringResources.ReadString(765018)
                        lcSqlStatement &= StringResources.ReadString(765212)
                        lcSqlStatement &= StringResources.ReadString(765384)
                        lcSqlStatement &= StringResources.ReadString(765704)
                        lcSqlStatement &= StringResources.ReadString(766114)
                        lcSqlStatement &= StringResources.ReadString(766452)
                        lcSqlStatement &= StringResources.ReadString(766549)
                        lcSqlStatement &= StringResources.ReadString(644298)
                        lcSqlStatement &= StringResources.ReadString(766701)
                        lcSqlStatement &= StringResources.ReadString(509462)
                        lcSqlStatement &= StringResources.ReadString(766855)
                        lcSqlStatement &= StringResources.ReadString(767001)
                        lcSqlStatement &= StringResources.ReadString(744495)
                        lcSqlStatement &= StringResources.ReadString(718097)
                        lcSqlStatement &= StringResources.ReadString(616468) & p_cFromDate & StringResources.ReadString(213618)
                        lcSqlStatement &= StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)
                        lcSqlStatement &= laReportcond(0)
                        ' The second section reuses the four fragments that follow the opener in
                        ' the first section, then diverges before applying its own dates and the
                        ' second condition half.
                        lcSqlStatement &= StringResources.ReadString(767072)
                        lcSqlStatement &= StringResources.ReadString(764722)
                        lcSqlStatement &= StringResources.ReadString(765018)
                        lcSqlStatement &= StringResources.ReadString(765212)
                        lcSqlStatement &= StringResources.ReadString(765384)
                        lcSqlStatement &= StringResources.ReadString(767254)
                        lcSqlStatement &= StringResources.ReadString(767662)
                        lcSqlStatement &= StringResources.ReadString(768006)
                        lcSqlStatement &= StringResources.ReadString(768101)
                        lcSqlStatement &= StringResources.ReadString(509462)
                        lcSqlStatement &= StringResources.ReadString(766855)
                        lcSqlStatement &= StringResources.ReadString(768255)
                        lcSqlStatement &= StringResources.ReadString(744961)
                        lcSqlStatement &= StringResources.ReadString(718097)
                        lcSqlStatement &= StringResources.ReadString(616468) & p_cFromDate & StringResources.ReadString(213618)
                        lcSqlStatement &= StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)
                        lcSqlStatement &= laReportcond(1)

                    End If

                Next


            ' Angle 2 for sub-agents joins seven fixed fragments plus the closing fragment that
            ' the policy version also uses.
            Case 2
                If p_cOutputoption = StringResources.ReadString(574094) Then
                    lcSqlStatement = ""

                    lcSqlStatement &= StringResources.ReadString(768328)
                    lcSqlStatement &= StringResources.ReadString(768439)
                    lcSqlStatement &= StringResources.ReadString(768552)
                    lcSqlStatement &= StringResources.ReadString(768679)
                    lcSqlStatement &= StringResources.ReadString(768784)
                    lcSqlStatement &= StringResources.ReadString(768885)
                    lcSqlStatement &= StringResources.ReadString(769037)
                    lcSqlStatement &= StringResources.ReadString(17793)
                End If

        End Select

        ' Same post-processing as the policy function. The logged text includes the random suffix,
        ' so it matches what EncryptSql was given.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            lcSqlStatement &= StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2151) & lcSqlStatement)
            lcSqlStatement = CommonCryptoEngine.EncryptSql(lcSqlStatement, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2217) & lcSqlStatement)
        End If


        ' Returns an empty string for unmatched angles unless the gcKSINSQL branch added the
        ' suffix.
        Return lcSqlStatement

    End Function
#End Region

#End Region
End Class
