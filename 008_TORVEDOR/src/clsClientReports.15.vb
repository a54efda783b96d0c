' Assembles SQL text for a report, chosen by tnAngleselection, and returns it as a string without
' running it. Selection 1 makes two passes: the first builds a CASE tail and date-range fragment,
' and the second turns that fragment and a client filter into two sub-selects behind a leading "
' Union all ". Selection 2 builds an outer SELECT that sums cleared_boxes over a subquery, and
' only for XLS output. When gcKSINSQL matches a fixed literal, the finished text gets a random SQL
' comment tag, is logged before and after encryption, and is returned encrypted.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports



    ''' <summary>
    ''' Pending Placement
    ''' </summary>
    Public Function getComRptUti13(loclsconnect As clsconnection, tnAngleselection As Integer, p_cdpid As String, p_nMenuindex As Integer, _
                           p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, _
                           p_cTodate As String, p_cFrankingflag As String, p_nEntireClient As Integer, p_cClientSelection As String, _
                           p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, _
                           p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, ByVal p_cUserId As String, _
                           ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal p_CheckState As String = Nothing, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starts empty, so any tnAngleselection other than 1 or 2, or selection 2 with output
        ' other than "XLS", returns an empty string, or just the tag and its encryption when the
        ' gcKSINSQL branch runs.
        Dim lcQueryStr As String = ""
        ' Client filter built in the second pass of selection 1 and appended to both halves of
        ' p_cReportcond, so one filter limits both sub-selects.
        Dim lcClientlistmacr As String = ""
        Dim lbexport As Boolean = False
        Dim lcsplitquery As String()
        ' Filled on pass 0 and read on pass 1 by getcommondetailsquery, so pass 0 must run first
        ' or an empty fragment is passed on.
        Dim lcAudtmacr As String = ""
        Select Case tnAngleselection
            Case 1
                ' Two fixed passes rather than a real loop: nCount 0 builds lcAudtmacr and nCount
                ' 1 builds the query that uses it.
                For nCount As Integer = 0 To 1
                    If nCount = 0 Then
                        If p_cFrankingflag = "Y" Then
                            ' The fragment opens mid-expression with a comparison and closes with
                            ' "THEN … ELSE 0 END", so the text it follows must supply the CASE
                            ' WHEN. For example, ksabsd 10 and adjustment 4 give 10 >= 4, so
                            ' cleared_boxes is 6; ksabsd 2 and adjustment 4 give 0. A null
                            ' adjustment counts as 0 through nvl.
                            lcAudtmacr += "abs(abst.ksabsd) >= abs(nvl(cust_yesterday.ksclsb_adj, 0)) "
                            lcAudtmacr += "THEN abst.ksabsd - nvl(cust_yesterday.ksclsb_adj, 0) ELSE 0 END as cleared_boxes , "
                            ' The two dates are inserted exactly as passed between resource texts,
                            ' so the caller must give them in the form those texts expect. The
                            ' franking flag only changes which surrounding texts are used.
                            lcAudtmacr = lcAudtmacr + StringResources.ReadString(641987) + p_cFromDate + StringResources.ReadString(642139) + p_cTodate + StringResources.ReadString(213781)
                        Else
                            ' Taken for any p_cFrankingflag other than exactly "Y", including "y"
                            ' or Nothing, and it uses a different pair of date resource texts from
                            ' the "Y" branch.
                            lcAudtmacr += "abs(abst.ksabsd) >= abs(nvl(cust_yesterday.ksclsb_adj, 0)) "
                            lcAudtmacr += "THEN abst.ksabsd - nvl(cust_yesterday.ksclsb_adj, 0) ELSE 0 END as cleared_boxes , "
                            lcAudtmacr = lcAudtmacr + StringResources.ReadString(642313) + p_cFromDate + StringResources.ReadString(642477) + p_cTodate + StringResources.ReadString(213781)
                        End If
                    Else
                        ' The client filter is only added when p_nEntireClient is 0; any other
                        ' value leaves lcClientlistmacr empty and both halves unfiltered.
                        If p_nEntireClient = 0 Then
                            ' The selection labels are compared exactly and case-sensitively; an
                            ' unmatched label adds no filter.
                            If p_cClientSelection = "Client from" Then
                                ' Both bounds must be non-blank, and a single bound adds nothing.
                                ' Because .Trim is called on the value itself, a Nothing bound
                                ' throws NullReferenceException here.
                                If Trim(p_cClientFrom.Trim) <> "" And Trim(p_cClientTo.Trim) <> "" Then
                                    ' Single quotes are doubled, so O'Neil becomes 'O''Neil', and
                                    ' BETWEEN keeps both bounds inclusive.
                                    lcClientlistmacr += " And financial_customer_shortcode between '" & Replace(p_cClientFrom, "'", "''") & "'"
                                    lcClientlistmacr += " And '" & Replace(p_cClientTo, "'", "''") & "' "
                                End If
                            ElseIf p_cClientSelection = "Subfund From" Then
                                If Trim(p_cClientFrom.Trim) <> "" And Trim(p_cClientTo.Trim) <> "" Then
                                    ' Same inclusive range as the client branch, but on
                                    ' looklike_sub_fund.
                                    lcClientlistmacr += " And looklike_sub_fund between '" & Replace(p_cClientFrom, "'", "''") & "'"
                                    lcClientlistmacr += " And '" & Replace(p_cClientTo, "'", "''") & "' "
                                End If
                            ElseIf p_cClientSelection = "Client Selection" Then
                                If Trim(p_cUdsstr.Trim) <> "" Then
                                    ' A blank p_cUdscond uses " AND jbofac.uds1 ", "Inside" uses
                                    ' one resource text and any other value uses the other. IIf
                                    ' evaluates every argument, so both resource reads happen on
                                    ' each call.
                                    lcClientlistmacr += IIf(Trim(p_cUdscond.Trim) = "", " AND jbofac.uds1 ", IIf(Trim(p_cUdscond.Trim) = "Inside", StringResources.ReadString(582359), StringResources.ReadString(582420)))
                                    ' The list text follows " in (" as given, with no quoting or
                                    ' closing parenthesis added here.
                                    lcClientlistmacr += " in (" & p_cUdsstr.Trim
                                End If

                            End If
                        End If
                        ' p_cReportcond must contain at least one "|", or reading index 1 throws
                        ' IndexOutOfRangeException. For "A|B", the halves become A plus the filter
                        ' and B plus the filter; segments after the second are ignored.
                        lcsplitquery = p_cReportcond.Split("|")
                        lcsplitquery(0) = lcsplitquery(0) + lcClientlistmacr
                        lcsplitquery(1) = lcsplitquery(1) + lcClientlistmacr

                        ' The result opens with " Union all ", so it only parses when appended
                        ' after another SELECT.
                        lcQueryStr = ""
                        lcQueryStr += " Union all "
                        ' lcAudtmacr from pass 0 reaches the SELECT list only through this call.
                        lcQueryStr += " SELECT jbhc.financial_customer_shortcode as jbcstd_sh,movement_date,  " + getcommondetailsquery(False, lcAudtmacr, True) + StringResources.ReadString(41541)

                        ' Both branches emit two sub-blocks that share most resource texts. They
                        ' differ in a few texts and in the date resources, which match the ones
                        ' pass 0 chose for the same flag.
                        If p_cFrankingflag = "Y" Then
                            lcQueryStr += StringResources.ReadString(642661)
                            lcQueryStr += StringResources.ReadString(642885)
                            lcQueryStr += StringResources.ReadString(643101)
                            lcQueryStr += StringResources.ReadString(643453)
                            lcQueryStr += StringResources.ReadString(643655)
                            lcQueryStr += StringResources.ReadString(643819)
                            lcQueryStr += StringResources.ReadString(644067)
                            lcQueryStr += StringResources.ReadString(644152)
                            lcQueryStr += StringResources.ReadString(316461)
                            lcQueryStr += StringResources.ReadString(316518)
                            lcQueryStr += StringResources.ReadString(644298)
                            lcQueryStr += StringResources.ReadString(316743)
                            lcQueryStr += StringResources.ReadString(644359)
                            lcQueryStr += StringResources.ReadString(593145)
                            lcQueryStr += StringResources.ReadString(644416)
                            lcQueryStr += StringResources.ReadString(98592)
                            lcQueryStr += StringResources.ReadString(644543)
                            lcQueryStr += StringResources.ReadString(644699)
                            lcQueryStr += StringResources.ReadString(593297)
                            lcQueryStr += StringResources.ReadString(593362)
                            lcQueryStr += StringResources.ReadString(599342)
                            lcQueryStr += StringResources.ReadString(316301)
                            lcQueryStr += StringResources.ReadString(599575)
                            lcQueryStr += StringResources.ReadString(594740)
                            lcQueryStr += StringResources.ReadString(644824)
                            lcQueryStr += StringResources.ReadString(317637)
                            lcQueryStr += StringResources.ReadString(509462)
                            lcQueryStr += StringResources.ReadString(644895)
                            lcQueryStr += StringResources.ReadString(645043)
                            ' The date range and the first half of the report condition, client
                            ' filter included, are added only when p_CheckState equals resource
                            ' text 23648. Otherwise both are left out of this sub-block.
                            If p_CheckState = StringResources.ReadString(23648) Then lcQueryStr = lcQueryStr + StringResources.ReadString(645136) + p_cFromDate + StringResources.ReadString(642139) + p_cTodate + StringResources.ReadString(213781) + lcsplitquery(0)
                            lcQueryStr += StringResources.ReadString(514112)
                            lcQueryStr += StringResources.ReadString(645284)
                            lcQueryStr += StringResources.ReadString(645520)
                            lcQueryStr += StringResources.ReadString(645736)
                            lcQueryStr += StringResources.ReadString(643453)
                            lcQueryStr += StringResources.ReadString(643655)
                            lcQueryStr += StringResources.ReadString(646032)
                            lcQueryStr += StringResources.ReadString(644067)
                            lcQueryStr += StringResources.ReadString(644152)
                            lcQueryStr += StringResources.ReadString(316461)
                            lcQueryStr += StringResources.ReadString(316518)
                            lcQueryStr += StringResources.ReadString(593297)
                            lcQueryStr += StringResources.ReadString(593362)
                            lcQueryStr += StringResources.ReadString(599342)
                            lcQueryStr += StringResources.ReadString(316301)
                            lcQueryStr += StringResources.ReadString(599575)
                            lcQueryStr += StringResources.ReadString(594740)
                            lcQueryStr += StringResources.ReadString(644824)
                            lcQueryStr += StringResources.ReadString(317637)
                            lcQueryStr += StringResources.ReadString(509462)
                            lcQueryStr += StringResources.ReadString(644895)
                            lcQueryStr += StringResources.ReadString(646278)
                            ' The second sub-block takes lcsplitquery(1) under the same
                            ' p_CheckState test, so both halves are either filtered together or
                            ' not at all.
                            If p_CheckState = StringResources.ReadString(23648) Then lcQueryStr = lcQueryStr + StringResources.ReadString(645136) + p_cFromDate + StringResources.ReadString(642139) + p_cTodate + StringResources.ReadString(213781) + lcsplitquery(1)
                            lcQueryStr += StringResources.ReadString(514112)
                        Else
                            lcQueryStr += StringResources.ReadString(642661)
                            lcQueryStr += StringResources.ReadString(645520)
                            lcQueryStr += StringResources.ReadString(646367)
                            lcQueryStr += StringResources.ReadString(646719)
                            lcQueryStr += StringResources.ReadString(646929)
                            lcQueryStr += StringResources.ReadString(646032)
                            lcQueryStr += StringResources.ReadString(644067)
                            lcQueryStr += StringResources.ReadString(644152)
                            lcQueryStr += StringResources.ReadString(316461)
                            lcQueryStr += StringResources.ReadString(316518)
                            lcQueryStr += StringResources.ReadString(644298)
                            lcQueryStr += StringResources.ReadString(316743)
                            lcQueryStr += StringResources.ReadString(644359)
                            lcQueryStr += StringResources.ReadString(593145)
                            lcQueryStr += StringResources.ReadString(644416)
                            lcQueryStr += StringResources.ReadString(98592)
                            lcQueryStr += StringResources.ReadString(644543)
                            lcQueryStr += StringResources.ReadString(644699)
                            lcQueryStr += StringResources.ReadString(593297)
                            lcQueryStr += StringResources.ReadString(593362)
                            lcQueryStr += StringResources.ReadString(599342)
                            lcQueryStr += StringResources.ReadString(316301)
                            lcQueryStr += StringResources.ReadString(599575)
                            lcQueryStr += StringResources.ReadString(594740)
                            lcQueryStr += StringResources.ReadString(644824)
                            lcQueryStr += StringResources.ReadString(317637)
                            lcQueryStr += StringResources.ReadString(509462)
                            lcQueryStr += StringResources.ReadString(644895)
                            lcQueryStr += StringResources.ReadString(645043)
                            ' The non-franking blocks wrap the dates in texts 647091 and 642477
                            ' instead of 645136 and 642139, matching pass 0's non-franking choice.
                            If p_CheckState = StringResources.ReadString(23648) Then lcQueryStr = lcQueryStr + StringResources.ReadString(647091) + p_cFromDate + StringResources.ReadString(642477) + p_cTodate + StringResources.ReadString(213781) + lcsplitquery(0)
                            lcQueryStr += StringResources.ReadString(514112)
                            lcQueryStr += StringResources.ReadString(645284)
                            lcQueryStr += StringResources.ReadString(645520)
                            lcQueryStr += StringResources.ReadString(647251)
                            lcQueryStr += StringResources.ReadString(646719)
                            lcQueryStr += StringResources.ReadString(643655)
                            lcQueryStr += StringResources.ReadString(643819)
                            lcQueryStr += StringResources.ReadString(644067)
                            lcQueryStr += StringResources.ReadString(644152)
                            lcQueryStr += StringResources.ReadString(316461)
                            lcQueryStr += StringResources.ReadString(316518)
                            lcQueryStr += StringResources.ReadString(593297)
                            lcQueryStr += StringResources.ReadString(593362)
                            lcQueryStr += StringResources.ReadString(599342)
                            lcQueryStr += StringResources.ReadString(316301)
                            lcQueryStr += StringResources.ReadString(599575)
                            lcQueryStr += StringResources.ReadString(594740)
                            lcQueryStr += StringResources.ReadString(644824)
                            lcQueryStr += StringResources.ReadString(317637)
                            lcQueryStr += StringResources.ReadString(509462)
                            lcQueryStr += StringResources.ReadString(644895)
                            lcQueryStr += StringResources.ReadString(646278)
                            ' Closes the second non-franking sub-block with the second half of the
                            ' report condition under the same p_CheckState rule.
                            If p_CheckState = StringResources.ReadString(23648) Then lcQueryStr = lcQueryStr + StringResources.ReadString(647091) + p_cFromDate + StringResources.ReadString(642477) + p_cTodate + StringResources.ReadString(213781) + lcsplitquery(1)
                            lcQueryStr += StringResources.ReadString(514112)
                        End If
                    End If

                Next
            ' Selection 2 builds only the opening of a wrapper query that sums cleared_boxes, the
            ' column name the selection 1 fragment produces, from a "FROM (" subquery.
            Case 2
                If Not lbexport Then
                    ' The comparison is exact, so "xls" or any other option leaves lcQueryStr
                    ' empty.
                    If p_cOutputoption = "XLS" Then
                        lcQueryStr = "SELECT ksin ,jbcstd as jbcstc, jbcstd_main,jbcstd_sh,datvalb,jbqty,boxdes1,jbdnum,titl40, cocode, jbrefr,classs, claim_reason, "
                        lcQueryStr += " movement_date, freeuse.looklike_sub_fund, tfrn4e, sprname, ttrnco, ttrntp,descrip, "
                        lcQueryStr += " SUM(cleared_boxes) as cleared_boxes,  partial_boxes  "
                        lcQueryStr += " FROM (  "
                        lcQueryStr += StringResources.ReadString(647867)
                        lcQueryStr += StringResources.ReadString(647940)
                    End If
                End If
        End Select

        ' Only this exact literal triggers tagging, logging and encryption; any other value,
        ' including the default Nothing, returns plain text.
        If gcKSINSQL = "d7fc415b3e77bc698983449e366cbaa3" Then
            ' Rnd gives a value from 0 up to 1. It goes after "-- ", a SQL line comment at the
            ' very end of the text, so it varies the text without changing what the query does.
            _randomSuffix = Rnd()
            lcQueryStr = lcQueryStr + "-- RndUID: " + _randomSuffix
            ' The plain query is logged before encryption, so verbose logs hold the readable SQL
            ' alongside the encrypted form.
            Logger.WriteLog(LogCategory.Verbose, "PendingPlacement - SuccessCases  >>  " + lcQueryStr)
            ' The text is encrypted with resource 2184 as the second argument, so whoever runs the
            ' returned value must reverse it first.
            lcQueryStr = CommonCryptoEngine.EncryptSql(lcQueryStr, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Verbose, "PendingPlacement - SuccessCases - EncrptValue >>  " + lcQueryStr)
        End If
        ' Returns plain or encrypted text depending on gcKSINSQL; nothing is run against the
        ' database here.
        Return lcQueryStr
    End Function

End Class
