' Builds one text command, picked by a numeric selector, by joining fixed fragments read through
' StringResources.ReadString and placing caller values between them. Each Select Case branch
' starts from an empty or freshly assigned buffer, so the branches share no text except fragments
' that happen to be reused. Some values pass through the private EscapeSqlLiteral helper first,
' which doubles apostrophes, and the rest are inserted exactly as given. After the Select, an
' optional step appends a random suffix, logs the plain text, encrypts it with
' CommonCryptoEngine.EncryptSql and logs the encrypted result. The method returns the text and
' does not run it.
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother

    ''' <summary>
    ''' Returns the text for selector tnAngleselection, using only the parameters that branch reads.
    ''' A selector outside 1 to 32 matches no Case, so the buffer stays String.Empty and that empty
    ''' text still goes through the optional suffix and encryption step below. gcksinsql defaults to
    ''' Nothing, and only its comparison further down decides whether the result is encrypted.
    ''' </summary>
    Public Function getInstitutionalClientMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tccomclnumber As String, ByVal Firm As String, ByVal tcLDowncode As String, ByVal tcTerminalID As String, ByVal tcState As String, ByVal tcPin As String, ByVal tcCity As String, ByVal tCBranchcode As String, ByVal tcCompanyinfo As String, ByVal tccliententrythruinward As String, Optional ByVal gcksinsql As String = Nothing) As String

        ' Starting from String.Empty matters for branch 21, which appends with += without
        ' resetting the buffer first.
        Dim strBuffer As String = String.Empty
        ' Every branch builds its text only from fragments and parameters, so the same inputs
        ' always give the same text until the optional random suffix is added.
        Select Case tnAngleselection
            ' Branch 1 joins ten fixed fragments and inserts no caller value. Branch 12 reuses
            ' most of them, so a change to a shared fragment affects both branches.
            Case 1
                strBuffer = ""
                strBuffer += StringResources.ReadString(2321692)
                strBuffer += StringResources.ReadString(2321898)
                strBuffer += StringResources.ReadString(2322080)
                strBuffer += StringResources.ReadString(2322181)
                strBuffer += StringResources.ReadString(2322527)
                strBuffer += StringResources.ReadString(2322703)
                strBuffer += StringResources.ReadString(1670318)
                strBuffer += StringResources.ReadString(2322835)
                strBuffer += StringResources.ReadString(2322987)
                strBuffer += StringResources.ReadString(2323139)
            ' Branch 2 inserts only the client code, escaped, near the end. For example, the code
            ' O'Neil is inserted as O''Neil.
            Case 2
                strBuffer = ""
                strBuffer += StringResources.ReadString(2323391)
                strBuffer += StringResources.ReadString(2323474)
                strBuffer += StringResources.ReadString(2323527)
                strBuffer += StringResources.ReadString(2323582)
                strBuffer += StringResources.ReadString(2323639)
                strBuffer += StringResources.ReadString(2324269)
                strBuffer += StringResources.ReadString(2324447)
                strBuffer += StringResources.ReadString(2324520)
                strBuffer += StringResources.ReadString(1676212)
                strBuffer += StringResources.ReadString(2324688)
                strBuffer += StringResources.ReadString(2324844)
                strBuffer += StringResources.ReadString(2324978)
                ' Fragment 13870 follows an inserted value in many branches, so editing that one
                ' resource changes the closing text of all of them.
                strBuffer = strBuffer & StringResources.ReadString(2309196) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(13870)
            ' Branch 3 inserts tccomclnumber unescaped in the middle and then appends four more
            ' fixed fragments.
            Case 3
                strBuffer = ""
                strBuffer += StringResources.ReadString(2325110)
                strBuffer += StringResources.ReadString(2325448)
                strBuffer += StringResources.ReadString(2325710)
                strBuffer += StringResources.ReadString(2326016)
                strBuffer += StringResources.ReadString(2326292)
                strBuffer += StringResources.ReadString(2326518)
                strBuffer += StringResources.ReadString(2326702)
                strBuffer += StringResources.ReadString(2327216)
                strBuffer += StringResources.ReadString(2327900)
                strBuffer += StringResources.ReadString(2328082)
                ' Fragment 53021, not 13870, follows tccomclnumber here and in branches 7, 9, 10,
                ' 11, 14 and 23.
                strBuffer = strBuffer & StringResources.ReadString(2328226) & tccomclnumber & StringResources.ReadString(53021)
                strBuffer += StringResources.ReadString(2328311)
                strBuffer += StringResources.ReadString(2328459)
                strBuffer += StringResources.ReadString(2328611)
                strBuffer += StringResources.ReadString(2328765)
            ' Branches 4, 5 and 6 insert only Firm, exactly as given and without trimming.
            Case 4
                strBuffer = ""
                strBuffer += StringResources.ReadString(2328897)
                strBuffer += StringResources.ReadString(2329049)
                strBuffer += StringResources.ReadString(2329181)
                strBuffer += StringResources.ReadString(2329351)
                strBuffer += StringResources.ReadString(2329472)
                strBuffer = strBuffer & StringResources.ReadString(2330036) & Firm & StringResources.ReadString(13870)
            ' In branch 5, Firm is followed by fragment 2331052 rather than 13870, and then by one
            ' more fixed fragment.
            Case 5
                strBuffer = ""
                strBuffer += StringResources.ReadString(2330155)
                strBuffer += StringResources.ReadString(2330533)
                strBuffer = strBuffer & StringResources.ReadString(2330981) & Firm & StringResources.ReadString(2331052)
                strBuffer += StringResources.ReadString(2331282)
            ' Branch 6 uses the same three fragments around Firm that branch 11 repeats, so the
            ' two branches must be kept in step when either changes.
            Case 6
                strBuffer = ""
                strBuffer += StringResources.ReadString(2331341)
                strBuffer += StringResources.ReadString(2331661)
                strBuffer += StringResources.ReadString(2331722)
                strBuffer = strBuffer & StringResources.ReadString(2331805) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2331902)
            ' Branch 7 is the longest. Dozens of fixed fragments surround a single tccomclnumber
            ' insertion, and Firm comes last, followed by fragment 253554.
            Case 7
                strBuffer = ""
                strBuffer += StringResources.ReadString(2332001)
                strBuffer += StringResources.ReadString(2323582)
                strBuffer += StringResources.ReadString(2332086)
                strBuffer += StringResources.ReadString(2332157)
                strBuffer += StringResources.ReadString(2332214)
                strBuffer += StringResources.ReadString(2332281)
                strBuffer += StringResources.ReadString(2332354)
                strBuffer += StringResources.ReadString(2332427)
                strBuffer += StringResources.ReadString(2332500)
                strBuffer += StringResources.ReadString(2332567)
                strBuffer += StringResources.ReadString(2332638)
                strBuffer += StringResources.ReadString(2332709)
                strBuffer += StringResources.ReadString(2332780)
                strBuffer += StringResources.ReadString(2332845)
                strBuffer += StringResources.ReadString(2332906)
                strBuffer += StringResources.ReadString(2332979)
                strBuffer += StringResources.ReadString(2333052)
                strBuffer += StringResources.ReadString(2333125)
                strBuffer += StringResources.ReadString(2333198)
                strBuffer += StringResources.ReadString(2333271)
                strBuffer += StringResources.ReadString(2333344)
                strBuffer += StringResources.ReadString(2333417)
                strBuffer += StringResources.ReadString(2333490)
                strBuffer += StringResources.ReadString(2333563)
                strBuffer += StringResources.ReadString(2333640)
                strBuffer += StringResources.ReadString(2333715)
                strBuffer += StringResources.ReadString(2333788)
                strBuffer += StringResources.ReadString(2333865)
                strBuffer += StringResources.ReadString(2333942)
                strBuffer += StringResources.ReadString(2334019)
                strBuffer += StringResources.ReadString(2334096)
                strBuffer += StringResources.ReadString(2334161)
                strBuffer += StringResources.ReadString(2334244)
                strBuffer += StringResources.ReadString(2334321)
                strBuffer += StringResources.ReadString(2334398)
                strBuffer += StringResources.ReadString(2334475)
                strBuffer += StringResources.ReadString(2334550)
                strBuffer += StringResources.ReadString(2334627)
                strBuffer += StringResources.ReadString(2334716)
                strBuffer += StringResources.ReadString(2334797)
                strBuffer += StringResources.ReadString(2334872)
                strBuffer += StringResources.ReadString(2334933)
                strBuffer += StringResources.ReadString(2335119)
                strBuffer += StringResources.ReadString(2335210)
                strBuffer += StringResources.ReadString(2335283)
                strBuffer += StringResources.ReadString(2335354)
                strBuffer += StringResources.ReadString(2335423)
                strBuffer += StringResources.ReadString(2335494)
                strBuffer += StringResources.ReadString(2335557)
                strBuffer += StringResources.ReadString(2335620)
                strBuffer += StringResources.ReadString(2335689)
                strBuffer += StringResources.ReadString(2335764)
                strBuffer += StringResources.ReadString(2335837)
                strBuffer += StringResources.ReadString(2335922)
                strBuffer += StringResources.ReadString(2335991)
                strBuffer += StringResources.ReadString(2336062)
                strBuffer += StringResources.ReadString(2336133)
                strBuffer += StringResources.ReadString(2336315)
                strBuffer += StringResources.ReadString(2336384)
                strBuffer += StringResources.ReadString(2336433)
                strBuffer += StringResources.ReadString(2336462)
                strBuffer += StringResources.ReadString(2308757)
                strBuffer += StringResources.ReadString(2336501)
                strBuffer += StringResources.ReadString(2336538)
                strBuffer += StringResources.ReadString(382760)
                strBuffer += StringResources.ReadString(382723)
                strBuffer += StringResources.ReadString(2336575)
                strBuffer += StringResources.ReadString(2336610)
                ' This is the only caller value inside branch 7's fixed body. Everything before it
                ' and after it, up to the Firm line, is constant.
                strBuffer = strBuffer & StringResources.ReadString(2336655) & tccomclnumber & StringResources.ReadString(53021)
                strBuffer += StringResources.ReadString(1633795)
                strBuffer += StringResources.ReadString(2336744)
                strBuffer += StringResources.ReadString(2336898)
                strBuffer += StringResources.ReadString(2337046)
                strBuffer += StringResources.ReadString(2337196)
                strBuffer += StringResources.ReadString(2337346)
                strBuffer += StringResources.ReadString(2337496)
                strBuffer += StringResources.ReadString(2337650)
                strBuffer += StringResources.ReadString(2337798)
                strBuffer += StringResources.ReadString(2337958)
                strBuffer += StringResources.ReadString(2338085)
                ' Fragment 253554 also ends the client-code insertion in branches 16 and 17.
                strBuffer = strBuffer & StringResources.ReadString(2338217) & Firm & StringResources.ReadString(253554)
            ' Branch 8 inserts tcLDowncode and then Firm, each followed by fragment 13870.
            Case 8
                strBuffer = ""
                strBuffer += StringResources.ReadString(2338288)
                strBuffer = strBuffer & StringResources.ReadString(2338369) & tcLDowncode & StringResources.ReadString(13870)
                strBuffer = strBuffer & StringResources.ReadString(2338420) & Firm & StringResources.ReadString(13870)
            ' Branch 9 inserts tccomclnumber and Firm several times. Each one sits between fixed
            ' fragments, so their order across the branch must be kept.
            Case 9
                strBuffer = ""
                strBuffer += StringResources.ReadString(2338471)
                strBuffer += StringResources.ReadString(2338689)
                strBuffer += StringResources.ReadString(2338909)
                strBuffer += StringResources.ReadString(2339165)
                strBuffer += StringResources.ReadString(2339375)
                strBuffer += StringResources.ReadString(2339835)
                strBuffer = strBuffer & StringResources.ReadString(2340459) & tccomclnumber & StringResources.ReadString(53021)
                strBuffer = strBuffer & StringResources.ReadString(2340566) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2340651)
                strBuffer += StringResources.ReadString(2340664)
                strBuffer += StringResources.ReadString(2340864)
                strBuffer += StringResources.ReadString(2341058)
                strBuffer += StringResources.ReadString(2341204)
                strBuffer += StringResources.ReadString(2341428)
                strBuffer = strBuffer & StringResources.ReadString(2341772) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2341829)
                strBuffer += StringResources.ReadString(2341952)
                ' A single statement puts tccomclnumber and Firm together, reusing fragment
                ' 2340566 from the earlier Firm insertion, and ends with fragment 20273.
                strBuffer = strBuffer & StringResources.ReadString(2342011) & tccomclnumber & StringResources.ReadString(2340566) & Firm & StringResources.ReadString(20273)
            ' Branch 10 follows the same pattern as branch 9: number and firm near the start, a
            ' combined insertion ending in fragment 20273, then Firm again and four fixed
            ' fragments.
            Case 10
                strBuffer = ""
                strBuffer += StringResources.ReadString(2342116)
                strBuffer += StringResources.ReadString(2342374)
                strBuffer = strBuffer & StringResources.ReadString(2342736) & tccomclnumber & StringResources.ReadString(53021)
                strBuffer = strBuffer & StringResources.ReadString(2342795) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2342868)
                strBuffer += StringResources.ReadString(2342963)
                strBuffer += StringResources.ReadString(2343109)
                strBuffer += StringResources.ReadString(2343261)
                strBuffer += StringResources.ReadString(2343372)
                strBuffer += StringResources.ReadString(2343453)
                strBuffer += StringResources.ReadString(2343677)
                strBuffer += StringResources.ReadString(2344033)
                strBuffer = strBuffer & StringResources.ReadString(2344215) & tccomclnumber & StringResources.ReadString(2342795) & Firm & StringResources.ReadString(20273)
                strBuffer = strBuffer & StringResources.ReadString(2344653) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2344704)
                strBuffer += StringResources.ReadString(2344757)
                strBuffer += StringResources.ReadString(2344822)
                strBuffer += StringResources.ReadString(2344911)
            ' Branch 11 repeats the fragment sequence 2317993, 2318040 and 2318097 twice around
            ' tccomclnumber and Firm. Between the two repeats it reuses branch 6's three fragments
            ' around Firm.
            Case 11
                strBuffer = ""
                strBuffer += StringResources.ReadString(2317841)
                strBuffer += StringResources.ReadString(2317993)
                strBuffer = strBuffer & StringResources.ReadString(2318040) & tccomclnumber & StringResources.ReadString(53021)
                strBuffer = strBuffer & StringResources.ReadString(2318097) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2344952)
                strBuffer += StringResources.ReadString(2331661)
                strBuffer += StringResources.ReadString(2331722)
                strBuffer = strBuffer & StringResources.ReadString(2331805) & Firm & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2345294)
                strBuffer += StringResources.ReadString(2345405)
                strBuffer += StringResources.ReadString(2317993)
                strBuffer = strBuffer & StringResources.ReadString(2318040) & tccomclnumber & StringResources.ReadString(53021)
                ' This second Firm insertion ends with fragment 582191, not 13870, before the last
                ' fixed fragment.
                strBuffer = strBuffer & StringResources.ReadString(2318097) & Firm & StringResources.ReadString(582191)
                strBuffer += StringResources.ReadString(2318168)
            ' Branch 12 matches branch 1 except that fragments 2322181 and 2322527 are replaced
            ' and fragment 2322835 is left out.
            Case 12
                strBuffer = ""
                strBuffer += StringResources.ReadString(2321692)
                strBuffer += StringResources.ReadString(2321898)
                strBuffer += StringResources.ReadString(2322080)
                strBuffer += StringResources.ReadString(2345450)
                strBuffer += StringResources.ReadString(2345682)
                strBuffer += StringResources.ReadString(2322703)
                strBuffer += StringResources.ReadString(1670318)
                strBuffer += StringResources.ReadString(2322987)
                strBuffer += StringResources.ReadString(2323139)
            ' Branch 13 is built in one assignment: tcLDowncode and tcTerminalID, each placed
            ' after its own fragment.
            Case 13
                strBuffer = StringResources.ReadString(2345826) & tcLDowncode & StringResources.ReadString(2345974) & tcTerminalID & StringResources.ReadString(13870)
            Case 14
                strBuffer = ""
                strBuffer += StringResources.ReadString(2346011)
                strBuffer += StringResources.ReadString(2346409)
                strBuffer = strBuffer & StringResources.ReadString(2346474) & tccomclnumber & StringResources.ReadString(53021)
                strBuffer = strBuffer & StringResources.ReadString(2346583) & Firm & StringResources.ReadString(13870)
            ' Branch 15 always writes the escaped client code first, then adds exactly one of two
            ' tails. The tail depends on whether tccliententrythruinward equals the text of
            ' resource 23648.
            Case 15
                strBuffer = StringResources.ReadString(2346674) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(751)
                If tccliententrythruinward = StringResources.ReadString(23648) Then
                    strBuffer += StringResources.ReadString(2346789)
                Else
                    strBuffer += StringResources.ReadString(2346852)
                End If
            ' Branches 16 and 17 differ only in their leading fragment. Both insert the escaped
            ' client code, followed by fragment 253554 and the shared tail 2347065.
            Case 16
                strBuffer = ""
                strBuffer = StringResources.ReadString(2346931) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(253554)
                strBuffer += StringResources.ReadString(2347065)
            Case 17
                strBuffer = ""
                strBuffer = StringResources.ReadString(2347138) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(253554)
                strBuffer += StringResources.ReadString(2347065)
            ' Branch 18 assigns its first fragment directly instead of resetting to empty, then
            ' inserts the escaped client code after four fixed fragments.
            Case 18
                strBuffer = StringResources.ReadString(2347276)
                strBuffer += StringResources.ReadString(2347488)
                strBuffer += StringResources.ReadString(2347668)
                strBuffer += StringResources.ReadString(2347842)
                strBuffer = strBuffer & StringResources.ReadString(2348120) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(13870)
                strBuffer += StringResources.ReadString(2348201)
            ' Branches 19, 20, 21, 25 and 28 call Firm.Trim, so Firm must not be Nothing there or
            ' the call throws. Only the firm value is trimmed, and tcLDowncode is inserted as
            ' given.
            Case 19
                strBuffer = StringResources.ReadString(2348272) & tcLDowncode & StringResources.ReadString(2348393) & Firm.Trim & StringResources.ReadString(13870)
            ' Branch 20 ends both insertions with fragment 751 rather than 13870.
            Case 20
                strBuffer = StringResources.ReadString(2348448)
                strBuffer = strBuffer & StringResources.ReadString(2348700) & tcLDowncode & StringResources.ReadString(751)
                strBuffer = strBuffer & StringResources.ReadString(2348773) & Firm.Trim & StringResources.ReadString(751)
            ' Branch 21 always adds the trimmed Firm and then adds up to two optional filters.
            ' Both tcLDowncode and tcTerminalID must be non-Nothing, because Trim is called on
            ' each.
            Case 21
                strBuffer += StringResources.ReadString(2348850)
                strBuffer = strBuffer & StringResources.ReadString(2348931) & Firm.Trim & StringResources.ReadString(13870)
                ' Blank checks use the trimmed value but insert the original. For example, "  " is
                ' skipped, while " AB " is inserted with its spaces.
                If tcLDowncode.Trim <> String.Empty Then
                    strBuffer = strBuffer & StringResources.ReadString(2348988) & tcLDowncode & StringResources.ReadString(751)
                End If
                ' This filter is checked independently of the one above, so either one, both or
                ' neither may appear.
                If tcTerminalID.Trim <> String.Empty Then
                    strBuffer = strBuffer & StringResources.ReadString(2349033) & tcTerminalID & StringResources.ReadString(751)
                End If
            ' Branch 22 always inserts Firm untrimmed, then adds up to three optional filters in a
            ' fixed order: down code, terminal ID and number. Each is added only when its trimmed
            ' value is not blank.
            Case 22
                strBuffer = ""
                strBuffer += StringResources.ReadString(2349080)
                strBuffer += StringResources.ReadString(2349171)
                strBuffer = strBuffer & StringResources.ReadString(2349218) & Firm & StringResources.ReadString(13870)
                If tcLDowncode.Trim <> String.Empty Then
                    strBuffer = strBuffer & StringResources.ReadString(2349293) & tcLDowncode & StringResources.ReadString(13870)
                End If
                If tcTerminalID.Trim <> String.Empty Then
                    strBuffer = strBuffer & StringResources.ReadString(2349360) & tcTerminalID & StringResources.ReadString(13870)
                End If
                ' tccomclnumber is followed here by fragment 13870, unlike most other branches,
                ' which use 53021 after it.
                If tccomclnumber.Trim <> String.Empty Then
                    strBuffer = strBuffer & StringResources.ReadString(2349431) & tccomclnumber & StringResources.ReadString(13870)
                End If
            ' Branch 23 adds the number only when it is not empty. There is no Trim here, so a
            ' value made only of spaces is still inserted. ToString on a Nothing string throws.
            Case 23
                strBuffer = ""
                strBuffer += StringResources.ReadString(2349518)
                If tccomclnumber.ToString <> String.Empty Then
                    strBuffer = strBuffer & StringResources.ReadString(2349617) & tccomclnumber & StringResources.ReadString(53021)
                End If
            ' Branch 24 inserts tcLDowncode unconditionally. It reuses fragment 2349293 from
            ' branch 22's optional down-code filter.
            Case 24
                strBuffer = ""
                strBuffer += StringResources.ReadString(2349672)
                strBuffer += StringResources.ReadString(2349799)
                strBuffer += StringResources.ReadString(2349874)
                strBuffer = strBuffer & StringResources.ReadString(2349293) & tcLDowncode & StringResources.ReadString(13870)
                strBuffer = strBuffer & StringResources.ReadString(2350030) & Firm & StringResources.ReadString(13870)
            ' Branch 25 is built in one assignment from tcTerminalID and the trimmed Firm.
            Case 25
                strBuffer = ""
                strBuffer = StringResources.ReadString(2350105) & tcTerminalID & StringResources.ReadString(2350230) & Firm.Trim & StringResources.ReadString(13870)
            ' Branch 26 shares fragment 2349171 with branch 22 and inserts the terminal ID and
            ' firm untrimmed.
            Case 26
                strBuffer = ""
                strBuffer += StringResources.ReadString(2350283)
                strBuffer += StringResources.ReadString(2349171)
                strBuffer = strBuffer & StringResources.ReadString(2350435) & tcTerminalID & StringResources.ReadString(13870)
                strBuffer = strBuffer & StringResources.ReadString(2350510) & Firm & StringResources.ReadString(13870)
            ' Branches 27, 29 and 30 insert only escaped location values. Each is followed by
            ' fragment 751.
            Case 27
                strBuffer = ""
                strBuffer += StringResources.ReadString(2350581)
                strBuffer = strBuffer & StringResources.ReadString(2350731) & EscapeSqlLiteral(tcCity) & StringResources.ReadString(751)
            ' Branch 28 inserts tCBranchcode unescaped and Firm trimmed. It adds one extra
            ' fragment only when tccliententrythruinward equals resource 223294, and otherwise
            ' adds nothing.
            Case 28
                strBuffer = ""
                strBuffer += StringResources.ReadString(2020414)
                strBuffer = strBuffer & StringResources.ReadString(2020654) & tCBranchcode & StringResources.ReadString(2020719) & Firm.Trim & StringResources.ReadString(13870)
                If tccliententrythruinward = StringResources.ReadString(223294) Then
                    strBuffer += StringResources.ReadString(2350816)
                End If
            ' Branch 29 inserts the city before the state, each after its own fragment.
            Case 29
                strBuffer = ""
                strBuffer += StringResources.ReadString(2350875)
                strBuffer = strBuffer & StringResources.ReadString(2351013) & EscapeSqlLiteral(tcCity) & StringResources.ReadString(751)
                strBuffer = strBuffer & StringResources.ReadString(2351112) & EscapeSqlLiteral(tcState) & StringResources.ReadString(751)
            ' The initial empty assignment is overwritten at once. State and pin are escaped and
            ' joined in one statement.
            Case 30
                strBuffer = ""
                strBuffer = StringResources.ReadString(2351209)
                strBuffer = strBuffer & StringResources.ReadString(2351314) & EscapeSqlLiteral(tcState) & StringResources.ReadString(2351365) & EscapeSqlLiteral(tcPin) & StringResources.ReadString(751)
            ' Branches 31 and 32 differ only in their first fragment. Both insert the escaped
            ' client code and end with the same two fragments as branches 1 and 12.
            Case 31
                strBuffer = ""
                strBuffer = StringResources.ReadString(2351406)
                strBuffer += StringResources.ReadString(2351473)
                strBuffer = strBuffer & StringResources.ReadString(2351542) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(751)
                strBuffer += StringResources.ReadString(2322987)
                strBuffer += StringResources.ReadString(2323139)
            Case 32
                strBuffer = ""
                strBuffer += StringResources.ReadString(2351609)
                strBuffer += StringResources.ReadString(2351473)
                strBuffer = strBuffer & StringResources.ReadString(2351542) & EscapeSqlLiteral(tcClientcode) & StringResources.ReadString(751)
                strBuffer += StringResources.ReadString(2322987)
                strBuffer += StringResources.ReadString(2323139)
        End Select

        ' Only when gcksinsql equals the text of resource 2143 is the result changed after the
        ' Select. Otherwise the plain text is returned.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd returns the next Single in the range 0 up to but not including 1 from VB's
            ' pseudo-random sequence. CStr turns it into text, which is stored in RandomNum before
            ' being appended.
            RandomNum = CStr(Rnd())
            strBuffer = strBuffer & StringResources.ReadString(2146) & RandomNum
            ' The plain text, including the random suffix, is logged before encryption, so the log
            ' holds the readable form.
            Logger.WriteLog(LogCategory.DatabaseLayer, StringResources.ReadString(2151) & strBuffer)
            ' The buffer is replaced by the encrypted form. The key argument comes from resource
            ' 2184, so changing that resource changes every encrypted result.
            strBuffer = CommonCryptoEngine.EncryptSql(strBuffer, StringResources.ReadString(2184))
            ' Logging again after encryption records the exact text that is returned.
            Logger.WriteLog(LogCategory.DatabaseLayer, StringResources.ReadString(2217) & strBuffer)
        End If

        ' The result is plain or encrypted depending only on the gcksinsql check. It is empty when
        ' the selector matched no branch and encryption did not run.
        Return strBuffer

    End Function

    ''' <summary>
    ''' Doubles each apostrophe so that an inserted value cannot end a quoted literal early. For
    ''' example, D'Souza becomes D''Souza. Branches call it only for client code, city, state and
    ''' pin.
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal value As String) As String
        ' Nothing is returned unchanged. When it is joined with &, VB treats it as empty text.
        If value Is Nothing Then Return value
        ' Replace scans the whole string, so every apostrophe is doubled, including ones next to
        ' each other: '' becomes ''''.
        Return value.Replace("'", "''")
    End Function

End Class
