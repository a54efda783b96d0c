' Builds, and in one case encrypts, the SQL text for one client report, choosing its shape from
' tnAngleselection. Text fragments come from StringResources by numeric key and are joined with
' the caller's dates, client range or user-defined selection, and a two-part report condition.
' Under selection 1, a first pass builds a date fragment that the second pass hands to
' getcommondetailsquery. The second pass then appends two near-identical blocks, each closed by
' its own half of the report condition plus the shared client filters. When the optional flag
' matches its resource value, a random suffix is appended, the text is logged before and after,
' and the encrypted form is returned instead.
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources
Partial Public Class clsClientReports

    ''' <summary>
    ''' The returned string stays empty when tnAngleselection is neither 1 nor 2, or when it is 2
    ''' and the output option does not match, apart from anything the flag step at the end appends.
    ''' </summary>
    Public Function getComRptUti7(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional gcKSINSQL As String = Nothing) As String
        Dim lcrptquery As String = ""
        Dim lcFilters As String = ""
        Dim lbUsePrimaryForSamplingSamplingFilter As Boolean = False
        Dim lcArrMinMaxValues As String()
        Dim tcSql As String = ""
        ' Both dates are pasted straight into quoted SQL several times below, so each single quote
        ' is doubled first; for example a'b becomes a''b.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")
        ' The client bounds go through EscapeSqlLiteral rather than the plain quote doubling used
        ' for the dates, before they are concatenated into the filter text.
        p_cClientFrom = EscapeSqlLiteral(p_cClientFrom)
        p_cClientTo = EscapeSqlLiteral(p_cClientTo)
        ' Selection 1 builds the full detail query, selection 2 builds a fixed query for one
        ' output option only, and any other value leaves lcrptquery empty.
        Select Case tnAngleselection
            Case 1
                ' The two passes run in order: pass 0 fills tcSql and pass 1 reads it, so pass 0
                ' must stay first or getcommondetailsquery would receive an empty tcSql.
                For lnInnerCount = 0 To 1
                    If lnInnerCount = 0 Then
                        tcSql = ""
                        tcSql += StringResources.ReadString(736312)
                        tcSql += StringResources.ReadString(736492)
                        ' The from and to dates are wrapped by three resource fragments; the
                        ' closing fragment 737126 is used again in both blocks below.
                        tcSql += StringResources.ReadString(736646) & p_cFromDate & StringResources.ReadString(736920) & p_cTodate & StringResources.ReadString(737126)
                    Else
                        ' Client filters are added only when the report is not for the entire
                        ' client list; with p_nEntireClient nonzero, lcFilters stays empty and
                        ' both condition halves are used unchanged.
                        If p_nEntireClient = 0 Then
                            ' The three selection modes are told apart by comparing against
                            ' resource strings, so a value that matches none of them adds no
                            ' filter.
                            If p_cClientSelection = StringResources.ReadString(582036) Then
                                ' A range filter needs both bounds; if either trims to blank, no
                                ' client filter is added at all, not an open-ended range. Both
                                ' range modes close the from bound with 395119 and the to bound
                                ' with 582191, and differ only in the opening fragments.
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcFilters = lcFilters & StringResources.ReadString(582053) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcFilters = lcFilters & StringResources.ReadString(582128) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582200) Then
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcFilters = lcFilters & StringResources.ReadString(582209) & p_cClientFrom & StringResources.ReadString(395119)
                                    lcFilters = lcFilters & StringResources.ReadString(582282) & p_cClientTo & StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = StringResources.ReadString(582345) Then
                                ' The user-defined selection applies only when its text is
                                ' non-blank; that text is appended trimmed, after a connector
                                ' chosen from p_cUdscond.
                                If p_cUdsstr.Trim <> "" Then
                                    ' A blank condition picks 507993, a condition equal to
                                    ' resource 582352 picks 582359, and any other value picks
                                    ' 582420. IIf evaluates all its arguments, so every fragment
                                    ' is read on each call.
                                    lcFilters = lcFilters & IIf(p_cUdscond.Trim = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim = StringResources.ReadString(582352), StringResources.ReadString(582359), StringResources.ReadString(582420)))
                                    lcFilters = lcFilters & StringResources.ReadString(582491) & p_cUdsstr.Trim
                                End If
                            End If
                        End If
                        ' p_cReportcond must contain at least one '|', because element 1 is
                        ' indexed next; "A|B" gives A and B to the two blocks, and a third part is
                        ' ignored. Without a '|', indexing element 1 throws
                        ' IndexOutOfRangeException.
                        lcArrMinMaxValues = p_cReportcond.Split("|"c)
                        ' The same filter text is appended to both halves, so both blocks below
                        ' are filtered in the same way.
                        lcArrMinMaxValues(0) += lcFilters
                        lcArrMinMaxValues(1) += lcFilters
                        lcrptquery = StringResources.ReadString(213818)
                        ' The pass-0 date fragment goes through getcommondetailsquery with the
                        ' fixed flags False and True, and the result sits between two resource
                        ' fragments at the head of the query.
                        lcrptquery = lcrptquery & StringResources.ReadString(213831) & getcommondetailsquery(False, tcSql, True) & StringResources.ReadString(41541)
                        lcrptquery = lcrptquery & StringResources.ReadString(737161)
                        lcrptquery = lcrptquery & StringResources.ReadString(737303)
                        lcrptquery = lcrptquery & StringResources.ReadString(737378)
                        ' getmaskstr on the connection supplies this part of the text from two
                        ' resource keys; the second block repeats the same pair, so a change here
                        ' should be mirrored there.
                        lcrptquery = lcrptquery & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) & StringResources.ReadString(737510)
                        lcrptquery = lcrptquery & StringResources.ReadString(737537)
                        lcrptquery = lcrptquery & StringResources.ReadString(737839)
                        lcrptquery = lcrptquery & StringResources.ReadString(737981)
                        lcrptquery = lcrptquery & StringResources.ReadString(738465)
                        lcrptquery = lcrptquery & StringResources.ReadString(738554)
                        lcrptquery = lcrptquery & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591123)) & StringResources.ReadString(738639)
                        lcrptquery = lcrptquery & StringResources.ReadString(738694)
                        lcrptquery = lcrptquery & StringResources.ReadString(738789)
                        ' These eight fragments appear only in the first block; the second block
                        ' goes from 738789 straight to 599342.
                        lcrptquery = lcrptquery & StringResources.ReadString(644359)
                        lcrptquery = lcrptquery & StringResources.ReadString(598797)
                        lcrptquery = lcrptquery & StringResources.ReadString(644298)
                        lcrptquery = lcrptquery & StringResources.ReadString(598507)
                        lcrptquery = lcrptquery & StringResources.ReadString(738939)
                        lcrptquery = lcrptquery & StringResources.ReadString(739066)
                        lcrptquery = lcrptquery & StringResources.ReadString(592928)
                        lcrptquery = lcrptquery & StringResources.ReadString(739123)
                        lcrptquery = lcrptquery & StringResources.ReadString(599342)
                        lcrptquery = lcrptquery & StringResources.ReadString(599417)
                        lcrptquery = lcrptquery & StringResources.ReadString(599575)
                        lcrptquery = lcrptquery & StringResources.ReadString(599650)
                        lcrptquery = lcrptquery & StringResources.ReadString(739248)
                        lcrptquery = lcrptquery & StringResources.ReadString(739311)
                        lcrptquery = lcrptquery & StringResources.ReadString(739459)
                        lcrptquery = lcrptquery & StringResources.ReadString(714764)
                        lcrptquery = lcrptquery & StringResources.ReadString(739566)
                        lcrptquery = lcrptquery & StringResources.ReadString(739663)
                        lcrptquery = lcrptquery & StringResources.ReadString(734705)
                        ' The matching line of the second block uses 741958 in place of this
                        ' fragment.
                        lcrptquery = lcrptquery & StringResources.ReadString(739770)
                        lcrptquery = lcrptquery & StringResources.ReadString(739867)
                        lcrptquery = lcrptquery & StringResources.ReadString(739974)
                        lcrptquery = lcrptquery & StringResources.ReadString(740130)
                        lcrptquery = lcrptquery & StringResources.ReadString(740227)
                        lcrptquery = lcrptquery & StringResources.ReadString(644895)
                        ' This block uses 645043 where the second block uses 646278; the date tail
                        ' that follows is shared.
                        lcrptquery = lcrptquery & StringResources.ReadString(645043)
                        ' The date pair is embedded three times with different wrapping fragments,
                        ' and the second of them closes with 737126, as tcSql does.
                        lcrptquery = lcrptquery & StringResources.ReadString(740288) & p_cFromDate & StringResources.ReadString(740560) & p_cTodate & StringResources.ReadString(740768)
                        lcrptquery = lcrptquery & StringResources.ReadString(740807) & p_cFromDate & StringResources.ReadString(741079) & p_cTodate & StringResources.ReadString(737126)
                        ' The first block ends with the first condition half, which already
                        ' carries the client filters. The fragment that follows, 741804, opens the
                        ' second block.
                        lcrptquery = lcrptquery & StringResources.ReadString(741287) & p_cFromDate & StringResources.ReadString(741559) & p_cTodate & StringResources.ReadString(741767) & lcArrMinMaxValues(0)
                        lcrptquery = lcrptquery & StringResources.ReadString(741804)
                        ' From here the second block repeats the first block's fragments, apart
                        ' from the differences noted above.
                        lcrptquery = lcrptquery & StringResources.ReadString(737303)
                        lcrptquery = lcrptquery & StringResources.ReadString(737378)
                        lcrptquery = lcrptquery & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) & StringResources.ReadString(737510)
                        lcrptquery = lcrptquery & StringResources.ReadString(737537)
                        lcrptquery = lcrptquery & StringResources.ReadString(737839)
                        lcrptquery = lcrptquery & StringResources.ReadString(737981)
                        lcrptquery = lcrptquery & StringResources.ReadString(738465)
                        lcrptquery = lcrptquery & StringResources.ReadString(738554)
                        lcrptquery = lcrptquery & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591123)) & StringResources.ReadString(738639)
                        lcrptquery = lcrptquery & StringResources.ReadString(738694)
                        lcrptquery = lcrptquery & StringResources.ReadString(738789)
                        lcrptquery = lcrptquery & StringResources.ReadString(599342)
                        lcrptquery = lcrptquery & StringResources.ReadString(599417)
                        lcrptquery = lcrptquery & StringResources.ReadString(599575)
                        lcrptquery = lcrptquery & StringResources.ReadString(599650)
                        lcrptquery = lcrptquery & StringResources.ReadString(739248)
                        lcrptquery = lcrptquery & StringResources.ReadString(739311)
                        lcrptquery = lcrptquery & StringResources.ReadString(739459)
                        lcrptquery = lcrptquery & StringResources.ReadString(714764)
                        lcrptquery = lcrptquery & StringResources.ReadString(739566)
                        lcrptquery = lcrptquery & StringResources.ReadString(739663)
                        lcrptquery = lcrptquery & StringResources.ReadString(734705)
                        lcrptquery = lcrptquery & StringResources.ReadString(741958)
                        lcrptquery = lcrptquery & StringResources.ReadString(739867)
                        lcrptquery = lcrptquery & StringResources.ReadString(739974)
                        lcrptquery = lcrptquery & StringResources.ReadString(740130)
                        lcrptquery = lcrptquery & StringResources.ReadString(740227)
                        lcrptquery = lcrptquery & StringResources.ReadString(644895)
                        lcrptquery = lcrptquery & StringResources.ReadString(646278)
                        lcrptquery = lcrptquery & StringResources.ReadString(740288) & p_cFromDate & StringResources.ReadString(740560) & p_cTodate & StringResources.ReadString(740768)
                        lcrptquery = lcrptquery & StringResources.ReadString(740807) & p_cFromDate & StringResources.ReadString(741079) & p_cTodate & StringResources.ReadString(737126)
                        ' The second block ends with the second condition half, which carries the
                        ' same client filters.
                        lcrptquery = lcrptquery & StringResources.ReadString(741287) & p_cFromDate & StringResources.ReadString(741559) & p_cTodate & StringResources.ReadString(741767) & lcArrMinMaxValues(1)
                        ' Two closing fragments finish the statement after both blocks.
                        lcrptquery = lcrptquery & StringResources.ReadString(514112)
                        lcrptquery = lcrptquery & StringResources.ReadString(718174)
                    End If
                Next
            ' Selection 2 uses no dates, client filters or conditions. Its text is a fixed run of
            ' ten fragments, built only when the output option equals resource 574094.
            Case 2
                If p_cOutputoption = StringResources.ReadString(574094) Then
                    lcrptquery = StringResources.ReadString(742055)
                    lcrptquery = lcrptquery & StringResources.ReadString(742102)
                    lcrptquery = lcrptquery & StringResources.ReadString(742135)
                    lcrptquery = lcrptquery & StringResources.ReadString(742176)
                    lcrptquery = lcrptquery & StringResources.ReadString(742211)
                    lcrptquery = lcrptquery & StringResources.ReadString(742252)
                    lcrptquery = lcrptquery & StringResources.ReadString(735760)
                    lcrptquery = lcrptquery & StringResources.ReadString(742287)
                    lcrptquery = lcrptquery & StringResources.ReadString(742332)
                    lcrptquery = lcrptquery & StringResources.ReadString(742367)
                End If
        End Select
        ' The suffix, logging and encryption happen only when the flag equals resource 2143;
        ' otherwise the plain text is returned as built.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single of at least 0 and below 1. It is stored in the class field
            ' _randomSuffix and appended as text after fragment 2146.
            _randomSuffix = Rnd()
            lcrptquery = lcrptquery & StringResources.ReadString(2146) & _randomSuffix
            ' The plain query, suffix included, is logged at Debug level before encryption, so the
            ' log holds both forms.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + lcrptquery)
            ' From here the string is the output of EncryptSql with a key read from resource 2184,
            ' not SQL text, and callers receive it in that form.
            lcrptquery = CommonCryptoEngine.EncryptSql(lcrptquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + lcrptquery)
        End If
        Return lcrptquery
    End Function
End Class
