' Builds the SQL text for one client report and returns it as a string, either plain or encrypted.
' The query fragments come from StringResources by numeric key, and the caller's dates, client
' bounds and UDS criteria are spliced in between them. For selection 1, a two-pass loop first
' builds a date-range subquery and then builds the client filter and the full query around that
' subquery. The full query takes one of two forms depending on the company-info flag. Selection 2
' yields fixed text only for output option "E". When gcKSINSQL is "Y", a random suffix is added
' and the SQL is logged and encrypted before it is returned.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

  ''' <summary>
  ''' Returns the finished SQL string. Only tnAngleselection 1 or 2 produce text; any other value
  ''' leaves lcSqlStrings empty, so the caller gets "" (or just the encrypted random suffix when
  ''' gcKSINSQL is "Y"). Many parameters are accepted for a common report signature and are not read
  ''' in this body.
  ''' </summary>
  Public Function getComRptUti5(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_cCompanyinfo As String, ByVal gcKSINSQL As String) As String
    'p_cUdsstr is used to pass UDS criteria in SFW and p_cUdscond  is aditional condition used to define for field condition ex:(eq,ne,le,leq,ge,geq) 

    Dim lcSqlStrings As String = ""
    ' Accumulates the client-range or UDS filter built in the second loop pass; it stays empty
    ' when p_nEntireClient is nonzero or no selection rule matches.
    Dim lcSqlStrCondition As String = ""
    Dim lnChm As Boolean = False
    ' Filled only in the company-info branch, where it holds the two halves of p_cReportcond.
    Dim lacstr() As String
    ' Single quotes are doubled so each value stays inside its SQL string literal, e.g. O'Neil
    ' becomes O''Neil. Nothing values pass through unchanged.
    If p_cFromDate IsNot Nothing Then p_cFromDate = p_cFromDate.Replace("'", "''")
    If p_cTodate IsNot Nothing Then p_cTodate = p_cTodate.Replace("'", "''")
    If p_cClientFrom IsNot Nothing Then p_cClientFrom = p_cClientFrom.Replace("'", "''")
    If p_cClientTo IsNot Nothing Then p_cClientTo = p_cClientTo.Replace("'", "''")
    Select Case tnAngleselection
      Case 1
        Dim lcSqlQuery As String = ""
        ' Runs exactly twice, and the order matters: pass 0 builds lcSqlQuery, and pass 1 embeds
        ' that text in the final query. Reversing the passes would embed an empty subquery.
        For lnCnt As Integer = 0 To 1
          If lnCnt = 0 Then

            ' lcSqlQuery is reset before assembly, so the subquery holds only the header plus the
            ' from/to date conditions, in that order.
            lcSqlQuery = ""
            lcSqlQuery = lcSqlQuery + StringResources.ReadString(719582)
            lcSqlQuery = lcSqlQuery + StringResources.ReadString(719802) & p_cFromDate & StringResources.ReadString(213618)
            lcSqlQuery = lcSqlQuery + StringResources.ReadString(719970) & p_cTodate & StringResources.ReadString(213781)
          Else
            ' A missing report condition gets a default from resources. In the company-info branch
            ' that default must still split into at least two parts on "|".
            If p_cReportcond Is Nothing Then
              p_cReportcond = StringResources.ReadString(648057)
            End If
            ' A nonzero p_nEntireClient means the whole client base is reported, so no client
            ' filter is added at all.
            If p_nEntireClient = 0 Then
              ' "R" and "B" both build a from/to range but use different leading fragments for the
              ' range column. Any selection other than R, B or C adds nothing.
              If p_cClientSelection = "R" Then
                ' Uses And rather than AndAlso, so both Trim calls always run, and both bounds
                ' must be non-null to reach this test. A range is added only when both ends are
                ' non-blank; a single bound is ignored.
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                  lcSqlStrCondition = lcSqlStrCondition + StringResources.ReadString(582053) & p_cClientFrom & StringResources.ReadString(395119)
                  lcSqlStrCondition = lcSqlStrCondition + StringResources.ReadString(582128) & p_cClientTo & StringResources.ReadString(582191)
                End If
              ElseIf p_cClientSelection = "B" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                  lcSqlStrCondition = lcSqlStrCondition + StringResources.ReadString(582209) & p_cClientFrom & StringResources.ReadString(395119)
                  lcSqlStrCondition = lcSqlStrCondition + StringResources.ReadString(582282) & p_cClientTo & StringResources.ReadString(582191)
                End If
              ElseIf p_cClientSelection = "C" Then
                ' The UDS criterion is used only when p_cUdsstr has non-blank text. It is appended
                ' trimmed and without quote doubling, so callers supply it already formed for SQL.
                If p_cUdsstr.Trim <> "" Then
                  ' Picks the operator prefix: a blank p_cUdscond gives " Not ", "ne" gives one
                  ' resource fragment, and any other code (e.g. "eq" or "ge") gives the other. IIf
                  ' evaluates every argument, so p_cUdscond must be non-null even when the outer
                  ' test decides early.
                  lcSqlStrCondition = lcSqlStrCondition & IIf(p_cUdscond.Trim = "", " Not ", IIf(p_cUdscond.Trim = "ne", StringResources.ReadString(582359), StringResources.ReadString(582420)))
                  lcSqlStrCondition = lcSqlStrCondition + StringResources.ReadString(582491) & p_cUdsstr.Trim
                End If
              End If

            End If

            ' "Y" builds a two-part query whose halves each carry their own report condition. Any
            ' other value uses the single-query form built with getcommondetailsquerynew.
            If p_cCompanyinfo = "Y" Then
              ' p_cReportcond is split on "|", and both lacstr(0) and lacstr(1) are used below.
              ' With no "|" in the condition, lacstr(1) throws IndexOutOfRangeException.
              lacstr = p_cReportcond.Split(CType("|", Char))
              ' The same client filter is appended to both halves, so each part of the query is
              ' restricted to the same clients.
              lacstr(0) = lacstr(0) + lcSqlStrCondition
              lacstr(1) = lacstr(1) + lcSqlStrCondition
              lcSqlStrings = StringResources.ReadString(213818)
              ' The date subquery from pass 0 is passed to getcommondetailsquery, and the result
              ' is wrapped between two fixed fragments.
              lcSqlStrings = lcSqlStrings & StringResources.ReadString(213831) & getcommondetailsquery(False, lcSqlQuery, True) & StringResources.ReadString(41541)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720139)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720283)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720360)
              lcSqlStrings = lcSqlStrings + loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591123)) + StringResources.ReadString(591176)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720496)
              lcSqlStrings = lcSqlStrings + loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) + StringResources.ReadString(720591)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720620)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720705)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720800)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720891)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721189)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721397)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721541)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721687)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721847)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722047)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722158)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722169)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722208)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722370)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722500)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(598193)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(598286)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(644359)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722632)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(95676)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722782)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722936)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(98592)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723066)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723218)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723345)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723402)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(599342)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723550)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(599575)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723708)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723866)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723927)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(714452)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724038)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724180)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724346)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724590)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724679)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724760)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724924)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725027)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(509462)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725165)
              ' The from and to dates appear here as a pair and again separately in the next two
              ' lines. All three places use the quote-doubled values from the top of the method.
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725315) & p_cFromDate & StringResources.ReadString(725519) & p_cTodate & StringResources.ReadString(596662)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725657) & p_cFromDate & StringResources.ReadString(234103)
              ' The first half ends with its report condition plus client filter. The fragment on
              ' the next line begins the second half.
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725815) & p_cTodate & StringResources.ReadString(725965) & lacstr(0)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(726004)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720283)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(726160)
              lcSqlStrings = lcSqlStrings + loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(591123)) + StringResources.ReadString(591176)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720496)
              lcSqlStrings = lcSqlStrings + loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) + StringResources.ReadString(720591)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720620)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720705)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(720800)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(726294)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(726598)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(726806)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721541)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721687)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(721847)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722047)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722158)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722169)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722208)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(722370)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(726952)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(598193)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(598286)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(593297)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(593362)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(593907)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(599417)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(723866)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(727084)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(714452)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724038)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(599575)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(599650)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724180)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724346)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724590)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724679)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724760)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(724924)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725027)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(509462)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725165)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(727201)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(727292) & p_cFromDate & StringResources.ReadString(725519) & p_cTodate & StringResources.ReadString(596662)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725657) & p_cFromDate & StringResources.ReadString(234103)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725815) & p_cTodate & StringResources.ReadString(727403) & lacstr(1)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(514112)
              ' The branch restriction from the connection's Branchfilter is appended only for
              ' login type 1; other login types get the query without it.
              If loclsconnect.gnlogintype = 1 Then
                lcSqlStrings = lcSqlStrings + loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
              End If
            Else
              lcSqlStrings = ""
              ' Here the date subquery is embedded directly at the start and also passed to
              ' getcommondetailsquerynew. This branch never reads lacstr or lcSqlStrCondition, so
              ' p_cReportcond and the client filter have no effect on it.
              lcSqlStrings = StringResources.ReadString(575867) & lcSqlQuery & StringResources.ReadString(514239)
              lcSqlStrings = lcSqlStrings & StringResources.ReadString(213831) & getcommondetailsquerynew(False, lcSqlQuery, True) & StringResources.ReadString(41541)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(727440)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(727716)
              lcSqlStrings = lcSqlStrings & StringResources.ReadString(728012) & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(728154)) & StringResources.ReadString(728213) & loclsconnect.getmaskstr(StringResources.ReadString(591201), StringResources.ReadString(728256)) & StringResources.ReadString(728315)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(728356)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(728640)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(729276)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(729367)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(578489)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725165)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(729482)
              ' Dates go into a single from/to pair here, unlike the three placements in the
              ' company-info branch.
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(729551) & p_cFromDate & StringResources.ReadString(729733) & p_cTodate & StringResources.ReadString(213781)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(729941)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(730000)
              lcSqlStrings = lcSqlStrings & StringResources.ReadString(730182) & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(730289)) & StringResources.ReadString(730348) & loclsconnect.getmaskstr(StringResources.ReadString(591201), StringResources.ReadString(591214)) & StringResources.ReadString(730389)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(730428)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(730702)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(731106)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(316518)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(578489)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(725165)
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(731199)
              If loclsconnect.gnlogintype = 1 Then
                lcSqlStrings = lcSqlStrings + loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
              End If
              lcSqlStrings = lcSqlStrings + StringResources.ReadString(731399)
            End If
          End If
        Next
      Case 2
        ' Only output option "E" yields text for selection 2; every other option returns an empty
        ' string from this case.
        If p_cOutputoption = "E" Then
          lcSqlStrings = StringResources.ReadString(731452)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731501)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731536)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731579)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731612)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731651)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731688)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731723)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731770)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731813)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731854)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731891)
          lcSqlStrings = lcSqlStrings + StringResources.ReadString(731934)
        End If
    End Select

    ' Encryption is opt-in through the caller's flag. When it is not "Y", the plain SQL is
    ' returned without logging.
    If gcKSINSQL = "Y" Then
      ' _randomSuffix is a class member set from Rnd(), a Single in [0, 1). Appending it after a
      ' fixed resource fragment makes the text passed to the encryptor differ from call to call,
      ' even for identical reports.
      _randomSuffix = Rnd()
      lcSqlStrings = lcSqlStrings & StringResources.ReadString(2146) & _randomSuffix

      ' The plain SQL, random suffix included, is logged before encryption, and the encrypted form
      ' is logged after it.
      Logger.WriteLog(LogCategory.Information, "SQL Is " + lcSqlStrings)
      ' EncryptSql receives the SQL plus a resource-supplied second argument. From here on,
      ' lcSqlStrings holds only its output.
      lcSqlStrings = CommonCryptoEngine.EncryptSql(lcSqlStrings, StringResources.ReadString(2184))
      Logger.WriteLog(LogCategory.Information, StringResources.ReadString(2217) + lcSqlStrings)
    End If

    ' Returns the encrypted text when gcKSINSQL is "Y" and the plain SQL otherwise.
    Return lcSqlStrings

  End Function

End Class
