' Builds a SQL query as text for one of several lookups, picked by tnAngleselection and, for
' selection 5, by tnboLoginType. Each query is put together from fixed fragments read from
' StringResources by numeric key, with the caller's username, user code, branch code or firm
' placed between them. The method only builds and returns the text; it does not run it. When
' gcKSINSQL equals a stored resource value, the text gets a random suffix, is logged, is passed
' through CommonCryptoEngine.EncryptSql, and the result is returned instead.
Imports CCMService.Common
Imports Resources
Partial Public Class clsMasterother

#Region "Declaration"

#End Region

#Region "Function"
    ''' <summary>
    ''' Returns the query text for the selection given. Any tnAngleselection outside 1 to 6, or any
    ''' tnboLoginType outside 1 to 11 under selection 5, leaves the result as String.Empty, and the
    ''' gcKSINSQL step below can still add to it. The loclsconnect argument is not read anywhere in
    ''' this method.
    ''' </summary>
    Public Function getBranchActivation(loclsconnect As clsconnection, tnAngleselection As Integer, _
                       tcUsername As String, tcUserCode As String, tcBranchCode As String, _
                       tnboLoginType As Integer, firm As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starts empty, so a selection that matches no case still returns a defined string rather
        ' than Nothing.
        Dim lcquery As String = String.Empty
        ' The three user-supplied values pass through EscapeSqlLiteral once, before any branch, so
        ' every case below gets the escaped forms; firm is placed into the text exactly as
        ' received.
        tcUsername = EscapeSqlLiteral(tcUsername)
        tcUserCode = EscapeSqlLiteral(tcUserCode)
        tcBranchCode = EscapeSqlLiteral(tcBranchCode)
        ' Each case resets lcquery first, so nothing from an earlier state carries into the chosen
        ' query.
        Select Case tnAngleselection
            Case 1
                lcquery = ""
                lcquery = StringResources.ReadString(2351692)
                ' The username clause is added only if the value is not blank after Trim, but the
                ' untrimmed value is what goes into the text. If both username and user code are
                ' blank, the result is just the base fragment from key 2351692.
                If tcUsername.Trim <> String.Empty Then
                    lcquery = lcquery & StringResources.ReadString(2351783) & tcUsername & StringResources.ReadString(751)
                End If
                ' The user-code clause is checked on its own, so either filter, both, or neither
                ' may appear.
                If tcUserCode.Trim <> String.Empty Then
                    lcquery = lcquery & StringResources.ReadString(2351820) & tcUserCode & StringResources.ReadString(13870)
                End If
            Case 2
                lcquery = ""
                lcquery = StringResources.ReadString(2351869)
                ' Unlike selection 1, the username clause is always added here, even when
                ' tcUsername is blank.
                lcquery = lcquery & StringResources.ReadString(2352129) & tcUsername & StringResources.ReadString(751)
            Case 3
                lcquery = ""
                lcquery += StringResources.ReadString(2352214)
                ' Only the branch code is used, and it is trimmed before insertion, so " B01 "
                ' goes into the text as "B01".
                lcquery = lcquery & StringResources.ReadString(2352416) & tcBranchCode.Trim & StringResources.ReadString(13870)
            Case 4
                lcquery = ""
                lcquery += StringResources.ReadString(2352513)
                ' Both user code and branch code go in untrimmed, each between its own key
                ' fragment, with key 13870 closing the clause.
                lcquery = lcquery & StringResources.ReadString(2352626) & tcUserCode & StringResources.ReadString(2352661) & tcBranchCode & StringResources.ReadString(13870)
            Case 5
                ' Login types 1 to 6 share one shape: three fixed fragments, a username clause
                ' opened by key 2353244 and closed by key 13870, two more fragments, a firm clause
                ' closed by key 41541, and a final fragment. Only the key numbers differ between
                ' these types.
                Select Case tnboLoginType
                    Case 1
                        lcquery = ""
                        lcquery += StringResources.ReadString(2352704)
                        lcquery += StringResources.ReadString(2352904)
                        lcquery += StringResources.ReadString(2353098)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2353277)
                        lcquery += StringResources.ReadString(2353509)
                        lcquery = lcquery & StringResources.ReadString(2353592) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2353689)
                    Case 2
                        lcquery = ""
                        lcquery += StringResources.ReadString(2353931)
                        lcquery += StringResources.ReadString(2354119)
                        lcquery += StringResources.ReadString(2354301)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2354435)
                        lcquery += StringResources.ReadString(2354655)
                        lcquery = lcquery & StringResources.ReadString(2354726) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2354811)
                    Case 3
                        lcquery = ""
                        lcquery += StringResources.ReadString(2355053)
                        lcquery += StringResources.ReadString(2355225)
                        lcquery += StringResources.ReadString(2355405)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2355522)
                        lcquery += StringResources.ReadString(2355738)
                        lcquery = lcquery & StringResources.ReadString(2355807) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2355888)
                    Case 4
                        lcquery = ""
                        lcquery += StringResources.ReadString(2356134)
                        lcquery += StringResources.ReadString(2356294)
                        lcquery += StringResources.ReadString(2356452)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2356547)
                        lcquery += StringResources.ReadString(2356739)
                        lcquery = lcquery & StringResources.ReadString(2356786) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2356845)
                    Case 5
                        lcquery = ""
                        lcquery += StringResources.ReadString(2357079)
                        lcquery += StringResources.ReadString(2357245)
                        lcquery += StringResources.ReadString(2357409)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2357510)
                        lcquery += StringResources.ReadString(2357714)
                        lcquery = lcquery & StringResources.ReadString(2357767) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2357832)
                    Case 6
                        lcquery = ""
                        lcquery += StringResources.ReadString(2358080)
                        lcquery += StringResources.ReadString(2358276)
                        lcquery += StringResources.ReadString(2358452)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2358584)
                        lcquery += StringResources.ReadString(2358848)
                        lcquery = lcquery & StringResources.ReadString(2358913) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2358992)
                    ' Type 7 places the username twice, once through key 2353244 and again between
                    ' keys 2360648 and 384601, and then adds a firm clause.
                    Case 7
                        lcquery = ""
                        lcquery += StringResources.ReadString(2359254)
                        lcquery += StringResources.ReadString(2359454)
                        lcquery += StringResources.ReadString(2359650)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2359777)
                        lcquery += StringResources.ReadString(2360003)
                        lcquery += StringResources.ReadString(2360325)
                        lcquery += StringResources.ReadString(2360531)
                        lcquery = lcquery & StringResources.ReadString(2360648) & tcUsername & StringResources.ReadString(384601)
                        lcquery += StringResources.ReadString(2360717)
                        lcquery += StringResources.ReadString(2360913)
                        lcquery = lcquery & StringResources.ReadString(2360974) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2361047)
                    ' Type 8 repeats the first six fragments of type 7, with the same keys and the
                    ' same username clause, but ends with its own two fragments and uses neither
                    ' the second username clause nor firm.
                    Case 8
                        lcquery = ""
                        lcquery += StringResources.ReadString(2359254)
                        lcquery += StringResources.ReadString(2359454)
                        lcquery += StringResources.ReadString(2359650)
                        lcquery = lcquery & StringResources.ReadString(2353244) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2359777)
                        lcquery += StringResources.ReadString(2360003)
                        lcquery += StringResources.ReadString(2361241)
                        lcquery += StringResources.ReadString(2361445)
                    ' Type 9 opens with a username clause and a firm clause. Each of the five
                    ' blocks that start with the key 2362242 fragment then adds a fragment, a firm
                    ' clause, and a clause holding both username and firm. The username-and-firm
                    ' clauses differ only in their opening and closing keys.
                    Case 9
                        lcquery = ""
                        lcquery += StringResources.ReadString(2361645)
                        lcquery += StringResources.ReadString(2362081)
                        lcquery = lcquery & StringResources.ReadString(2362138) & tcUsername & StringResources.ReadString(13870)
                        lcquery = lcquery & StringResources.ReadString(2362165) & firm & StringResources.ReadString(41541)
                        lcquery += StringResources.ReadString(2362242)
                        lcquery += StringResources.ReadString(2362263)
                        lcquery = lcquery & StringResources.ReadString(2362579) & firm & StringResources.ReadString(41541)
                        lcquery = lcquery & StringResources.ReadString(2362648) & tcUsername & StringResources.ReadString(2362862) & firm & StringResources.ReadString(2362907)
                        lcquery += StringResources.ReadString(2362242)
                        lcquery += StringResources.ReadString(2362966)
                        lcquery = lcquery & StringResources.ReadString(2363284) & firm & StringResources.ReadString(41541)
                        lcquery = lcquery & StringResources.ReadString(2362648) & tcUsername & StringResources.ReadString(2362862) & firm & StringResources.ReadString(2363353)
                        lcquery += StringResources.ReadString(2362242)
                        lcquery += StringResources.ReadString(2363414)
                        lcquery = lcquery & StringResources.ReadString(2363784) & firm & StringResources.ReadString(41541)
                        lcquery = lcquery & StringResources.ReadString(2362648) & tcUsername & StringResources.ReadString(2362862) & firm & StringResources.ReadString(2363871)
                        lcquery += StringResources.ReadString(2362242)
                        lcquery += StringResources.ReadString(2363932)
                        lcquery = lcquery & StringResources.ReadString(2364368) & firm & StringResources.ReadString(41541)
                        lcquery = lcquery & StringResources.ReadString(2364475) & tcUsername & StringResources.ReadString(2362862) & firm & StringResources.ReadString(2364691)
                        lcquery += StringResources.ReadString(2362242)
                        lcquery += StringResources.ReadString(2364760)
                        lcquery = lcquery & StringResources.ReadString(2365186) & firm & StringResources.ReadString(41541)
                        lcquery = lcquery & StringResources.ReadString(2365287) & tcUsername & StringResources.ReadString(2362862) & firm & StringResources.ReadString(2365507)
                    ' Type 10 places the username twice and no firm. It reuses fragment keys
                    ' 2366367 and 2366986, which type 11 also uses.
                    Case 10
                        lcquery = ""
                        lcquery += StringResources.ReadString(2365578)
                        lcquery += StringResources.ReadString(2366056)
                        lcquery += StringResources.ReadString(2366169)
                        lcquery += StringResources.ReadString(2366296)
                        lcquery += StringResources.ReadString(2366367)
                        lcquery = lcquery & StringResources.ReadString(2366490) & tcUsername & StringResources.ReadString(13870)
                        lcquery += StringResources.ReadString(2366561)
                        lcquery += StringResources.ReadString(2366913)
                        lcquery += StringResources.ReadString(2366986)
                        lcquery += StringResources.ReadString(2366367)
                        lcquery = lcquery & StringResources.ReadString(2367061) & tcUsername & StringResources.ReadString(384601)
                    ' Type 11 takes no caller values at all, so its text is the same on every
                    ' call.
                    Case 11
                        lcquery = ""
                        lcquery += StringResources.ReadString(2367341)
                        lcquery += StringResources.ReadString(2367671)
                        lcquery += StringResources.ReadString(2366986)
                        lcquery += StringResources.ReadString(2366367)
                End Select
            ' Selection 6 is four fixed fragments with no inputs.
            Case 6
                lcquery = ""
                lcquery += StringResources.ReadString(2367744)
                lcquery += StringResources.ReadString(2367817)
                lcquery += StringResources.ReadString(2367880)
                lcquery += StringResources.ReadString(2367945)
        End Select
        ' This block runs only when the caller's gcKSINSQL equals the text stored under key 2143.
        ' Otherwise the plain query is returned unchanged.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1. RandomNum is a member defined
            ' outside this method, and it keeps the last value after the call.
            RandomNum = Rnd()
            ' The random value is turned into text by & and added after fragment 2146, so two
            ' calls with the same inputs give different query text before transformation.
            lcquery = lcquery & StringResources.ReadString(2146) & RandomNum
            ' Logging happens before the transformation, so the log holds the readable query with
            ' its suffix.
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcquery)
            ' The query is replaced by the result of EncryptSql, keyed by the resource at 2184.
            ' The second log line records this transformed form.
            lcquery = CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcquery)
        End If
        ' Callers get plain query text, or the transformed form when the gcKSINSQL branch ran, so
        ' they must know which one they asked for.
        Return lcquery
    End Function
#End Region

End Class
