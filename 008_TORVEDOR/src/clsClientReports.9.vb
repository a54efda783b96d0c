' Builds Oracle SQL text for client reports and returns it as a string; nothing here opens a
' connection or runs the query. Both functions choose a query shape by tnAngleselection (1 or 2).
' They splice caller dates and client bounds into WHERE text with single quotes doubled, and take
' the rest from fragments fetched by numeric key from StringResources. For angle 1 the date filter
' enters the query twice, once directly and once through getcommondetailsquerynew, and
' loclsconnect.Branchfilter is added for login type 1. When gcKSINSQL is "Y", the finished text
' gets a random suffix, is logged, passed through CommonCryptoEngine.EncryptSql and logged again.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Returns the query for the report picked by p_nMenuindex (1 to 3). Most parameters, such as
    ''' p_cdpid, the output paths and the credentials, are accepted but not read here. Any
    ''' tnAngleselection other than 1 or 2 returns an empty string, or an encrypted suffix-only
    ''' string when gcKSINSQL is "Y".
    ''' </summary>
    Public Function getComRpt1(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer,
    ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
    ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String,
    ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
    ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String,
    Optional ByVal p_CheckState As String = Nothing, Optional ByVal p_AccountOpen As Integer = 0, Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcQuery As String = ""
        Dim llHavingvalue As Boolean = False

        Dim lcWhere As String = ""
        Dim lcFilterstring As String = ""

        ' Strips the marker, which has two spaces before the pipe, so "CLIENTWHERE  |A|B" becomes
        ' "A|B"; a marker with different spacing is left in place.
        p_cReportcond = p_cReportcond.Replace("CLIENTWHERE  |", "")

        lcFilterstring = ""
        lcWhere = ""

        Select Case tnAngleselection
            Case 1

                ' This If closes only after the trailing fragment near the end of the case, so the
                ' filter string, branch filter and closing fragment are added only for PDF_FILE;
                ' any other output option leaves lcQuery as "".
                If p_cOutputoption = "PDF_FILE" Then

                    lcQuery = "" : lcFilterstring = ""

                    lcWhere = ""

                    ' Every menu starts from this non-null close date test plus a trailing AND;
                    ' only menu indexes 1, 2 and 3 append a condition after that AND.
                    lcWhere = lcWhere & " dom_close_dt is not null "

                    lcWhere = lcWhere & " AND  "

                    Select Case p_nMenuindex

                        Case 1

                            ' Menu 1 keeps rows whose close date occurs among the close dates in
                            ' lsys_mth_trans_det inside the transaction date window; the closing
                            ' text comes from resource 213781.
                            lcWhere = lcWhere & " ( dom_close_dt in (select distinct dom_close_dt from lsys_mth_trans_det where"

                            ' p_AccountOpen 0 gives a From to To window; any other value bounds
                            ' both sides from above, by p_cFromDate and by p_cTodate.
                            If p_AccountOpen = 0 Then

                                ' Doubling quotes keeps the literal closed, e.g. a From date of
                                ' 01-JAN-24'x becomes '01-JAN-24''x' in the SQL.
                                lcWhere = lcWhere & " dmth_trans_dt  >=  '" & Replace(p_cFromDate, "'", "''") & "' "

                                lcWhere = lcWhere & " AND dmth_trans_dt  <=  '" & Replace(p_cTodate, "'", "''") & StringResources.ReadString(213781)

                            Else

                                lcWhere = lcWhere & " dmth_trans_dt  <=  '" & Replace(p_cFromDate, "'", "''") & "' "

                                lcWhere = lcWhere & " AND dmth_trans_dt  <=  '" & Replace(p_cTodate, "'", "''") & StringResources.ReadString(213781)
                            End If


                        Case 2

                            ' Menu 2 builds its condition entirely from resource fragments, with
                            ' the From and To dates spliced between them in that order.
                            lcWhere = lcWhere & StringResources.ReadString(575101)

                            lcWhere = lcWhere & StringResources.ReadString(575176) & Replace(p_cFromDate, "'", "''") & "' "

                            lcWhere = lcWhere & StringResources.ReadString(575328) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(213781)


                        Case 3

                            ' Menu 3 repeats the non-null test after the AND, so the WHERE reads
                            ' as two identical tests joined by AND before any date bounds.
                            lcWhere = lcWhere & " dom_close_dt is not null "

                            ' Dates bound the close date only when p_CheckState is exactly "1";
                            ' Nothing (the default) or any other value leaves menu 3 limited by
                            ' the non-null test alone.
                            If p_CheckState = "1" Then

                                lcWhere = lcWhere & " AND dom_close_dt >=  '" & Replace(p_cFromDate, "'", "''") & "' "

                                lcWhere = lcWhere & " AND dom_close_dt <=  '" & Replace(p_cTodate, "'", "''") & StringResources.ReadString(213781)

                            End If

                    End Select


                    ' The same lcWhere goes both inline here and into getcommondetailsquerynew, so
                    ' a change to the date filter affects both parts of the query together.
                    lcQuery = StringResources.ReadString(575867) & lcWhere & StringResources.ReadString(384080)

                    lcQuery = lcQuery & StringResources.ReadString(575908) & getcommondetailsquerynew(False, lcWhere, True) & StringResources.ReadString(41541)

                    lcQuery = lcQuery & " SELECT  "

                    lcQuery = lcQuery & " dom_ca_scheme_id,     "

                    lcQuery = lcQuery & " dom_scheme_nm_1,    "

                    ' The select list depends on the menu: 1 and 3 add resource fragments, 2 adds
                    ' the open and close dates, and other values add no columns between the scheme
                    ' name and the common fragments.
                    If p_nMenuindex = 1 Then

                        lcQuery = lcQuery & StringResources.ReadString(576463)

                        lcQuery = lcQuery & StringResources.ReadString(576552)

                        lcQuery = lcQuery & StringResources.ReadString(576673)

                        lcQuery = lcQuery & StringResources.ReadString(576742)

                        lcQuery = lcQuery & StringResources.ReadString(576874)

                        lcQuery = lcQuery & StringResources.ReadString(576953)

                    ElseIf p_nMenuindex = 2 Then

                        lcQuery = lcQuery & " dom_open_dt,  "

                        lcQuery = lcQuery & " dom_close_dt    "

                    ElseIf p_nMenuindex = 3 Then

                        lcQuery = lcQuery & StringResources.ReadString(577224)

                        lcQuery = lcQuery & StringResources.ReadString(577315)

                    End If

                    lcQuery = lcQuery & StringResources.ReadString(577471)

                    lcQuery = lcQuery & StringResources.ReadString(577510)

                    lcQuery = lcQuery & StringResources.ReadString(577549)

                    lcQuery = lcQuery & StringResources.ReadString(578039)

                    lcQuery = lcQuery & StringResources.ReadString(578347)

                    lcQuery = lcQuery & StringResources.ReadString(578489)

                    lcQuery = lcQuery & StringResources.ReadString(578542)

                    ' Menu 1 appends extra clauses after the shared fragments, choosing 579470 or
                    ' 579537 by the same p_AccountOpen test used in its WHERE.
                    If p_nMenuindex = 1 Then

                        lcQuery = lcQuery & StringResources.ReadString(578684)

                        lcQuery = lcQuery & StringResources.ReadString(578751)

                        lcQuery = lcQuery & StringResources.ReadString(578868)

                        If p_AccountOpen = 0 Then
                            lcQuery = lcQuery & StringResources.ReadString(579470)
                        Else
                            lcQuery = lcQuery & StringResources.ReadString(579537)
                        End If

                        lcQuery = lcQuery & StringResources.ReadString(579602)

                        lcQuery = lcQuery & StringResources.ReadString(579631)

                    End If

                    ' Menu 3 gets its own two trailing fragments; menu 2 gets none here.
                    If p_nMenuindex = 3 Then

                        lcQuery = lcQuery & StringResources.ReadString(579744)

                        lcQuery = lcQuery & StringResources.ReadString(580402)

                    End If

                ' lcFilterstring is built from resource fragments, with one more added when
                ' p_AccountOpen is exactly 1, but it is not added to lcQuery and is not returned.
                lcFilterstring = lcFilterstring & StringResources.ReadString(580538)

                If p_AccountOpen = 1 Then
                    lcFilterstring = lcFilterstring & StringResources.ReadString(580617)
                End If

                ' For login type 1 the branch restriction from Branchfilter is placed before the
                ' closing fragment, which is why it is appended first.
                If loclsconnect.gnlogintype = 1 Then
                    lcQuery = lcQuery & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                End If

                lcQuery = lcQuery & StringResources.ReadString(580710)
                End If


            Case 2
                ' llHavingvalue is never changed after being set to False, so this branch always
                ' builds its query, whatever p_cOutputoption holds.
                If Not llHavingvalue Or p_cOutputoption = StringResources.ReadString(580781) Then

                    lcQuery = ""

                    lcQuery = lcQuery & StringResources.ReadString(580790)
                    lcQuery = lcQuery & StringResources.ReadString(580926)
                    lcQuery = lcQuery & StringResources.ReadString(581180)
                    lcQuery = lcQuery & StringResources.ReadString(581267)

                    ' Only the menu-specific fragment differs between menu reports in angle 2; no
                    ' dates or client bounds are used in this shape.
                    If p_nMenuindex = 1 Then
                        lcQuery = lcQuery & StringResources.ReadString(581388)
                    ElseIf p_nMenuindex = 2 Then
                        lcQuery = lcQuery & StringResources.ReadString(581594)
                    ElseIf p_nMenuindex = 3 Then
                        lcQuery = lcQuery & StringResources.ReadString(581679)
                    End If

                    lcQuery = lcQuery & StringResources.ReadString(581809)
                    lcQuery = lcQuery & StringResources.ReadString(581860)
                    lcQuery = lcQuery & StringResources.ReadString(581905)
                    lcQuery = lcQuery & StringResources.ReadString(581950)
                    lcQuery = lcQuery & StringResources.ReadString(581995)
                    lcQuery = lcQuery & StringResources.ReadString(70805)

                End If

        End Select


        ' Runs only for exactly "Y"; Nothing, "y" or any other value returns the plain SQL
        ' unchanged.
        If gcKSINSQL = "Y" Then
            ' Rnd returns a Single in [0, 1), stored in the class field _randomSuffix, so each
            ' call overwrites the value left by the previous one; the text is logged before and
            ' after EncryptSql with key argument "K".
            _randomSuffix = CStr(Rnd())
            lcQuery = lcQuery & " /*" & _randomSuffix
            Logger.WriteLog(LogCategory.Infomode, "lcQuery : " & lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "K")
            Logger.WriteLog(LogCategory.Infomode, "lcQuery : " & lcQuery)
        End If

        ' Assigning to the function name sets the return value; lcQuery is "" when no branch above
        ' built anything.
        getComRpt1 = lcQuery


    End Function

    ''' <summary>
    ''' Utility variant that builds one fixed report for angle 1 and a PDF-only query for angle 2;
    ''' p_nMenuindex is not read, and gcKSINSQL is required rather than optional here.
    ''' </summary>
    Public Function getComRptUti1(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer,
    ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
    ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String,
    ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
    ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal gcKSINSQL As String) As String

        Dim llHavingvalue As Boolean = False

        Dim lcQuery As String = ""

        Dim lcWhere As String = ""
        Dim Concatenatewhere As String = ""

        Dim Concatenatewherearr() As String

        Select Case tnAngleselection

            Case 1

                ' Client restrictions apply only when p_nEntireClient is 0; any other value skips
                ' them.
                Select Case p_nEntireClient
                    Case 0

                        Select Case p_cClientSelection

                            Case "CLIENTCODE"
                                ' A range is added only when both bounds are non-blank after
                                ' trimming; BETWEEN is inclusive, so From C001 and To C005 keeps
                                ' C001 through C005, while a blank To adds nothing.
                                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                                    Concatenatewhere = Concatenatewhere & " AND ( lmm.dcm_cli_cd between '" & Replace(p_cClientFrom, "'", "''") & "' "
                                    Concatenatewhere = Concatenatewhere & " AND '" & Replace(p_cClientTo, "'", "''") & "' ) "
                                End If

                            Case "GSTNO"

                                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then

                                    Concatenatewhere = Concatenatewhere & " AND ( lmm.dcm_gst_no between '" & Replace(p_cClientFrom, "'", "''") & "' "

                                    Concatenatewhere = Concatenatewhere & " AND '" & Replace(p_cClientTo, "'", "''") & "' ) "
                                End If

                            Case "UDSSEL"
                                If Not p_cUdsstr.Trim = "" Then
                                    ' The joiner depends on p_cUdscond: blank gives " AND ",
                                    ' "BETWEEN" gives " AND (", any other value gives " OR ". The
                                    ' UDS text itself is appended trimmed but with no quote
                                    ' doubling.
                                    Concatenatewhere = Concatenatewhere & IIf(p_cUdscond.Trim = "", " AND ", IIf(p_cUdscond.Trim() = "BETWEEN", " AND (", " OR "))
                                    Concatenatewhere = Concatenatewhere & " " & p_cUdsstr.Trim
                                End If

                        End Select

                End Select

                If p_cReportcond <> "" Then

                    ' p_cReportcond must contain at least one pipe when non-empty, because element
                    ' 1 is read; "A" alone yields a one-element array and an
                    ' IndexOutOfRangeException, while "A|B" becomes "A" and "B" with the client
                    ' condition appended to each.
                    Concatenatewherearr = p_cReportcond.Split("|"c)

                    Concatenatewherearr(0) += Concatenatewhere
                    Concatenatewherearr(1) += Concatenatewhere

                End If

                lcWhere = lcWhere & StringResources.ReadString(582500)

                lcWhere = lcWhere & StringResources.ReadString(582854)

                ' Both ends are inclusive, so a close date equal to p_cFromDate or p_cTodate is
                ' kept; the order of the two tests does not affect the result.
                lcWhere = lcWhere & " dom_close_dt is not null and dom_close_dt <= '" & Replace(p_cTodate, "'", "''") & "' "

                lcWhere = lcWhere & " and dom_close_dt >= '" & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(213781)

                lcQuery = StringResources.ReadString(575867) & lcWhere & StringResources.ReadString(384080)

                ' As in getComRpt1, the same lcWhere feeds both the inline filter and
                ' getcommondetailsquerynew.
                lcQuery = lcQuery & StringResources.ReadString(575908) & getcommondetailsquerynew(False, lcWhere, True) & StringResources.ReadString(41541)

                ' The fragments are joined strictly in this order, and several keys (586099,
                ' 585931, 515280) appear twice, so reordering or removing a line changes the SQL
                ' shape.
                lcQuery = lcQuery & StringResources.ReadString(583293)
                lcQuery = lcQuery & StringResources.ReadString(583441)
                lcQuery = lcQuery & StringResources.ReadString(583526)
                lcQuery = lcQuery & StringResources.ReadString(583674)
                lcQuery = lcQuery & StringResources.ReadString(583777)
                lcQuery = lcQuery & StringResources.ReadString(583882)
                lcQuery = lcQuery & StringResources.ReadString(583957)
                lcQuery = lcQuery & StringResources.ReadString(584101)
                lcQuery = lcQuery & StringResources.ReadString(584275)
                lcQuery = lcQuery & StringResources.ReadString(584380)
                lcQuery = lcQuery & StringResources.ReadString(584467)
                lcQuery = lcQuery & StringResources.ReadString(584550)
                lcQuery = lcQuery & StringResources.ReadString(584645)
                lcQuery = lcQuery & StringResources.ReadString(584744)
                lcQuery = lcQuery & StringResources.ReadString(584847)
                lcQuery = lcQuery & StringResources.ReadString(584954)
                lcQuery = lcQuery & StringResources.ReadString(585077)
                lcQuery = lcQuery & StringResources.ReadString(585245)
                lcQuery = lcQuery & StringResources.ReadString(585350)
                lcQuery = lcQuery & StringResources.ReadString(585502)
                lcQuery = lcQuery & StringResources.ReadString(585597)
                lcQuery = lcQuery & StringResources.ReadString(585690)
                lcQuery = lcQuery & StringResources.ReadString(585791)
                lcQuery = lcQuery & StringResources.ReadString(585840)
                lcQuery = lcQuery & StringResources.ReadString(585931)
                lcQuery = lcQuery & StringResources.ReadString(586010)
                lcQuery = lcQuery & StringResources.ReadString(515462)
                lcQuery = lcQuery & StringResources.ReadString(586099)
                lcQuery = lcQuery & StringResources.ReadString(586180)
                lcQuery = lcQuery & StringResources.ReadString(586273)
                lcQuery = lcQuery & StringResources.ReadString(586099)
                lcQuery = lcQuery & StringResources.ReadString(586346)
                lcQuery = lcQuery & StringResources.ReadString(586435)
                lcQuery = lcQuery & StringResources.ReadString(586571)
                lcQuery = lcQuery & StringResources.ReadString(585931)
                lcQuery = lcQuery & StringResources.ReadString(567191)
                lcQuery = lcQuery & StringResources.ReadString(586642)
                lcQuery = lcQuery & StringResources.ReadString(586723)
                lcQuery = lcQuery & StringResources.ReadString(568023)
                lcQuery = lcQuery & StringResources.ReadString(586806)
                lcQuery = lcQuery & StringResources.ReadString(586919)
                lcQuery = lcQuery & StringResources.ReadString(565700)
                lcQuery = lcQuery & StringResources.ReadString(587000)
                lcQuery = lcQuery & StringResources.ReadString(515199)
                lcQuery = lcQuery & StringResources.ReadString(515280)
                lcQuery = lcQuery & StringResources.ReadString(587095)
                lcQuery = lcQuery & StringResources.ReadString(587190)
                lcQuery = lcQuery & StringResources.ReadString(587338)
                lcQuery = lcQuery & StringResources.ReadString(515280)
                lcQuery = lcQuery & StringResources.ReadString(587411)
                lcQuery = lcQuery & StringResources.ReadString(587498)
                lcQuery = lcQuery & StringResources.ReadString(587517)
                lcQuery = lcQuery & StringResources.ReadString(587600)
                lcQuery = lcQuery & StringResources.ReadString(587709)
                lcQuery = lcQuery & StringResources.ReadString(587778)
                lcQuery = lcQuery & StringResources.ReadString(587901)
                lcQuery = lcQuery & StringResources.ReadString(588004)

                ' Branchfilter is the last thing appended here, unlike getComRpt1, where a closing
                ' fragment follows it.
                If loclsconnect.gnlogintype = 1 Then
                    lcQuery = lcQuery & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                End If

            Case 2
                If Not (llHavingvalue) Then
                    ' Angle 2 builds a query only for PDF_FILE; other output options return "".
                    If p_cOutputoption = "PDF_FILE" Then

                        lcQuery = StringResources.ReadString(588081)
                        lcQuery = lcQuery & StringResources.ReadString(588174)
                        lcQuery = lcQuery & StringResources.ReadString(588253)
                        lcQuery = lcQuery & StringResources.ReadString(588328)
                        lcQuery = lcQuery & StringResources.ReadString(588415)
                        lcQuery = lcQuery & StringResources.ReadString(588478)
                        lcQuery = lcQuery & StringResources.ReadString(588610)
                        lcQuery = lcQuery & StringResources.ReadString(588703)
                    End If
                End If

        End Select


        ' Same suffix, logging and EncryptSql steps as in getComRpt1, again only for exactly "Y".
        If gcKSINSQL = "Y" Then
            _randomSuffix = CStr(Rnd())
            lcQuery = lcQuery & " /*" & _randomSuffix
            Logger.WriteLog(LogCategory.Infomode, "lcQuery : " & lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "K")
            Logger.WriteLog(LogCategory.Infomode, "lcQuery : " & lcQuery)
        End If

        getComRptUti1 = lcQuery

    End Function
End Class
