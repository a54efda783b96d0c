' Builds the text of a query for one client report from fixed fragments held in StringResources,
' plus the caller's dates, client bounds, user-defined selection and report conditions. The
' selection argument picks the query: value 1 runs two passes, the first building a date filter
' and the second building a client filter and the full query. Value 2 builds a fixed query, but
' only for one output option. When the optional flag matches a resource value, the finished query
' gets a random suffix, is logged, encrypted and logged again. The returned string is the only
' output, and it is empty when no branch builds a query.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Only tnAngleselection, the dates, the client selection fields, p_cReportcond,
    ''' p_cOutputoption and gcKSINSQL shape the result. The other parameters are not read in this
    ''' method.
    ''' </summary>
    Public Function getComRptUti12(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, _
                                    ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, _
                                    ByVal p_cOutputoption As String, _
                                    ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, _
                                   ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                    ByVal p_cUdsstr As String, _
                                     ByVal p_cUdscond As String, ByVal p_cReportcond As String, _
                                   ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                    ByVal p_cUserId As String, ByVal p_cUserPassword As String, _
                                    ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcQuery1 As String = ""

        ' Collects the client filter in the second pass. The same text is appended to both halves
        ' of p_cReportcond, so both parts of the query get identical client limits.
        Dim lcFilterstring As String = ""
        Dim llBreak As Boolean = False
        Dim lcSQLStrings() As String
        ' Holds the date filter from the first pass. getcommondetailsquery reads it in the second
        ' pass, so it must be complete before that pass runs.
        Dim lcFilters As String = ""

        Dim lnSelection As Integer

        lnSelection = tnAngleselection

        ' Any selection other than 1 or 2 skips both branches and leaves lcQuery1 as the empty
        ' string it started as.
        Select Case lnSelection

            Case 1
                ' The two passes run in a fixed order. Pass 0 only fills lcFilters, and pass 1
                ' builds the whole query from it, replacing lcQuery1 entirely.
                For lncnt = 0 To 1
                    If lncnt = 0 Then
                        lcFilters = ""

                        lcFilters = lcFilters & StringResources.ReadString(732023)
                        ' Each apostrophe in a date is doubled so the value can sit inside a
                        ' quoted literal. For example, 01'02 becomes 01''02. The bounding
                        ' fragments come from resources.
                        lcFilters = lcFilters & StringResources.ReadString(748467) & p_cFromDate.Replace("'", "''") & StringResources.ReadString(213618)
                        lcFilters = lcFilters & StringResources.ReadString(616652) & p_cTodate.Replace("'", "''") & StringResources.ReadString(213781)
                    Else
                        ' A client filter is added only when p_nEntireClient is 0. Any other value
                        ' leaves lcFilterstring empty, so the report conditions pass through
                        ' unchanged.
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = StringResources.ReadString(582036) Then
                                ' Both bounds must be non-blank after trimming. A range with only
                                ' one bound adds nothing. And does not short-circuit, so both
                                ' values are trimmed whenever this line runs.
                                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                                    lcFilterstring = lcFilterstring & StringResources.ReadString(582053) & p_cClientFrom.Replace("'", "''") & StringResources.ReadString(395119)
                                    lcFilterstring = lcFilterstring & StringResources.ReadString(582128) & p_cClientTo.Replace("'", "''") & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582200) Then
                                ' Same range rule as the branch above, but a different client
                                ' selection value chooses a different pair of surrounding
                                ' fragments.
                                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                                    lcFilterstring = lcFilterstring & StringResources.ReadString(582209) & p_cClientFrom.Replace("'", "''") & StringResources.ReadString(395119)
                                    lcFilterstring = lcFilterstring & StringResources.ReadString(582282) & p_cClientTo.Replace("'", "''") & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582345) Then
                                If p_cUdsstr.Trim() <> "" Then
                                    ' The nested IIf picks the connector placed before the
                                    ' user-defined text. A blank p_cUdscond gives one fragment, a
                                    ' p_cUdscond equal to the resource value gives a second, and
                                    ' any other value gives a third.
                                    lcFilterstring = lcFilterstring & IIf(p_cUdscond.Trim() = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim() = StringResources.ReadString(582352), StringResources.ReadString(582359), StringResources.ReadString(582420)))
                                    ' The user-defined selection text is appended trimmed but
                                    ' otherwise as given, with no apostrophe doubling.
                                    lcFilterstring = lcFilterstring & StringResources.ReadString(582491) & p_cUdsstr.Trim()
                                End If
                            End If
                        End If

                        ' p_cReportcond must hold at least one pipe, because index 1 is read next
                        ' and a missing second segment throws IndexOutOfRangeException. For
                        ' example, "A|B|C" gives "A" plus the filter and "B" plus the filter, and
                        ' "C" is never used.
                        lcSQLStrings = p_cReportcond.Split("|"c)
                        lcSQLStrings(0) &= lcFilterstring
                        lcSQLStrings(1) &= lcFilterstring

                        lcQuery1 = StringResources.ReadString(213818)
                        ' Embeds the common details subquery built from lcFilters. Its three
                        ' arguments are fixed here.
                        lcQuery1 = lcQuery1 & StringResources.ReadString(213831) & getcommondetailsquery(False, lcFilters, True) & StringResources.ReadString(41541)
                        lcQuery1 += StringResources.ReadString(754317)
                        lcQuery1 += StringResources.ReadString(743642)
                        lcQuery1 += StringResources.ReadString(754541)
                        lcQuery1 += StringResources.ReadString(737378)
                        lcQuery1 += StringResources.ReadString(754835)
                        lcQuery1 += StringResources.ReadString(738465)
                        lcQuery1 += StringResources.ReadString(746497)
                        lcQuery1 += StringResources.ReadString(746756)
                        lcQuery1 += StringResources.ReadString(746865)
                        lcQuery1 += StringResources.ReadString(746974)
                        lcQuery1 += StringResources.ReadString(754904)
                        lcQuery1 += StringResources.ReadString(754977)
                        lcQuery1 += StringResources.ReadString(755141)
                        lcQuery1 += StringResources.ReadString(737839)
                        lcQuery1 += StringResources.ReadString(755317)
                        lcQuery1 += StringResources.ReadString(598193)
                        lcQuery1 += StringResources.ReadString(738789)
                        lcQuery1 += StringResources.ReadString(644298)
                        lcQuery1 += StringResources.ReadString(598507)
                        lcQuery1 += StringResources.ReadString(644359)
                        lcQuery1 += StringResources.ReadString(598797)
                        lcQuery1 += StringResources.ReadString(644416)
                        lcQuery1 += StringResources.ReadString(98592)
                        lcQuery1 += StringResources.ReadString(592928)
                        lcQuery1 += StringResources.ReadString(751007)
                        lcQuery1 += StringResources.ReadString(755553)
                        lcQuery1 += StringResources.ReadString(755624)
                        lcQuery1 += StringResources.ReadString(755729)
                        lcQuery1 += StringResources.ReadString(599342)
                        lcQuery1 += StringResources.ReadString(599417)
                        lcQuery1 += StringResources.ReadString(755842)
                        lcQuery1 += StringResources.ReadString(755986)
                        lcQuery1 += StringResources.ReadString(599575)
                        lcQuery1 += StringResources.ReadString(599650)
                        lcQuery1 += StringResources.ReadString(756134)
                        lcQuery1 += StringResources.ReadString(756241)
                        lcQuery1 += StringResources.ReadString(593297)
                        lcQuery1 += StringResources.ReadString(739311)
                        lcQuery1 += StringResources.ReadString(509462)
                        lcQuery1 += StringResources.ReadString(744272)
                        lcQuery1 += StringResources.ReadString(645043)
                        lcQuery1 += StringResources.ReadString(514112)
                        ' The first block ends with the date range again, apostrophes doubled,
                        ' followed by the first report-condition segment and its client filter.
                        lcQuery1 = lcQuery1 & StringResources.ReadString(747154) & p_cFromDate.Replace("'", "''") & StringResources.ReadString(745559) & p_cTodate.Replace("'", "''") & StringResources.ReadString(743226) & lcSQLStrings(0)
                        ' The second block reuses many fragments of the first, with some swapped
                        ' for different ones. It ends with the same date range and the second
                        ' condition segment.
                        lcQuery1 += StringResources.ReadString(756393)
                        lcQuery1 += StringResources.ReadString(737537)
                        lcQuery1 += StringResources.ReadString(756629)
                        lcQuery1 += StringResources.ReadString(737378)
                        lcQuery1 += StringResources.ReadString(754835)
                        lcQuery1 += StringResources.ReadString(738465)
                        lcQuery1 += StringResources.ReadString(746497)
                        lcQuery1 += StringResources.ReadString(746756)
                        lcQuery1 += StringResources.ReadString(746865)
                        lcQuery1 += StringResources.ReadString(746974)
                        lcQuery1 += StringResources.ReadString(756953)
                        lcQuery1 += StringResources.ReadString(754977)
                        lcQuery1 += StringResources.ReadString(755141)
                        lcQuery1 += StringResources.ReadString(737839)
                        lcQuery1 += StringResources.ReadString(757026)
                        lcQuery1 += StringResources.ReadString(598193)
                        lcQuery1 += StringResources.ReadString(757258)
                        lcQuery1 += StringResources.ReadString(599342)
                        lcQuery1 += StringResources.ReadString(757406)
                        lcQuery1 += StringResources.ReadString(599575)
                        lcQuery1 += StringResources.ReadString(757562)
                        lcQuery1 += StringResources.ReadString(593297)
                        lcQuery1 += StringResources.ReadString(757718)
                        lcQuery1 += StringResources.ReadString(757864)
                        lcQuery1 += StringResources.ReadString(755986)
                        lcQuery1 += StringResources.ReadString(756134)
                        lcQuery1 += StringResources.ReadString(756241)
                        lcQuery1 += StringResources.ReadString(509462)
                        lcQuery1 += StringResources.ReadString(744272)
                        lcQuery1 += StringResources.ReadString(646278)
                        lcQuery1 = lcQuery1 & StringResources.ReadString(747154) & p_cFromDate.Replace("'", "''") & StringResources.ReadString(745559) & p_cTodate.Replace("'", "''") & StringResources.ReadString(743226) & lcSQLStrings(1)
                        lcQuery1 += StringResources.ReadString(514112)
                        ' Closes the outer query built in pass 1.
                        lcQuery1 += StringResources.ReadString(718174)
                    End If
                Next

            Case 2
                ' Case 2 builds a query only for the matching output option; any other option
                ' returns an empty string. This query uses no dates, client bounds or conditions.
                If p_cOutputoption = StringResources.ReadString(574094) Then

                    lcQuery1 = StringResources.ReadString(718209)
                    lcQuery1 += StringResources.ReadString(742211)
                    lcQuery1 += StringResources.ReadString(758006)
                    lcQuery1 += StringResources.ReadString(742135)
                    lcQuery1 += StringResources.ReadString(754835)
                    lcQuery1 += StringResources.ReadString(742287)
                    lcQuery1 += StringResources.ReadString(758047)
                    lcQuery1 += StringResources.ReadString(748271)
                    lcQuery1 += StringResources.ReadString(748324)
                    lcQuery1 += StringResources.ReadString(748377)
                    lcQuery1 += StringResources.ReadString(758090)
                    lcQuery1 += StringResources.ReadString(758125)
                    lcQuery1 += StringResources.ReadString(758204)
                    lcQuery1 += StringResources.ReadString(742252)
                    lcQuery1 += StringResources.ReadString(758287)
                    lcQuery1 += StringResources.ReadString(758330)

                End If
        End Select
        ' Only a gcKSINSQL equal to this resource value triggers the suffix, logging and
        ' encryption steps. Any other value returns the query as built.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' _randomSuffix is an instance field. Each call that reaches here overwrites it with a
            ' new Rnd value in the range 0 to below 1, so the field reflects only the most recent
            ' call.
            Me._randomSuffix = Rnd()
            lcQuery1 = lcQuery1 + StringResources.ReadString(2146) + Me._randomSuffix
            ' The query is written to the request-data log once before encryption and once after
            ' it, each with its own resource prefix.
            Logger.WriteLog(LogCategory.RequestData, StringResources.ReadString(2151) + lcQuery1)
            ' EncryptSql receives the full query, including the suffix, along with a second
            ' argument read from resources. Its result replaces the query text that is returned.
            lcQuery1 = CommonCryptoEngine.EncryptSql(lcQuery1, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.RequestData, StringResources.ReadString(2217) + lcQuery1)
        End If
        Return lcQuery1
    End Function

End Class
