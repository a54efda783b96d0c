' Builds the SQL text for one client report and returns it as a string rather than running it.
' With angle selection 1, a two-pass loop first assembles a date-range condition from the chosen
' date option. It then builds a client filter from the range or UDS settings and joins both, with
' the caller's report condition, into a long query made of StringResources fragments plus the
' output of getcommondetailsquerynew. With angle selection 2 and text output, a short fixed
' statement is returned instead. When the KSIN flag matches, the finished text gets a random
' suffix stored in the shared _randomSuffix field, is logged, encrypted with CommonCryptoEngine
' and logged again.
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports


    ''' <summary>
    ''' Returns the assembled query text, encrypted when gcKSINSQL matches. The parameters that
    ''' shape it are tnAngleselection, the date pair and P_cOption, the client selection settings,
    ''' the UDS pair, p_cReportcond, p_cOutputoption, P_cfilter and gcKSINSQL.
    ''' </summary>
    Function getComRptutiKRA(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal P_cOption As String = "ACOPENDATE", Optional ByVal P_cfilter As String = "", Optional gcKSINSQL As String = Nothing) As String

        getComRptutiKRA = ""
        ' Assigned only when p_cReportcond is non-empty, and read later only under that same
        ' check.
        Dim lcReporttepcond() As String
        Dim lcCommonSQL As String = ""
        Dim lcCoudition As String = ""
        Dim lcFooterPresent As Boolean = False
        Dim lcfromdateCond As String = ""
        ' Doubling each single quote keeps a value such as O'NEIL (which becomes O''NEIL) inside
        ' one quoted SQL literal when it is concatenated below. Values that are Nothing are
        ' skipped so Replace is never called on them.
        If p_cFromDate IsNot Nothing Then p_cFromDate = p_cFromDate.Replace("'", "''")
        If p_cTodate IsNot Nothing Then p_cTodate = p_cTodate.Replace("'", "''")
        If p_cClientFrom IsNot Nothing Then p_cClientFrom = p_cClientFrom.Replace("'", "''")
        If p_cClientTo IsNot Nothing Then p_cClientTo = p_cClientTo.Replace("'", "''")

        ' Any selection other than 1 or 2 leaves lcCommonSQL empty, so only the KSIN step below
        ' can then make the result non-empty.
        Select Case tnAngleselection
            Case 1
                ' Pass 0 must run before pass 1, because pass 1 embeds the finished lcfromdateCond
                ' in the query it builds.
                For lnInstCount As Integer = 0 To 1
                    If lnInstCount = 0 Then

                        ' These two leading fragments are always added in pass 0, even when
                        ' P_cOption matches no branch below and no date bounds follow.
                        lcfromdateCond = lcfromdateCond & StringResources.ReadString(616174)
                        lcfromdateCond = lcfromdateCond & StringResources.ReadString(616362)

                        ' Each branch adds a lower bound (from-date, then fragment 213618) and an
                        ' upper bound (to-date, then 213781) using its own column fragments. The
                        ' default "ACOPENDATE" equals neither literal, so it adds bounds only if
                        ' it matches resource 617217 or 617252.
                        If P_cOption = "CL-ACCOUNT OPEN DATE" Then
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(616468) & p_cFromDate & StringResources.ReadString(213618)
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)
                        ElseIf P_cOption = "DY-Clsoure Day and Month" Then
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(616859) & p_cFromDate & StringResources.ReadString(213618)
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(617039) & p_cTodate & StringResources.ReadString(213781)
                        ElseIf P_cOption = StringResources.ReadString(617217) Then
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(574723) & p_cFromDate & StringResources.ReadString(213618)
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(574913) & p_cTodate & StringResources.ReadString(213781)
                        ElseIf P_cOption = StringResources.ReadString(617252) Then
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(574365) & p_cFromDate & StringResources.ReadString(213618)
                            lcfromdateCond = lcfromdateCond & StringResources.ReadString(574545) & p_cTodate & StringResources.ReadString(213781)
                        End If

                    Else
                        ' The client filter is built only when p_nEntireClient is 0. Any other
                        ' value, or a selection other than RANGE, RANGE1 or UDS, leaves
                        ' lcCoudition empty.
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = "RANGE" Then
                                ' Both bounds must be non-blank, otherwise no range filter is
                                ' added at all. "And" does not short-circuit, so both Trim calls
                                ' run and both values must be non-Nothing when RANGE is chosen.
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcCoudition = lcCoudition & StringResources.ReadString(582053) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcCoudition = lcCoudition & StringResources.ReadString(582128) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = "RANGE1" Then
                                ' RANGE1 has the same shape as RANGE but uses different opening
                                ' fragments (582209 and 582282), with the same closing fragments.
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcCoudition = lcCoudition & StringResources.ReadString(582209) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcCoudition = lcCoudition & StringResources.ReadString(582282) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = "UDS" Then
                                ' p_cUdscond is read only after p_cUdsstr proves non-blank, and it
                                ' must then be non-Nothing for Trim to work.
                                If p_cUdsstr.Trim <> "" Then
                                    ' A three-way choice on the trimmed joiner: blank gives
                                    ' 507993, "OR" gives 582359, and anything else (for example
                                    ' "AND") gives 582420. IIf evaluates all three ReadString
                                    ' calls whichever way it goes.
                                    lcCoudition = lcCoudition & IIf(p_cUdscond.Trim = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim = "OR", StringResources.ReadString(582359), StringResources.ReadString(582420)))
                                    ' The UDS expression is appended trimmed and without quote
                                    ' doubling, after the joiner fragment.
                                    lcCoudition = lcCoudition & StringResources.ReadString(582491) & p_cUdsstr.Trim
                                End If
                            End If
                        End If

                        ' In VB, Nothing compares equal to "", so a missing report condition skips
                        ' this block just as an empty one does.
                        If p_cReportcond <> "" Then
                            ' The condition must contain at least one "|" so that index 1 exists.
                            ' For example, "A|B" splits into {"A","B"}, and after the next two
                            ' lines each part ends with the client filter.
                            lcReporttepcond = p_cReportcond.Split("|")

                            ' The client filter goes onto both parts, but only part 0 is appended
                            ' to the query in this method.
                            lcReporttepcond(0) += lcCoudition
                            lcReporttepcond(1) += lcCoudition
                        End If
                        lcCommonSQL = ""
                        ' The date condition built in pass 0 is wrapped by two fixed fragments to
                        ' open the query.
                        lcCommonSQL = StringResources.ReadString(514187) & lcfromdateCond & StringResources.ReadString(514239)
                        ' getcommondetailsquerynew receives the same date condition, and its
                        ' returned text sits between fragments 617283 and 41541.
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617283) & getcommondetailsquerynew(False, lcfromdateCond, True) & StringResources.ReadString(41541)
                        ' The fixed body follows, read in exactly this order. Several IDs recur
                        ' (617631, 618475, 618603, 624679), so the same fragment appears at
                        ' several points; reordering or dropping a line changes the statement.
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617324)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617478)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617507)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617602)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617631)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617773)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618113)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618475)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618500)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618603)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617631)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618630)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618782)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618475)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618952)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618603)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617631)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618973)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619109)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618475)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619261)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619318)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619419)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617478)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617507)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(617602)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619534)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619678)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619834)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618475)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618500)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618603)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619534)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620010)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620166)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618475)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620340)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618603)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(619534)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620363)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620503)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(618475)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620643)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620682)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620816)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(620966)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621110)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621242)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621388)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621546)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621665)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621799)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(621933)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622071)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622217)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622344)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622463)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622582)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622736)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622878)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(622995)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(623137)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(623273)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(623455)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(623591)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(623737)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(623895)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624063)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624219)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(585791)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624385)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(507814)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624440)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624531)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624622)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624679)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624772)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624863)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624914)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(422128)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624679)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625064)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625163)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625226)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625356)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625447)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625593)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625656)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625786)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624679)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625849)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625932)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624679)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(625993)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(626070)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624679)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(626143)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(626228)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(624440)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(626297)
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(626376)

                        ' After the fixed body, at most one of six filter fragments is added. A
                        ' P_cfilter that matches none of them, including the default "", adds
                        ' nothing.
                        If P_cfilter = StringResources.ReadString(626463) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(626490)
                        ElseIf P_cfilter = StringResources.ReadString(626591) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(626612)
                        ElseIf P_cfilter = StringResources.ReadString(626707) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(626740)
                        ElseIf P_cfilter = StringResources.ReadString(626853) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(626880)
                        ElseIf P_cfilter = StringResources.ReadString(626987) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(627016)
                        ElseIf P_cfilter = StringResources.ReadString(627129) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(627150)
                        End If

                        ' The date bounds from pass 0 are appended again at the outer level with
                        ' the same fragment pairs. A change to one branch list has to be made in
                        ' both places for the inner and outer bounds to match.
                        If P_cOption = "CL-ACCOUNT OPEN DATE" Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(616468) & p_cFromDate & StringResources.ReadString(213618)
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(616652) & p_cTodate & StringResources.ReadString(213781)
                        ElseIf P_cOption = "DY-Clsoure Day and Month" Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(616859) & p_cFromDate & StringResources.ReadString(213618)
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(617039) & p_cTodate & StringResources.ReadString(213781)
                        ElseIf P_cOption = StringResources.ReadString(617217) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(574723) & p_cFromDate & StringResources.ReadString(213618)
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(574913) & p_cTodate & StringResources.ReadString(213781)
                        ElseIf P_cOption = StringResources.ReadString(617252) Then
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(574365) & p_cFromDate & StringResources.ReadString(213618)
                            lcCommonSQL = lcCommonSQL & StringResources.ReadString(574545) & p_cTodate & StringResources.ReadString(213781)
                        End If

                        ' The same guard as above ensures lcReporttepcond was actually split
                        ' before index 0 is read.
                        If p_cReportcond <> "" Then
                            lcCommonSQL = lcCommonSQL & lcReporttepcond(0)
                        End If
                        ' The closing fragment always comes last, after the optional report
                        ' condition.
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(627255)

                    End If
                Next
            ' Case 2 needs no date or client input; it depends only on the output option.
            Case 2
                '   This condition is for obtaining the output in a text format.
                If lcFooterPresent = False Then
                    ' The comparison is exact, so any value other than "Text" leaves lcCommonSQL
                    ' empty for this selection.
                    If p_cOutputoption = "Text" Then
                        lcCommonSQL = ""

                        lcCommonSQL = ""
                        ' The statement is fragment 627326, then the literal " is       " with its
                        ' trailing spaces kept as written, then fragment 17793.
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(627326)
                        lcCommonSQL = lcCommonSQL & " is       "
                        lcCommonSQL = lcCommonSQL & StringResources.ReadString(17793)

                    End If
                End If
        End Select
        ' The KSIN step runs after either case and also after an unmatched selection. gcKSINSQL
        ' defaults to Nothing when the caller omits it.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1. It is kept in the class field
            ' _randomSuffix, so it is still readable on the instance after the call and is
            ' replaced on each KSIN call.
            _randomSuffix = Rnd()
            ' The Single is turned into text by concatenation (for example 0.7055475), using the
            ' current culture's decimal separator. Identical inputs therefore usually yield
            ' different text before encryption.
            lcCommonSQL = lcCommonSQL & StringResources.ReadString(2146) & _randomSuffix
            ' The plain query is logged before encryption and the encrypted form after it, so both
            ' appear in the Common log category.
            Logger.WriteLog(LogCategory.Common, "Ksin query_" & lcCommonSQL)
            ' The encrypted text replaces lcCommonSQL, so the caller receives only the encrypted
            ' form, produced with the key from resource 2184.
            lcCommonSQL = CommonCryptoEngine.EncryptSql(lcCommonSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Common, "Ksin encrypted query_" & lcCommonSQL)
        End If
        ' Whatever was built, possibly empty or encrypted, becomes the return value.
        getComRptutiKRA = lcCommonSQL
    End Function

End Class
