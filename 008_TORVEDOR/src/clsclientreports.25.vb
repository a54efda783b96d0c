' Builds Oracle SQL text for several client reports (an email activity report, a FATCA detail or
' summary report, a user list and a logon report) and returns it as a string for the caller to
' run. Most fixed SQL comes from StringResources.ReadString fragments, and user-supplied dates and
' client codes are spliced in after passing through EscapeSqlLiteral. Every builder ends the same
' way: when gcKSINSQL is exactly "Y", it appends a random suffix held in the shared _randomSuffix
' field, logs the text, encrypts it with CommonCryptoEngine.EncryptSql and logs the result. In
' that case the caller gets encrypted text, not plain SQL.
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Builds the email report query for one activity type. A date range is used only when both
    ''' dates are non-blank; otherwise the caller's condition is appended as is. Both date strings
    ''' must be non-Nothing, because Trim is called on them before any check.
    ''' </summary>
    Public Function getemailreport(ByVal strleactype As String, ByVal ddpfromdate As String, ByVal ddptodate As String, getstrcondition As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim sqlstr As String = ""
        sqlstr = ""
        sqlstr += StringResources.ReadString(769185)
        sqlstr += StringResources.ReadString(769357)
        sqlstr += StringResources.ReadString(769549)
        ' The activity type goes inside a quoted literal, so a value such as "A'B" becomes "A''B"
        ' after escaping and stays one literal.
        sqlstr += " and ap.leactivitytype='" + EscapeSqlLiteral(strleactype) + StringResources.ReadString(751)
        If (Not (ddpfromdate.Trim.Equals(String.Empty)) AndAlso Not (ddptodate.Trim.Equals(String.Empty))) Then
            sqlstr += " and trunc(AP.CREATEDDATE) between to_date('" + EscapeSqlLiteral(ddpfromdate) + StringResources.ReadString(392461)
            sqlstr += StringResources.ReadString(769978) + EscapeSqlLiteral(ddptodate) + StringResources.ReadString(392461)
        Else
            ' getstrcondition is appended without escaping. It must already be valid SQL, starting
            ' with its own connector, or be empty.
            sqlstr += getstrcondition
        End If
        ' The optional flag defaults to Nothing, and in VB Nothing = "Y" is False. So only an
        ' explicit "Y" turns on the suffix, logging and encryption.
        If gcKSINSQL = "Y" Then
            ' Rnd returns a Single in [0, 1). It is stored in the class field _randomSuffix, so
            ' the last builder called on this instance decides its value.
            _randomSuffix = Rnd()
            sqlstr += StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2151) & sqlstr)
            ' The text is logged before and after encryption. The first log entry therefore holds
            ' the plain SQL, including the random suffix.
            sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2217) & sqlstr)
        End If
        Return sqlstr
    End Function
    ''' <summary>
    ''' Builds the FATCA report. Angle 1 gives a detail query with date, client and branch filters.
    ''' Angle 2 gives a fixed summary grouped from general_code_mstr, built only when the output
    ''' option is "S". For any other angle, or a summary with another option, strsql1 stays empty,
    ''' and it only gains the suffix when gcKSINSQL is "Y".
    ''' </summary>
    Function getComRptutiFATCA(loclsconnect As TORVEDOR.clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                                   ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                     ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                    ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim strsql1 As String = ""
        Dim strcondition As String = ""
        Dim lbexcludeformatindicator As Boolean = False
        Dim cFromDate As String = ""

        Select Case tnAngleselection
            Case 1
                ' The loop runs twice in a fixed order. Pass 0 builds the date clause cFromDate,
                ' and pass 1 uses it to build the whole statement. Building the statement in pass
                ' 1 also means strcondition is filled only once.
                For I As Integer = 0 To 1

                    If I = 0 Then
                        cFromDate = ""
                        cFromDate += "  AND Trunc(AP.CREATEDDATE) between to_date('"
                        ' Both dates are escaped and placed in to_date literals. The surrounding
                        ' fragments supply the closing quotes and the format.
                        cFromDate = cFromDate + StringResources.ReadString(748467) + EscapeSqlLiteral(p_cFromDate) + StringResources.ReadString(213618)
                        cFromDate = cFromDate + StringResources.ReadString(616652) + EscapeSqlLiteral(p_cTodate) + StringResources.ReadString(213781)
                    Else
                        ' Client filtering applies only when p_nEntireClient is 0. With "C" or
                        ' "P", both range ends must be non-blank. Because And does not
                        ' short-circuit, both Trim calls always run, so neither value may be
                        ' Nothing.
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = "C" Then
                                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                                    strcondition += StringResources.ReadString(582053) & EscapeSqlLiteral(p_cClientFrom) & "' "
                                    strcondition += StringResources.ReadString(582128) + EscapeSqlLiteral(p_cClientTo) + StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = "P" Then
                                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                                    strcondition += StringResources.ReadString(582209) & EscapeSqlLiteral(p_cClientFrom) & "' "
                                    strcondition += StringResources.ReadString(582282) + EscapeSqlLiteral(p_cClientTo) + StringResources.ReadString(582191)
                                End If
                            ElseIf p_cClientSelection = "U" Then
                                If p_cUdsstr.Trim() <> "" Then
                                    ' IIf evaluates every branch, then picks the connector. A
                                    ' blank p_cUdscond selects a resource fragment, "N" selects "
                                    ' OR ", and any other value, for example "X", selects " AND
                                    ' NOT ".
                                    strcondition += IIf(p_cUdscond.Trim() = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim() = "N", " OR ", " AND NOT "))
                                    ' p_cUdsstr is trimmed and appended as a ready-made condition;
                                    ' only the other client values pass through EscapeSqlLiteral.
                                    strcondition += StringResources.ReadString(582491) + p_cUdsstr.Trim()
                                End If
                            End If
                        End If
                        strsql1 = ""
                        ' The date clause from pass 0 is placed in the opening fragments and also
                        ' handed to getcommondetailsquerynew. This is why pass 0 must run first.
                        strsql1 = StringResources.ReadString(514187) + cFromDate + StringResources.ReadString(514239)
                        strsql1 = strsql1 + "select " & getcommondetailsquerynew(False, cFromDate, True) & "  from ("
                        strsql1 += StringResources.ReadString(770126)
                        strsql1 += StringResources.ReadString(770193)
                        strsql1 += StringResources.ReadString(770280)
                        strsql1 += StringResources.ReadString(770440)
                        strsql1 += StringResources.ReadString(770600)
                        strsql1 += StringResources.ReadString(770760)
                        strsql1 += StringResources.ReadString(770920)
                        strsql1 += StringResources.ReadString(737839)
                        strsql1 += StringResources.ReadString(771080)
                        strsql1 += StringResources.ReadString(771314)
                        strsql1 += StringResources.ReadString(771413)
                        strsql1 += StringResources.ReadString(578489)
                        strsql1 += StringResources.ReadString(644895)
                        strsql1 += StringResources.ReadString(771571)
                        strsql1 += StringResources.ReadString(771686)
                        strsql1 += StringResources.ReadString(718097)
                        ' The inner query gets its own date bounds here, escaped the same way as
                        ' cFromDate.
                        strsql1 = strsql1 + StringResources.ReadString(616468) + EscapeSqlLiteral(p_cFromDate) + StringResources.ReadString(213618)
                        strsql1 = strsql1 + StringResources.ReadString(616652) + EscapeSqlLiteral(p_cTodate) + StringResources.ReadString(213781)
                        strsql1 += strcondition
                        ' The branch filter is added only for login type 1, using the booking
                        ' branch and LD code columns of the dtl alias.
                        If loclsconnect.gnlogintype = 1 Then
                            strsql1 += loclsconnect.Branchfilter("dtl.bookingbranchcode", "dtl.LDCODE")
                        End If
                        If loclsconnect.gnlogintype = 1 Then
                            strsql1 += loclsconnect.Branchfilter("dtl.bookingbranchcode", "dtl.LDCODE")
                        End If
                    End If

                Next

            Case 2 'summary

                ' With angle 2 and any option other than "S", no SQL is built.
                If p_cOutputoption = "S" Then
                    strsql1 = ""
                    strsql1 += " SELECT CODE_DESC,count(1), CODE_NUMERIC_CODE     "
                    strsql1 += " FROM general_code_mstr  "
                    strsql1 += " WHERE CODE_TYPE IN ('PRCD')"
                    strsql1 += " group by CODE_DESC, CODE_NUMERIC_CODE "
                End If

            Case Else
        End Select

        If gcKSINSQL = "Y" Then
            _randomSuffix = Rnd()
            strsql1 += StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2151) & strsql1)
            strsql1 = CommonCryptoEngine.EncryptSql(strsql1, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2217) & strsql1)
        End If

        Return strsql1
    End Function

    ''' <summary>
    ''' Builds the user list query from fixed fragments, with an optional effective-from range and
    ''' an extra condition. Most of the parameters do not take part in building the text.
    ''' </summary>
    Public Function getComRptutiUSERLIST(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                                     ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                     ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                     ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_lcString As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim strsql1 As String = ""
        Dim strcondition As String = ""
        Dim lbexcludeformatindicator As Boolean = False

        strsql1 += StringResources.ReadString(772182)
        strsql1 += StringResources.ReadString(772261)
        strsql1 += StringResources.ReadString(772334)
        strsql1 += StringResources.ReadString(772421)
        strsql1 += StringResources.ReadString(772508)
        strsql1 += StringResources.ReadString(772748)
        strsql1 += StringResources.ReadString(772821)
        strsql1 += StringResources.ReadString(772971)
        strsql1 += StringResources.ReadString(773054)
        strsql1 += StringResources.ReadString(773206)
        strsql1 += StringResources.ReadString(773291)
        strsql1 += StringResources.ReadString(773370)
        strsql1 += StringResources.ReadString(773447)
        strsql1 += StringResources.ReadString(773524)
        strsql1 += StringResources.ReadString(773601)
        strsql1 += StringResources.ReadString(773678)
        strsql1 += StringResources.ReadString(773711)
        strsql1 += StringResources.ReadString(773776)
        strsql1 += StringResources.ReadString(773839)
        strsql1 += StringResources.ReadString(773880)

        ' The match is case-sensitive, so the range is applied only when p_CheckState is exactly
        ' "Range".
        If p_CheckState = "Range" Then
            strsql1 = strsql1 + "  AND Trunc(AP.effectivefrom) between to_date('" + EscapeSqlLiteral(p_cFromDate) + StringResources.ReadString(213618)
            strsql1 = strsql1 + StringResources.ReadString(774141) + EscapeSqlLiteral(p_cTodate) + StringResources.ReadString(213781)
        End If

        ' In VB, Nothing = "" is True, so a Nothing p_lcString counts as empty and adds nothing.
        ' Any other value is appended unescaped after its leading fragment.
        If Not p_lcString = "" Then
            strsql1 += StringResources.ReadString(774313) + p_lcString
        End If

        If gcKSINSQL = "Y" Then
            _randomSuffix = Rnd()
            strsql1 += StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2151) & strsql1)
            strsql1 = CommonCryptoEngine.EncryptSql(strsql1, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2217) & strsql1)
        End If

        Return strsql1
    End Function
    ''' <summary>
    ''' Builds the logon report query. The same client filter, lcstr, and the same escaped date
    ''' bounds go into two separate parts of the statement, so both parts select the same clients
    ''' and period.
    ''' </summary>
    Function getComRptUtiLogon(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                                    ByVal p_cFromDate As String, ByVal p_cTodate As String,
                                     ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                    ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim strsql1 As String = ""
        Dim strcondition As String = ""
        Dim lbexcludeformatindicator As Boolean = False

        If p_cReportcond IsNot Nothing Then
            ' Replace is case-sensitive and removes every lowercase "where", including one inside
            ' a longer word. "WHERE" is left in place. The rest is appended later as an extra
            ' condition.
            p_cReportcond = p_cReportcond.Replace("where", "")
        End If
        Dim lcstr As String = ""
        ' The client selection rules match those in getComRptutiFATCA: "C" and "P" need both range
        ' ends non-blank, and "U" appends the user-defined string with a connector chosen from
        ' p_cUdscond.
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "C" Then
                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                    lcstr += StringResources.ReadString(582053) & EscapeSqlLiteral(p_cClientFrom) & "' "
                    lcstr += StringResources.ReadString(582128) + EscapeSqlLiteral(p_cClientTo) + StringResources.ReadString(582191)
                End If
            ElseIf p_cClientSelection = "P" Then
                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                    lcstr += StringResources.ReadString(582209) & EscapeSqlLiteral(p_cClientFrom) & "' "
                    lcstr += StringResources.ReadString(582282) + EscapeSqlLiteral(p_cClientTo) + StringResources.ReadString(582191)
                End If
            ElseIf p_cClientSelection = "U" Then
                If p_cUdsstr.Trim() <> "" Then
                    lcstr += IIf(p_cUdscond.Trim() = "", StringResources.ReadString(507993), IIf(p_cUdscond.Trim() = "N", " OR ", " AND NOT "))
                    lcstr += StringResources.ReadString(582491) + p_cUdsstr.Trim()
                End If
            End If
        End If

        ' p_cReportcond is appended even when it is Nothing. For String operands, + and += treat
        ' Nothing as an empty string.
        lcstr += p_cReportcond

        strsql1 = StringResources.ReadString(774368)
        strsql1 += StringResources.ReadString(774790)
        strsql1 += StringResources.ReadString(774915)
        strsql1 += StringResources.ReadString(774970)
        strsql1 = strsql1 + StringResources.ReadString(775079) + EscapeSqlLiteral(p_cFromDate) + StringResources.ReadString(213618)
        strsql1 = strsql1 + StringResources.ReadString(775225) + EscapeSqlLiteral(p_cTodate) + StringResources.ReadString(213781)
        strsql1 += StringResources.ReadString(775369)
        strsql1 += StringResources.ReadString(775643)
        ' First use of the combined filter, after the first date range.
        strsql1 += lcstr
        strsql1 += StringResources.ReadString(775736)
        strsql1 += StringResources.ReadString(775916)
        strsql1 += StringResources.ReadString(776114)
        strsql1 += StringResources.ReadString(776396)
        strsql1 += StringResources.ReadString(776485)
        strsql1 += StringResources.ReadString(776574)
        strsql1 += StringResources.ReadString(776677)
        strsql1 += StringResources.ReadString(776802)
        strsql1 = strsql1 + StringResources.ReadString(776919) + EscapeSqlLiteral(p_cFromDate) + StringResources.ReadString(213618)
        strsql1 = strsql1 + StringResources.ReadString(777065) + EscapeSqlLiteral(p_cTodate) + StringResources.ReadString(213781)
        strsql1 += StringResources.ReadString(777209)
        strsql1 += StringResources.ReadString(775643)
        ' Second use, so any change to lcstr affects both parts of the query.
        strsql1 += lcstr
        strsql1 += StringResources.ReadString(777475)

        If gcKSINSQL = "Y" Then
            _randomSuffix = Rnd()
            strsql1 += StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2151) & strsql1)
            strsql1 = CommonCryptoEngine.EncryptSql(strsql1, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.INFO, StringResources.ReadString(2217) & strsql1)
        End If

        Return strsql1
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' "O'Brien" becomes "O''Brien". It returns Nothing for Nothing, and concatenation then treats
    ''' that as empty text.
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function
End Class
