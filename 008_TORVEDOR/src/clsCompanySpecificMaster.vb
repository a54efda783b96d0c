' Builds SQL text for company-specific master lookups by joining text fragments read from
' StringResources, and runs no query itself. Each public function picks a statement with the
' numeric tnAngleselection and sometimes a tcoption string, then splices caller values in after
' doubling their apostrophes. Every function ends with the same step: when the optional gcksinsql
' equals a resource value, a random suffix is appended, the text is logged, encrypted with
' CommonCryptoEngine.EncryptSql and logged again. RandomNum is the only state kept between calls
' on one instance.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources

Public Class clsCompanySpecificMaster
    ''' <summary>
    ''' Overwritten by each call that takes the encryption path, so it holds only the suffix of the
    ''' most recent such call on this instance; calls that skip that path leave it unchanged.
    ''' </summary>
    Public RandomNum As String = ""
    ''' <summary>
    ''' Returns the category SQL for selector 1 or 2. Any other selector leaves the text empty, and
    ''' the encryption step still runs on that empty text when gcksinsql matches.
    ''' </summary>
    Public Function getAccCategoryMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCategoryCode As String, Optional ByVal gcksinsql As String = Nothing) As String
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSQL = StringResources.ReadString(53021)
                lcSQL += StringResources.ReadString(162532)
                lcSQL += StringResources.ReadString(162770)
                lcSQL += StringResources.ReadString(162994)
                lcSQL += StringResources.ReadString(163262)
                lcSQL += StringResources.ReadString(163512)
                ' In Visual Basic a Nothing string compares equal to "", so both Nothing and ""
                ' skip the code filter. A code of only spaces passes this test and is then trimmed
                ' to an empty value inside the filter.
                If Not tcCategoryCode = "" Then
                    ' The value is trimmed and each apostrophe is doubled before it sits between
                    ' the two fragments. For example, " AB'C " becomes AB''C. Resource 13870
                    ' closes every spliced value in this class except the one in
                    ' getSIPclientDetails case 6.
                    lcSQL += StringResources.ReadString(163557) & Replace(tcCategoryCode.Trim, "'", "''") & StringResources.ReadString(13870)
                End If
                ' Appended after the optional filter in every case, so the filter always falls
                ' before this closing fragment; reordering these lines would move the filter
                ' behind it.
                lcSQL += StringResources.ReadString(163654)

            Case 2
                lcSQL = ""
                lcSQL += StringResources.ReadString(163735)
                lcSQL += StringResources.ReadString(163929)
                lcSQL += StringResources.ReadString(163972)

        End Select
        ' Shared tail of every function. The suffix is appended before encryption, so the random
        ' number is part of the encrypted text. The first log call records the plain SQL and the
        ' second records the encrypted result.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd returns a Single of at least 0 and below 1, and CStr turns it into its text form
            ' for the suffix.
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            ' From here on the function returns the encrypted text rather than SQL, so callers
            ' that pass the matching gcksinsql receive ciphertext.
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function
    ''' <summary>
    ''' Declared without an As clause, so the return type is Object holding the string. Selectors 1
    ''' to 8 each build a different statement. Only case 2 reads tcAgentcode, case 6 reads only
    ''' tcpan and case 7 reads only tcstate.
    ''' </summary>
    Public Function getAgentMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcAgentcode As String, ByVal tcpan As String, ByVal tcstate As String, Optional ByVal gcksinsql As String = Nothing)
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSQL = ""
                lcSQL += StringResources.ReadString(164041)
                lcSQL += StringResources.ReadString(164173)

            Case 2

                lcSQL = ""
                lcSQL += StringResources.ReadString(164234)
                lcSQL += StringResources.ReadString(164502)
                lcSQL += StringResources.ReadString(164792)
                lcSQL += StringResources.ReadString(165078)
                lcSQL += StringResources.ReadString(165436)
                lcSQL += StringResources.ReadString(165802)
                lcSQL += StringResources.ReadString(166136)
                lcSQL += StringResources.ReadString(166470)
                lcSQL += StringResources.ReadString(166772)
                lcSQL += StringResources.ReadString(167066)
                lcSQL += StringResources.ReadString(167400)
                lcSQL += StringResources.ReadString(167782)
                lcSQL += StringResources.ReadString(168132)
                ' An empty or Nothing agent code leaves case 2 without the code filter, so that
                ' case then yields the unfiltered statement.
                If Not tcAgentcode = "" Then
                    lcSQL += StringResources.ReadString(168233) & Replace(tcAgentcode.Trim, "'", "''") & StringResources.ReadString(13870)
                End If

            Case 3
                ' lcSQL starts as String.Empty and is assigned nowhere before the Select, so +=
                ' here gives the same result as the plain assignment the other cases use.
                lcSQL += StringResources.ReadString(168300)
                lcSQL += StringResources.ReadString(168450)
                lcSQL += StringResources.ReadString(168588)

            Case 4
                lcSQL = ""
                lcSQL += StringResources.ReadString(168744)
                lcSQL += StringResources.ReadString(168900)
            Case 5
                lcSQL += StringResources.ReadString(169011)
                lcSQL += StringResources.ReadString(169175)
            Case 6
                lcSQL = ""
                ' tcpan.Trim is called without a check, so case 6 needs a non-Nothing tcpan or it
                ' throws NullReferenceException. An empty tcpan is still spliced in as an empty
                ' value.
                lcSQL += StringResources.ReadString(169274) & Replace(tcpan.Trim, "'", "''") & StringResources.ReadString(13870)
            Case 7
                lcSQL += StringResources.ReadString(169357)
                ' tcstate must be non-Nothing for the same reason. Unlike the agent code in case
                ' 2, an empty state is spliced in rather than dropped.
                lcSQL += StringResources.ReadString(169521) & Replace(tcstate.Trim, "'", "''") & StringResources.ReadString(13870)

            Case 8
                lcSQL = ""
                lcSQL += StringResources.ReadString(169659)
                lcSQL += StringResources.ReadString(169937)
                lcSQL += StringResources.ReadString(170241)
                lcSQL += StringResources.ReadString(170519)
                lcSQL += StringResources.ReadString(170875)

        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function
    ''' <summary>
    ''' Only selector 1 builds text. Any other value returns an empty string, or the encrypted
    ''' suffix alone when gcksinsql matches. The return type is Object.
    ''' </summary>
    Public Function getCDDDOcMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDoccode As String, Optional ByVal gcksinsql As String = Nothing)
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSQL = StringResources.ReadString(53021)
                lcSQL += StringResources.ReadString(170982)
                lcSQL += StringResources.ReadString(171174)
                If Not tcDoccode = "" Then
                    ' No Trim is applied here, unlike most other filters in this class, so leading
                    ' and trailing spaces in tcDoccode stay inside the compared value.
                    lcSQL += StringResources.ReadString(171217) & Replace(tcDoccode, "'", "''") & StringResources.ReadString(13870)
                End If

                lcSQL += StringResources.ReadString(171302)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function
    ''' <summary>
    ''' Returns Object. Cases 1 and 2 share the same eight-fragment prefix. Case 1 ends with its own
    ''' closing fragment, while case 2 ends with two filters. Cases 3 and 5 are single fragments,
    ''' and case 6 has no body.
    ''' </summary>
    Public Function getCipscorebranchmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcagecriteria As String, ByVal tcbranchcode As String, Optional ByVal gcksinsql As String = Nothing)
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSQL = StringResources.ReadString(53021)
                lcSQL += StringResources.ReadString(171371)
                lcSQL += StringResources.ReadString(171601)
                lcSQL += StringResources.ReadString(171799)
                lcSQL += StringResources.ReadString(171981)
                lcSQL += StringResources.ReadString(172163)
                lcSQL += StringResources.ReadString(172345)
                lcSQL += StringResources.ReadString(172468)
                lcSQL += StringResources.ReadString(172517)
            ' The prefix matches case 1 through resource 172468. Case 2 then replaces case 1's
            ' final fragment 172517 with the age and branch filters, so a change to the shared
            ' prefix must be made in both cases.
            Case 2
                lcSQL = StringResources.ReadString(53021)
                lcSQL += StringResources.ReadString(171371)
                lcSQL += StringResources.ReadString(171601)
                lcSQL += StringResources.ReadString(171799)
                lcSQL += StringResources.ReadString(171981)
                lcSQL += StringResources.ReadString(172163)
                lcSQL += StringResources.ReadString(172345)
                lcSQL += StringResources.ReadString(172468)
                ' Both filters are always added and both values are trimmed, so case 2 needs
                ' non-Nothing tcagecriteria and tcbranchcode. For example, " 30 " is spliced as
                ' 30.
                lcSQL += StringResources.ReadString(172598) & Replace(tcagecriteria.Trim, "'", "''") & StringResources.ReadString(13870)
                lcSQL += StringResources.ReadString(172695) & Replace(tcbranchcode.Trim, "'", "''") & StringResources.ReadString(13870)
            Case 3
                lcSQL = StringResources.ReadString(172786)
            Case 4
                lcSQL += StringResources.ReadString(173066)
                lcSQL += StringResources.ReadString(173214)

            Case 5
                lcSQL = StringResources.ReadString(173384)

            ' Case 6 leaves lcSQL empty, so it returns "" unless the encryption tail adds the
            ' suffix.
            Case 6
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function

    ''' <summary>
    ''' Selectors 1 to 5 build employee statements. tcempcode is optional in cases 1 and 4 but
    ''' always spliced in case 3, and tcpan is read only in case 4.
    ''' </summary>
    Public Function getEmployee(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcempcode As String, ByVal tcpan As String, Optional ByVal gcksinsql As String = Nothing) As String
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSQL = ""
                lcSQL += StringResources.ReadString(173503)
                lcSQL += StringResources.ReadString(173592)
                lcSQL += StringResources.ReadString(173677)
                lcSQL += StringResources.ReadString(173760)
                lcSQL += StringResources.ReadString(173847)
                lcSQL += StringResources.ReadString(173908)
                lcSQL += StringResources.ReadString(173999)
                lcSQL += StringResources.ReadString(174094)
                lcSQL += StringResources.ReadString(174179)
                lcSQL += StringResources.ReadString(174266)
                lcSQL += StringResources.ReadString(174369)
                lcSQL += StringResources.ReadString(174474)
                lcSQL += StringResources.ReadString(174579)
                lcSQL += StringResources.ReadString(174668)
                lcSQL += StringResources.ReadString(174757)
                lcSQL += StringResources.ReadString(174858)
                lcSQL += StringResources.ReadString(174953)
                ' A Nothing or empty employee code drops the filter from case 1, and the closing
                ' fragment 175095 is appended either way.
                If Not tcempcode = "" Then
                    lcSQL += StringResources.ReadString(175018) & Replace(tcempcode, "'", "''") & StringResources.ReadString(13870)
                End If
                lcSQL += StringResources.ReadString(175095)

            Case 2
                lcSQL = ""
                lcSQL += StringResources.ReadString(175158)
                lcSQL += StringResources.ReadString(175257)

            Case 3
                ' No emptiness check here, so an empty tcempcode is spliced in as an empty quoted
                ' value instead of dropping the filter. The value is not trimmed.
                lcSQL = StringResources.ReadString(175405) & Replace(tcempcode, "'", "''") & StringResources.ReadString(13870)

            Case 4
                lcSQL = ""
                ' The PAN filter is always present. The employee-code clause is added only for a
                ' non-empty code. For example, pan AB'1 with code E1 gives AB''1 and then E1 in
                ' that order.
                lcSQL += StringResources.ReadString(175591) & Replace(tcpan, "'", "''") & StringResources.ReadString(13870)
                If Not tcempcode = "" Then
                    lcSQL += StringResources.ReadString(175789) & Replace(tcempcode, "'", "''") & StringResources.ReadString(13870)
                End If
            Case 5
                ' += on the still-empty lcSQL, so this behaves as an assignment.
                lcSQL += StringResources.ReadString(175852)
                lcSQL += StringResources.ReadString(176030)
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function
    ''' <summary>
    ''' Chooses one of six fixed statements by tcoption under selector 1 and reads no other caller
    ''' value. Each statement is its own opening fragment, the shared fragment 176368 and its own
    ''' closing fragment.
    ''' </summary>
    Public Function getaddbulkmasters(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcoption As String, Optional ByVal gcksinsql As String = Nothing) As String
        Dim lcSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' tcoption is compared exactly, and case matters under the default Option Compare
                ' Binary. An option that matches none of the six resource texts leaves lcSQL
                ' empty.
                If tcoption = StringResources.ReadString(176137) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(176152)
                    lcSQL += StringResources.ReadString(176368)
                    lcSQL += StringResources.ReadString(176383)
                ElseIf tcoption = StringResources.ReadString(176593) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(176608)
                    ' Fragment 176368 sits in the middle of all six options, so editing that
                    ' resource changes every statement this method builds.
                    lcSQL += StringResources.ReadString(176368)
                    lcSQL += StringResources.ReadString(176834)
                ElseIf tcoption = StringResources.ReadString(177044) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(177061)
                    lcSQL += StringResources.ReadString(176368)
                    lcSQL += StringResources.ReadString(177277)
                ElseIf tcoption = StringResources.ReadString(177493) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(177514)
                    lcSQL += StringResources.ReadString(176368)
                    lcSQL += StringResources.ReadString(177738)
                ElseIf tcoption = StringResources.ReadString(177966) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(177993)
                    lcSQL += StringResources.ReadString(176368)
                    lcSQL += StringResources.ReadString(178375)
                ElseIf tcoption = StringResources.ReadString(178621) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(178646)
                    lcSQL += StringResources.ReadString(176368)
                    lcSQL += StringResources.ReadString(178938)
                End If
            ' Selector 2 has no body and returns empty text, or only the encrypted suffix.
            Case 2

        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function

    ''' <summary>
    ''' Works like getaddbulkmasters with three options under selector 1. Each option has three
    ''' fragments of its own, with none shared, and an unmatched option or selector yields empty
    ''' text.
    ''' </summary>
    Public Function getutiusrgroupverify(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcoption As String, Optional ByVal gcksinsql As String = Nothing) As String
        Dim lcSQL As String = String.Empty
        Select Case tnAngleselection
            Case 1

                ' The ElseIf chain stops at the first match, so if two option resources held the
                ' same text, only the first branch could be reached.
                If tcoption = StringResources.ReadString(179220) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(179231)
                    lcSQL += StringResources.ReadString(179397)
                    lcSQL += StringResources.ReadString(179436)
                ElseIf tcoption = StringResources.ReadString(179503) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(179512)
                    lcSQL += StringResources.ReadString(179658)
                    lcSQL += StringResources.ReadString(179695)
                ElseIf tcoption = StringResources.ReadString(179760) Then
                    lcSQL = ""
                    lcSQL += StringResources.ReadString(179775)
                    lcSQL += StringResources.ReadString(179939)
                    lcSQL += StringResources.ReadString(179988)
                End If


        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function
    ''' <summary>
    ''' Selectors 1 to 9 build SIP statements. Only cases 3 and 4 use tcSIPRefNo and only case 6
    ''' uses tcUCCcode, and several cases share fragment runs.
    ''' </summary>
    Public Function getSIPclientDetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcSIPRefNo As String, ByVal tcUCCcode As String, Optional ByVal gcksinsql As String = Nothing) As String
        Dim lcSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                lcSQL = StringResources.ReadString(180065)
            Case 2
                lcSQL = StringResources.ReadString(180174)
                lcSQL += StringResources.ReadString(180400)
                lcSQL += StringResources.ReadString(180618)
                lcSQL += StringResources.ReadString(180846)
                lcSQL += StringResources.ReadString(180893)
            Case 3
                lcSQL = StringResources.ReadString(53021)
                lcSQL += StringResources.ReadString(180920)
                lcSQL += StringResources.ReadString(181248)
                lcSQL += StringResources.ReadString(181454)
                lcSQL += StringResources.ReadString(181672)
                lcSQL += StringResources.ReadString(181850)
                lcSQL += StringResources.ReadString(182060)
                lcSQL += StringResources.ReadString(182262)
                lcSQL += StringResources.ReadString(182337)
                ' Cases 3 and 4 both end with fragment 182337 and then the trimmed reference
                ' filter, so tcSIPRefNo must be non-Nothing for either case.
                lcSQL += StringResources.ReadString(182382) & Replace(tcSIPRefNo.Trim, "'", "''") & StringResources.ReadString(13870)

            Case 4
                lcSQL = ""
                lcSQL += StringResources.ReadString(182471)
                lcSQL += StringResources.ReadString(182683)
                ' This ending matches case 3, so the two statements differ only in the fragments
                ' that come before it.
                lcSQL += StringResources.ReadString(182337)
                lcSQL += StringResources.ReadString(182382) & Replace(tcSIPRefNo.Trim, "'", "''") & StringResources.ReadString(13870)

            Case 5
                ' lcSQL is still empty on entry to this case, so += starts a fresh statement.
                lcSQL += StringResources.ReadString(182782)
                lcSQL += StringResources.ReadString(182879)
                lcSQL += StringResources.ReadString(182978)
                lcSQL += StringResources.ReadString(183065)
                lcSQL += StringResources.ReadString(183186)
                lcSQL += StringResources.ReadString(183281)
                lcSQL += StringResources.ReadString(183368)
                lcSQL += StringResources.ReadString(183514)
                lcSQL += StringResources.ReadString(183672)
                lcSQL += StringResources.ReadString(183828)
            Case 6
                lcSQL = ""
                lcSQL += StringResources.ReadString(183988)
                lcSQL += StringResources.ReadString(184198)
                ' Cases 5 and 6 share the four fragments 183368 to 183828. Case 6 puts its own two
                ' opening fragments before them and the UCC filter after them.
                lcSQL += StringResources.ReadString(183368)
                lcSQL += StringResources.ReadString(183514)
                lcSQL += StringResources.ReadString(183672)
                lcSQL += StringResources.ReadString(183828)
                ' Closed with resource 751 instead of 13870, and the value is not trimmed, so
                ' spaces around tcUCCcode are kept.
                lcSQL += StringResources.ReadString(184372) & Replace(tcUCCcode, "'", "''") & StringResources.ReadString(751)

            Case 7
                ' Cases 7 and 8 also append to the empty starting text and read no caller value.
                lcSQL += StringResources.ReadString(184437)
                lcSQL += StringResources.ReadString(184502)
                lcSQL += StringResources.ReadString(184589)
                lcSQL += StringResources.ReadString(184676)

            Case 8
                lcSQL += StringResources.ReadString(184763)
                lcSQL += StringResources.ReadString(184866)
                lcSQL += StringResources.ReadString(184933)

            Case 9
                ' Case 9 is a fixed three-fragment statement. Like the other cases, it passes
                ' through the shared encryption tail below when gcksinsql matches.
                lcSQL = StringResources.ReadString(184980)
                lcSQL += StringResources.ReadString(185071)
                lcSQL += StringResources.ReadString(185106)
        End Select

        ' The same tail as the other functions, so each call that takes it replaces RandomNum on
        ' this instance.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSQL += StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcSQL)
        End If
        Return lcSQL
    End Function
End Class
