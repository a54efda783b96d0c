' Builds SQL query text for a report and returns it without running it. getekycreports picks a
' query shape from the angle selection and appends filter clauses for firm, submit-date range,
' request status and client code. BuildInListValues turns a comma-separated status list into
' IN-list literals. When gcKSINSQL is "N", the finished text gets a random comment suffix, is
' logged, is passed through CommonCryptoEngine.EncryptSql and is logged again before it is
' returned.
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Returns SQL text, or encrypted SQL text when gcKSINSQL is "N". Empty string arguments for
    ''' firm, status or client code add no filter for that field.
    ''' </summary>
    Public Function getekycreports(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFirm As String _
                                   , ByVal tnDateselection As Integer, ByVal tcFromdate As String, ByVal tcTodate As String _
                                   , ByVal tcRequeststatus As String, ByVal tcClientcode As String, ByVal gcKSINSQL As String) As String
        Dim lcsql As String = ""
        Dim lcsubsql As String = ""
        Dim lccommonsql As String = ""
        Dim lcdtcloperationsql As New DataTable
        ' Any angle value other than 1 or 2 leaves lcsql empty, so only the optional suffix and
        ' encryption step touches it.
        Select Case tnAngleselection
            Case 1

                ' Two passes build one nested query. Pass 0 fills lccommonsql, and pass 1 embeds
                ' it, so the order of the passes cannot be swapped.
                For lnCntFrmTest As Integer = 0 To 1
                    lcsql = ""
                    lcsubsql = ""
                    ' On pass 0, lccommonsql accumulates the four resource fragments and then
                    ' receives this pass's filters at the end of the loop body.
                    If lnCntFrmTest = 0 Then
                        lccommonsql += StringResources.ReadString(493735)
                        lccommonsql += StringResources.ReadString(493812)
                        lccommonsql += StringResources.ReadString(493867)
                        lccommonsql += StringResources.ReadString(493932)
                    Else
                        ' Pass 1 starts the outer query fresh and wraps getcommondetailsquery's
                        ' output for the completed lccommonsql after FROM.
                        lcsql = StringResources.ReadString(494066)
                        lcsql += StringResources.ReadString(494109)
                        lcsql += StringResources.ReadString(494303)
                        lcsql += StringResources.ReadString(494471)
                        lcsql += " FROM" & getcommondetailsquery(False, lccommonsql, False) & vbCrLf
                        lcsql += StringResources.ReadString(494621)
                        lcsql += StringResources.ReadString(494732)
                        lcsql += StringResources.ReadString(494851)
                        lcsql += StringResources.ReadString(494978)
                        lcsql += StringResources.ReadString(495077)
                        lcsql += StringResources.ReadString(495184)
                        lcsql += StringResources.ReadString(495380)
                        lcsql += StringResources.ReadString(495590)
                        lcsql += StringResources.ReadString(495816)
                        lcsql += StringResources.ReadString(496056)
                        lcsql += StringResources.ReadString(496280)
                        lcsql += StringResources.ReadString(496510)
                        lcsql += StringResources.ReadString(496736)
                        lcsql += StringResources.ReadString(497034)
                        lcsql += StringResources.ReadString(497414)
                        lcsql += StringResources.ReadString(497652)
                        lcsql += StringResources.ReadString(497709)
                        lcsql += StringResources.ReadString(497778)
                        lcsql += StringResources.ReadString(497918)
                        lcsql += StringResources.ReadString(497977)
                        lcsql += StringResources.ReadString(498096)
                        lcsql += StringResources.ReadString(498163)
                        lcsql += StringResources.ReadString(498293)
                        lcsql += StringResources.ReadString(498384)
                        lcsql += StringResources.ReadString(498592)
                        lcsql += StringResources.ReadString(498728)
                        lcsql += StringResources.ReadString(498833)
                        lcsql += StringResources.ReadString(498942)
                        lcsql += StringResources.ReadString(498728)
                        lcsql += StringResources.ReadString(499080)
                        lcsql += StringResources.ReadString(499252)
                        lcsql += StringResources.ReadString(499335)
                        lcsql += StringResources.ReadString(499440)
                        lcsql += StringResources.ReadString(499576)
                    End If

                    ' The filter text is rebuilt on each pass from the same unchanged arguments,
                    ' so the inner and outer queries get identical conditions.
                    lcsubsql += " AND DI.CCN_STATUSIND<>4 and DI.CCN_ACT<>1 "
                    If tcFirm <> "" Then
                        ' Single quotes in the firm code are doubled so the value stays inside the
                        ' quoted literal.
                        lcsubsql += " AND CQS.CQS_DEALERCODE='" & Replace(tcFirm, "'", "''") & "'"
                    End If
                    ' Only date selection 1 adds the range, and both ends are inclusive. The
                    ' strings are parsed as DD/MM/YYYY by TO_DATE.
                    If tnDateselection = 1 Then
                        lcsubsql += " AND CQS.CQS_MDS_SUBMITDT >=TO_DATE('" & Replace(tcFromdate, "'", "''") & "','DD/MM/YYYY')"
                        lcsubsql += " AND CQS.CQS_MDS_SUBMITDT <=TO_DATE('" & Replace(tcTodate, "'", "''") & "','DD/MM/YYYY') "
                    End If
                    If tcRequeststatus <> "" Then

                        ' The status list is trimmed and then converted item by item, so numeric
                        ' statuses stay unquoted and all other statuses become quoted literals.
                        Dim arrayCQS_REQUEST_STATUS As String = "AND CQS.CQS_REQUEST_STATUS in (" & BuildInListValues(tcRequeststatus.ToString().Trim()) & ")"
                        lcsubsql += arrayCQS_REQUEST_STATUS
                    End If

                    If tcClientcode <> "" Then
                        lcsubsql += " AND DI.CCN_BO_CUSTACNO='" & Replace(tcClientcode, "'", "''") & "'"
                    End If
                    ' Pass 0's filters go into the inner query. Pass 1's filters go into the outer
                    ' query, which is then closed with ") A" to match the wrapping subquery.
                    If lnCntFrmTest = 0 Then
                        lccommonsql += lcsubsql
                    Else
                        lcsql += lcsubsql
                        lcsql += " ) A"
                    End If
                Next
            Case 2

                ' Angle 2 is a fixed query from resource fragments, and none of the filter
                ' arguments are applied to it.
                lcsql += StringResources.ReadString(500303)
                lcsql += StringResources.ReadString(500621)
                lcsql += StringResources.ReadString(500933)
                lcsql += StringResources.ReadString(501301)
                lcsql += StringResources.ReadString(501621)
                lcsql += StringResources.ReadString(502005)
                lcsql += StringResources.ReadString(502387)
                lcsql += StringResources.ReadString(502777)
                lcsql += StringResources.ReadString(503187)
        End Select


        If gcKSINSQL = "N" Then

            ' The random value follows "--", so it becomes an SQL line comment that changes the
            ' text on each call without changing the query.
            _randomSuffix = Rnd()
            lcsql += "--" & _randomSuffix
            Logger.WriteLog(LogCategory.Others, "Query before Encryption " & " : " & lcsql)
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "L1")
            Logger.WriteLog(LogCategory.Others, "Query after Encryption " & " : " & lcsql)

        End If

        Return lcsql
    End Function

    ''' <summary>
    ''' Splits on commas and trims each item. For example, "1, 'A', x'y" becomes "1,'A','x''y'".
    ''' </summary>
    Private Function BuildInListValues(ByVal tcValues As String) As String
        Dim loItems As New System.Collections.Generic.List(Of String)
        For Each lcItem As String In tcValues.Split(","c)
            Dim lcValue As String = lcItem.Trim()
            Dim lnNumber As Long
            ' An item already wrapped in quotes with at least two characters has its outer quotes
            ' stripped, its inner quotes doubled and is then re-wrapped.
            If lcValue.Length >= 2 AndAlso lcValue.StartsWith("'") AndAlso lcValue.EndsWith("'") Then
                loItems.Add("'" & lcValue.Substring(1, lcValue.Length - 2).Replace("'", "''") & "'")
            ElseIf Long.TryParse(lcValue, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, lnNumber) Then
                loItems.Add(lnNumber.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Else
                loItems.Add("'" & lcValue.Replace("'", "''") & "'")
            End If
        Next
        ' The items are joined in their input order, and duplicates are kept.
        Return String.Join(",", loItems)
    End Function


End Class
