' Builds query text for a set of master-data lookups by joining fragments read from
' StringResources, with each public method choosing its fragments through an integer selector.
' Caller values are placed between fixed fragments, and some of them first pass through SqlText,
' which doubles single quotes. Each method ends with the same optional step. When the flag
' argument matches one resource string, the step appends a fresh Rnd value, logs the plain text,
' encrypts it with CommonCryptoEngine.EncryptSql and logs the encrypted form. The public RandomNum
' field is the only state kept between calls, and that step overwrites it.
Imports CCMService.Common
Imports Resources

''' <summary>
''' Each method returns its finished text and does not run it. The caller gets back either plain
''' text or, when the flag matches, the encrypted text. The selector values are separate per method,
''' so selector 2 in one method has no link to selector 2 in another. A selector that a method does
''' not list leaves the result as String.Empty before the flag step runs.
''' </summary>
Public Class clsCDSLMasterdetails

    ''' <summary>
    ''' Holds the Rnd value from the most recent flagged call on this instance, stored as text
    ''' through VB's implicit Single-to-String conversion. Every flagged call in every method writes
    ''' it, so a caller that reads it after a call sees only the value from the last flagged call. A
    ''' call that skips the flag step leaves the previous value in place.
    ''' </summary>
    Public RandomNum As String

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted literal in the built text. For
    ''' example, O'Neil becomes O''Neil, and a value with no quotes is returned unchanged. Only the
    ''' quote character is handled, so spaces and commas pass through untouched, and nothing is
    ''' trimmed.
    ''' </summary>
    Private Function SqlText(ByVal tcvalue As String) As String
        Return Replace(tcvalue, "'", "''")
    End Function

    ''' <summary>
    ''' Selectors 1 and 2 build a longer text with an optional id filter, selector 3 builds a fixed
    ''' text, and selector 4 adds nothing. The connection parameter is not read by any of the shown
    ''' lines.
    ''' </summary>
    Public Function getCDSLCompany(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcdpid As String, ByVal gcKSINSQL As String) As String
        getCDSLCompany = String.Empty
        ' The result starts as String.Empty, so a selector not listed here, such as 0 or 9, falls
        ' through with an empty result and still reaches the flag step below.
        Select Case tnAngleselection
            'CDSL Company
            Case 1
                ' Selectors 1 and 2 open with the same two fragments, and both close with fragment
                ' 603 and the same optional filter. Selector 2 adds its own middle run, which
                ' reuses fragments 299 and 386 from selector 1.
                getCDSLCompany = StringResources.ReadString(38)
                getCDSLCompany += StringResources.ReadString(111)
                getCDSLCompany += StringResources.ReadString(210)
                getCDSLCompany += StringResources.ReadString(299)
                getCDSLCompany += StringResources.ReadString(386)
                getCDSLCompany += StringResources.ReadString(473)
                getCDSLCompany += StringResources.ReadString(603)
                ' The emptiness test looks at the raw id, while the inserted value is trimmed and
                ' then quote-doubled. So " 12 " goes in as 12. An id of Nothing compares equal to
                ' "" under VB string equality, which skips the filter instead of failing on Trim.
                If tcdpid <> "" Then
                    getCDSLCompany += StringResources.ReadString(694) & SqlText(tcdpid.Trim) & StringResources.ReadString(751)
                End If
            Case 2
                getCDSLCompany = StringResources.ReadString(38)
                getCDSLCompany += StringResources.ReadString(111)
                getCDSLCompany += StringResources.ReadString(754)
                getCDSLCompany += StringResources.ReadString(841)
                getCDSLCompany += StringResources.ReadString(928)
                getCDSLCompany += StringResources.ReadString(1015)
                getCDSLCompany += StringResources.ReadString(1086)
                getCDSLCompany += StringResources.ReadString(1161)
                getCDSLCompany += StringResources.ReadString(1236)
                getCDSLCompany += StringResources.ReadString(1331)
                getCDSLCompany += StringResources.ReadString(1402)
                getCDSLCompany += StringResources.ReadString(1481)
                getCDSLCompany += StringResources.ReadString(299)
                getCDSLCompany += StringResources.ReadString(386)
                getCDSLCompany += StringResources.ReadString(1568)
                getCDSLCompany += StringResources.ReadString(1700)
                getCDSLCompany += StringResources.ReadString(1783)
                getCDSLCompany += StringResources.ReadString(603)
                ' Same filter as in selector 1, placed after the longer selector 2 body, so the id
                ' condition always comes last in the text.
                If tcdpid <> "" Then
                    getCDSLCompany += StringResources.ReadString(694) & SqlText(tcdpid.Trim) & StringResources.ReadString(751)
                End If
            Case 3
                ' Selector 3 ignores tcdpid and always returns the same three fragments.
                getCDSLCompany = StringResources.ReadString(1876)
                getCDSLCompany += StringResources.ReadString(1947)
                getCDSLCompany += StringResources.ReadString(2036)
            ' Selector 4 is listed but adds nothing, so without the flag it returns String.Empty.
            ' With the flag it returns only the encrypted suffix-plus-random text.
            Case 4
        End Select

        ' The flag must equal resource 2143 exactly, with case and spaces counted by VB's default
        ' binary comparison. Any other value, including one that differs only in case, returns the
        ' plain text unchanged and leaves RandomNum as it was.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns the next value of VB's pseudo-random sequence, a Single from 0 up to but
            ' not including 1. It is stored as text and appended after fragment 2146, so two
            ' flagged calls with the same selector usually produce different plain texts before
            ' encryption.
            RandomNum = Rnd()
            ' Appending happens before encryption, so the random tail is part of the encrypted
            ' payload and not visible in the returned string. Under the flag, an empty selector
            ' result becomes fragment 2146 followed by the number.
            getCDSLCompany = getCDSLCompany & StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLCompany)
            ' The log line before this call records the full plain text, including the random
            ' tail. The log line after it records the encrypted form, so the two debug entries
            ' pair one input with its output. The key argument is resource 2184, and every method
            ' in the class uses that same key.
            getCDSLCompany = CommonCryptoEngine.EncryptSql(getCDSLCompany, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLCompany)

        End If

    End Function


    ''' <summary>
    ''' Selectors 1 to 6 each return one fixed fragment. Selectors 7 and 8 add an optional firm list
    ''' and its item count. The branch code parameter is not read in the shown lines. gcKSINSQL is
    ''' optional here, unlike in the other methods. When it is omitted it arrives as Nothing, and
    ''' VB's string equality treats Nothing like an empty string in the flag test.
    ''' </summary>
    Public Function getCDSLBranchMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcbranchcode As String, ByVal tcfirm As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        getCDSLBranchMaster = String.Empty
        Select Case tnAngleselection

            ' Each of these selectors maps straight to one resource fragment, with no caller value
            ' inserted. The returned text therefore depends only on the selector and on the flag
            ' step.
            Case 1
                getCDSLBranchMaster = StringResources.ReadString(2248)
            Case 2
                getCDSLBranchMaster = StringResources.ReadString(3960)
            Case 3
                getCDSLBranchMaster = StringResources.ReadString(5632)
            Case 4
                getCDSLBranchMaster = StringResources.ReadString(8260)
            Case 5
                getCDSLBranchMaster = StringResources.ReadString(10946)
            Case 6
                getCDSLBranchMaster = StringResources.ReadString(11182)
            Case 7
                ' Selector 7 is built from a shared head, its own second fragment, an optional
                ' firm list, a shared middle, an optional item count and a shared tail. The firm
                ' text goes in as given without SqlText. The list and the count come from the same
                ' tcfirm, so they always describe the same input.
                getCDSLBranchMaster = StringResources.ReadString(11426)
                getCDSLBranchMaster += StringResources.ReadString(11473)
                If tcfirm <> "" Then
                    getCDSLBranchMaster += StringResources.ReadString(11554) & tcfirm & StringResources.ReadString(11603)
                End If
                getCDSLBranchMaster += StringResources.ReadString(11608)
                If tcfirm <> "" Then
                    ' The count is the number of comma-separated pieces, including empty ones. For
                    ' example, "01,02,03" gives 3 and "01,02," also gives 3 because of the
                    ' trailing empty piece. It is only reached when tcfirm is not empty, so an
                    ' empty string never produces a count of 1.
                    getCDSLBranchMaster += StringResources.ReadString(11663) & tcfirm.Split(","c).Count().ToString() & StringResources.ReadString(751)
                End If
                getCDSLBranchMaster += StringResources.ReadString(11706)
            Case 8
                ' Selector 8 repeats the selector 7 layout and differs only in the second fragment
                ' (11743 instead of 11473). Any change to the shared head, middle or tail
                ' fragments therefore affects both selectors.
                getCDSLBranchMaster = StringResources.ReadString(11426)
                getCDSLBranchMaster += StringResources.ReadString(11743)
                If tcfirm <> "" Then
                    getCDSLBranchMaster += StringResources.ReadString(11554) & tcfirm & StringResources.ReadString(11603)
                End If
                getCDSLBranchMaster += StringResources.ReadString(11608)
                If tcfirm <> "" Then
                    getCDSLBranchMaster += StringResources.ReadString(11663) & tcfirm.Split(","c).Count().ToString() & StringResources.ReadString(751)
                End If
                getCDSLBranchMaster += StringResources.ReadString(11706)
        End Select

        ' Same flag step as in the other methods. This is the one method where the flag can be
        ' left out, which skips this block when the caller omits it, as long as the empty-string
        ' comparison does not match resource 2143.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLBranchMaster = getCDSLBranchMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLBranchMaster)
            getCDSLBranchMaster = CommonCryptoEngine.EncryptSql(getCDSLBranchMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLBranchMaster)

        End If

    End Function


    ''' <summary>
    ''' Selectors 1 and 2 are fixed texts that share their opening and two closing fragments.
    ''' Selectors 3 and 4 add an optional client filter. Selectors 5, 6, 9, 10, 11 and 12 always
    ''' insert the client value. Selectors 9 and 10 also insert tcfirm.
    ''' </summary>
    Public Function getCDSLAutoEmailFax(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcclientboid As String, ByVal tcfirm As String, ByVal gcKSINSQL As String) As String
        getCDSLAutoEmailFax = String.Empty
        Select Case tnAngleselection
            Case 1
                ' Selectors 1 and 2 differ only in their second and third fragments. Both end with
                ' fragments 12085 and 12186 and take no caller values.
                getCDSLAutoEmailFax = StringResources.ReadString(11832)
                getCDSLAutoEmailFax += StringResources.ReadString(11907)
                getCDSLAutoEmailFax += StringResources.ReadString(11986)
                getCDSLAutoEmailFax += StringResources.ReadString(12085)
                getCDSLAutoEmailFax += StringResources.ReadString(12186)
            Case 2
                getCDSLAutoEmailFax = StringResources.ReadString(11832)
                getCDSLAutoEmailFax += StringResources.ReadString(12229)
                getCDSLAutoEmailFax += StringResources.ReadString(12312)
                getCDSLAutoEmailFax += StringResources.ReadString(12085)
                getCDSLAutoEmailFax += StringResources.ReadString(12186)
            Case 3
                ' Selectors 3 and 4 share most of their body: fragments 12512 to 12809, 13074,
                ' 13175, 13379, 13591 and 13698. They differ in the opening fragment and in three
                ' inner fragments. Both end with the same optional client filter.
                getCDSLAutoEmailFax = StringResources.ReadString(12419)
                getCDSLAutoEmailFax += StringResources.ReadString(12512)
                getCDSLAutoEmailFax += StringResources.ReadString(12607)
                getCDSLAutoEmailFax += StringResources.ReadString(12702)
                getCDSLAutoEmailFax += StringResources.ReadString(12809)
                getCDSLAutoEmailFax += StringResources.ReadString(12896)
                getCDSLAutoEmailFax += StringResources.ReadString(12977)
                getCDSLAutoEmailFax += StringResources.ReadString(13074)
                getCDSLAutoEmailFax += StringResources.ReadString(13175)
                getCDSLAutoEmailFax += StringResources.ReadString(13278)
                getCDSLAutoEmailFax += StringResources.ReadString(13379)
                getCDSLAutoEmailFax += StringResources.ReadString(13482)
                getCDSLAutoEmailFax += StringResources.ReadString(13591)
                getCDSLAutoEmailFax += StringResources.ReadString(13698)
                ' The client filter is appended only for a non-empty value. The value is
                ' quote-doubled but not trimmed, so surrounding spaces stay inside the literal.
                If tcclientboid <> "" Then

                    getCDSLAutoEmailFax += StringResources.ReadString(13807) & SqlText(tcclientboid) & StringResources.ReadString(13870)

                End If
            Case 4
                getCDSLAutoEmailFax = StringResources.ReadString(13875)
                getCDSLAutoEmailFax += StringResources.ReadString(12512)
                getCDSLAutoEmailFax += StringResources.ReadString(12607)
                getCDSLAutoEmailFax += StringResources.ReadString(12702)
                getCDSLAutoEmailFax += StringResources.ReadString(12809)
                getCDSLAutoEmailFax += StringResources.ReadString(13968)
                getCDSLAutoEmailFax += StringResources.ReadString(14053)
                getCDSLAutoEmailFax += StringResources.ReadString(13074)
                getCDSLAutoEmailFax += StringResources.ReadString(13175)
                getCDSLAutoEmailFax += StringResources.ReadString(14158)
                getCDSLAutoEmailFax += StringResources.ReadString(13379)
                getCDSLAutoEmailFax += StringResources.ReadString(14267)
                getCDSLAutoEmailFax += StringResources.ReadString(13591)
                getCDSLAutoEmailFax += StringResources.ReadString(13698)
                If tcclientboid <> "" Then

                    getCDSLAutoEmailFax += StringResources.ReadString(13807) & SqlText(tcclientboid) & StringResources.ReadString(13870)

                End If
            Case 5
                ' Selector 5 inserts the client value in the middle of the text with no emptiness
                ' test. An empty tcclientboid still produces fragment 14870 and fragment 13870
                ' side by side with nothing between them. A Nothing value is passed as is into
                ' SqlText.
                getCDSLAutoEmailFax = StringResources.ReadString(14380)
                getCDSLAutoEmailFax += StringResources.ReadString(14415)
                getCDSLAutoEmailFax += StringResources.ReadString(14480)
                getCDSLAutoEmailFax += StringResources.ReadString(14533)
                getCDSLAutoEmailFax += StringResources.ReadString(14584)
                getCDSLAutoEmailFax += StringResources.ReadString(14631)
                getCDSLAutoEmailFax += StringResources.ReadString(14682)
                getCDSLAutoEmailFax += StringResources.ReadString(14779)
                getCDSLAutoEmailFax += StringResources.ReadString(14870) & SqlText(tcclientboid) & StringResources.ReadString(13870)
                getCDSLAutoEmailFax += StringResources.ReadString(14943)
                getCDSLAutoEmailFax += StringResources.ReadString(15056)
                getCDSLAutoEmailFax += StringResources.ReadString(15145)
                getCDSLAutoEmailFax += StringResources.ReadString(15220)
                getCDSLAutoEmailFax += StringResources.ReadString(15281)
                getCDSLAutoEmailFax += StringResources.ReadString(15336)
                getCDSLAutoEmailFax += StringResources.ReadString(15453)
                getCDSLAutoEmailFax += StringResources.ReadString(15486)
                getCDSLAutoEmailFax += StringResources.ReadString(15507)
                getCDSLAutoEmailFax += StringResources.ReadString(15602)
                getCDSLAutoEmailFax += StringResources.ReadString(15683)
                getCDSLAutoEmailFax += StringResources.ReadString(15716)
                getCDSLAutoEmailFax += StringResources.ReadString(15745)
                getCDSLAutoEmailFax += StringResources.ReadString(15836)
                getCDSLAutoEmailFax += StringResources.ReadString(15931)
                getCDSLAutoEmailFax += StringResources.ReadString(16010)
            Case 6
                ' Selector 6 also inserts the client value unconditionally. Its closing fragment
                ' (16536) differs from the one used in selector 5. Fragments 17697 and 17672 each
                ' appear twice in this sequence, so the repeated pieces are deliberate parts of
                ' the chain, and each occurrence sits in its own position.
                getCDSLAutoEmailFax = StringResources.ReadString(16101)
                getCDSLAutoEmailFax += StringResources.ReadString(16206)
                getCDSLAutoEmailFax += StringResources.ReadString(16255)
                getCDSLAutoEmailFax += StringResources.ReadString(16298)
                getCDSLAutoEmailFax += StringResources.ReadString(16339)
                getCDSLAutoEmailFax += StringResources.ReadString(16380)
                getCDSLAutoEmailFax += StringResources.ReadString(16473) & SqlText(tcclientboid) & StringResources.ReadString(16536)
                getCDSLAutoEmailFax += StringResources.ReadString(16549)
                getCDSLAutoEmailFax += StringResources.ReadString(16656)
                getCDSLAutoEmailFax += StringResources.ReadString(16753)
                getCDSLAutoEmailFax += StringResources.ReadString(16844)
                getCDSLAutoEmailFax += StringResources.ReadString(16927)
                getCDSLAutoEmailFax += StringResources.ReadString(17054)
                getCDSLAutoEmailFax += StringResources.ReadString(17085)
                getCDSLAutoEmailFax += StringResources.ReadString(17102)
                getCDSLAutoEmailFax += StringResources.ReadString(17181)
                getCDSLAutoEmailFax += StringResources.ReadString(17242)
                getCDSLAutoEmailFax += StringResources.ReadString(17277)
                getCDSLAutoEmailFax += StringResources.ReadString(17306)
                getCDSLAutoEmailFax += StringResources.ReadString(17401)
                getCDSLAutoEmailFax += StringResources.ReadString(17533)
                getCDSLAutoEmailFax += StringResources.ReadString(17556)
                getCDSLAutoEmailFax += StringResources.ReadString(17575)
                getCDSLAutoEmailFax += StringResources.ReadString(17672)
                getCDSLAutoEmailFax += StringResources.ReadString(17697)
                getCDSLAutoEmailFax += StringResources.ReadString(17712)
                getCDSLAutoEmailFax += StringResources.ReadString(17793)
                getCDSLAutoEmailFax += StringResources.ReadString(17697)
                getCDSLAutoEmailFax += StringResources.ReadString(17814)
                getCDSLAutoEmailFax += StringResources.ReadString(17672)
                getCDSLAutoEmailFax += StringResources.ReadString(17877)
                getCDSLAutoEmailFax += StringResources.ReadString(17894)
                getCDSLAutoEmailFax += StringResources.ReadString(18024)
                getCDSLAutoEmailFax += StringResources.ReadString(18113)
                getCDSLAutoEmailFax += StringResources.ReadString(18198)
            Case 7
                ' Selectors 7 and 8 are fixed texts with no caller values. They share fragments
                ' 18443, 13074, 13175 and 13379 in the same positions and differ in the rest.
                getCDSLAutoEmailFax = StringResources.ReadString(18253)
                getCDSLAutoEmailFax += StringResources.ReadString(18358)
                getCDSLAutoEmailFax += StringResources.ReadString(18443)
                getCDSLAutoEmailFax += StringResources.ReadString(18512)
                getCDSLAutoEmailFax += StringResources.ReadString(18595)
                getCDSLAutoEmailFax += StringResources.ReadString(13074)
                getCDSLAutoEmailFax += StringResources.ReadString(13175)
                getCDSLAutoEmailFax += StringResources.ReadString(18692)
                getCDSLAutoEmailFax += StringResources.ReadString(13379)
            Case 8
                getCDSLAutoEmailFax = StringResources.ReadString(18795)
                getCDSLAutoEmailFax += StringResources.ReadString(18900)
                getCDSLAutoEmailFax += StringResources.ReadString(18443)
                getCDSLAutoEmailFax += StringResources.ReadString(18985)
                getCDSLAutoEmailFax += StringResources.ReadString(19072)
                getCDSLAutoEmailFax += StringResources.ReadString(13074)
                getCDSLAutoEmailFax += StringResources.ReadString(13175)
                getCDSLAutoEmailFax += StringResources.ReadString(19177)
                getCDSLAutoEmailFax += StringResources.ReadString(13379)
            Case 9
                ' Selectors 9 and 10 are identical except for the two fragments at positions seven
                ' and eight. Both insert the firm text and the client value unconditionally.
                getCDSLAutoEmailFax = StringResources.ReadString(19288)
                getCDSLAutoEmailFax += StringResources.ReadString(19371)
                getCDSLAutoEmailFax += StringResources.ReadString(19452)
                getCDSLAutoEmailFax += StringResources.ReadString(19549)
                getCDSLAutoEmailFax += StringResources.ReadString(19630)
                getCDSLAutoEmailFax += StringResources.ReadString(19713)
                getCDSLAutoEmailFax += StringResources.ReadString(19796)
                getCDSLAutoEmailFax += StringResources.ReadString(19879)
                getCDSLAutoEmailFax += StringResources.ReadString(19986)
                getCDSLAutoEmailFax += StringResources.ReadString(20095)
                ' tcfirm is inserted as given between fragments 20204 and 20273, with no emptiness
                ' test and no quote doubling. An empty firm therefore leaves those two fragments
                ' joined directly.
                getCDSLAutoEmailFax += StringResources.ReadString(20204) & tcfirm & StringResources.ReadString(20273)
                getCDSLAutoEmailFax += StringResources.ReadString(20278)
                getCDSLAutoEmailFax += StringResources.ReadString(20345)
                getCDSLAutoEmailFax += StringResources.ReadString(20392)
                getCDSLAutoEmailFax += StringResources.ReadString(20451)
                getCDSLAutoEmailFax += StringResources.ReadString(20500)
                getCDSLAutoEmailFax += StringResources.ReadString(20553)
                ' The client value closes selector 9. It is quote-doubled but not trimmed, and it
                ' is inserted even when empty.
                getCDSLAutoEmailFax += StringResources.ReadString(20608) & SqlText(tcclientboid) & StringResources.ReadString(751)
            Case 10
                getCDSLAutoEmailFax = StringResources.ReadString(19288)
                getCDSLAutoEmailFax += StringResources.ReadString(19371)
                getCDSLAutoEmailFax += StringResources.ReadString(19452)
                getCDSLAutoEmailFax += StringResources.ReadString(19549)
                getCDSLAutoEmailFax += StringResources.ReadString(19630)
                getCDSLAutoEmailFax += StringResources.ReadString(19713)
                getCDSLAutoEmailFax += StringResources.ReadString(20691)
                getCDSLAutoEmailFax += StringResources.ReadString(20782)
                getCDSLAutoEmailFax += StringResources.ReadString(19986)
                getCDSLAutoEmailFax += StringResources.ReadString(20095)
                getCDSLAutoEmailFax += StringResources.ReadString(20204) & tcfirm & StringResources.ReadString(20273)
                getCDSLAutoEmailFax += StringResources.ReadString(20278)
                getCDSLAutoEmailFax += StringResources.ReadString(20345)
                getCDSLAutoEmailFax += StringResources.ReadString(20392)
                getCDSLAutoEmailFax += StringResources.ReadString(20451)
                getCDSLAutoEmailFax += StringResources.ReadString(20500)
                getCDSLAutoEmailFax += StringResources.ReadString(20553)
                getCDSLAutoEmailFax += StringResources.ReadString(20608) & SqlText(tcclientboid) & StringResources.ReadString(751)
            Case 11
                ' Selectors 11 and 12 each use four selector-specific fragments and then the same
                ' client tail (21215, value, 751). The client value is always required here.
                getCDSLAutoEmailFax = StringResources.ReadString(20893)
                getCDSLAutoEmailFax += StringResources.ReadString(20968)
                getCDSLAutoEmailFax += StringResources.ReadString(21041)
                getCDSLAutoEmailFax += StringResources.ReadString(21118)
                getCDSLAutoEmailFax += StringResources.ReadString(21215) & SqlText(tcclientboid) & StringResources.ReadString(751)
            Case 12
                getCDSLAutoEmailFax = StringResources.ReadString(21274)
                getCDSLAutoEmailFax += StringResources.ReadString(21343)
                getCDSLAutoEmailFax += StringResources.ReadString(21412)
                getCDSLAutoEmailFax += StringResources.ReadString(21483)
                getCDSLAutoEmailFax += StringResources.ReadString(21215) & SqlText(tcclientboid) & StringResources.ReadString(751)

        End Select

        ' Same flag step. Selectors outside 1 to 12 reach it with an empty string.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLAutoEmailFax = getCDSLAutoEmailFax + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLAutoEmailFax)
            getCDSLAutoEmailFax = CommonCryptoEngine.EncryptSql(getCDSLAutoEmailFax, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLAutoEmailFax)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 builds a long fixed text with two optional filters. Selectors 2 to 5 and 8 are
    ''' fixed. Selector 6 adds an optional firm value, and selector 7 always adds the fee code.
    ''' tcmultidp is only compared against one resource string and never inserted into the text.
    ''' </summary>
    Public Function getCDSLCharges(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcmultidp As String, ByVal tcfirm As String, ByVal tcfeesmaincode As String, ByVal gcKSINSQL As String) As String

        getCDSLCharges = String.Empty

        Select Case tnAngleselection
            Case 1
                ' Selector 1 body: 45 fixed fragments joined in order, with no caller values. Any
                ' insertion or removal shifts everything that follows.
                getCDSLCharges = StringResources.ReadString(21558)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(21593)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(21763)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(21862)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(21935)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(21992)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22059)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22126)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22183)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22198)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22219)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22238)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22273)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22290)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22323)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22340)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22369)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22388)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22435)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22454)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22497)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22506)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22531)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22548)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22591)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22608)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22647)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22666)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22691)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22710)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22749)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22766)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22801)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22820)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22877)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22898)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22931)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(22950)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23041)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23132)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23223)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23312)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23395)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23474)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23587)

                ' The firm filter is added only when tcmultidp exactly equals resource 23648. Any
                ' other value, including empty or differently cased text, leaves the firm out even
                ' when tcfirm is set.
                If tcmultidp = StringResources.ReadString(23648) Then
                    getCDSLCharges = getCDSLCharges + StringResources.ReadString(23651) & SqlText(tcfirm) & StringResources.ReadString(13870)
                End If

                ' The fee-code filter is independent of the firm filter and always comes after it.
                ' With both present, the order is firm filter and then fee-code filter, each
                ' quote-doubled and closed with fragment 13870.
                If tcfeesmaincode <> "" Then
                    getCDSLCharges = getCDSLCharges + StringResources.ReadString(23710) & SqlText(tcfeesmaincode) & StringResources.ReadString(13870)
                End If

            Case 2
                ' Clearing to "" before appending gives the same result as a direct assignment,
                ' since the value starts from String.Empty.
                getCDSLCharges = ""
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23773)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(23945)

            Case 3
                getCDSLCharges = ""
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24034)

            Case 4
                ' Selectors 4 and 5 are fixed fragment runs with no caller values.
                getCDSLCharges = StringResources.ReadString(24198)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24265)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24328)

            Case 5
                getCDSLCharges = StringResources.ReadString(24453)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24578)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24631)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24732)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24823)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24906)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(24985)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25100)
            Case 6
                ' Selector 6 starts with fixed fragments and appends an optional firm list. It
                ' always closes with fragment 26111.
                getCDSLCharges = ""
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25155)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25258)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25353)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25390)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25427)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25464)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25501)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25536)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25573)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25616)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25673)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25724)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25811)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25894)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25997)
                ' Uses the same tcmultidp test as selector 1. Here tcfirm goes in raw, straight
                ' after fragment 26054, with no quote doubling and no closing fragment before the
                ' final 26111.
                If tcmultidp = StringResources.ReadString(23648) Then
                    getCDSLCharges = getCDSLCharges + StringResources.ReadString(26054) & tcfirm
                End If
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26111)

            Case 7
                ' Selector 7 shares fragment 25258 and the 26111 ending with selector 6. The rest
                ' of its body is different.
                getCDSLCharges = ""
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26172)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(25258)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26273)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26350)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26417)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26486)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26561)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26642)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26729)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26826)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26897)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26960)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27057)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27136)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27203)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27294)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27371)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27456)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27537)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27642)
                ' The fee code is inserted here unconditionally, unlike in selector 1. An empty
                ' code leaves fragment 27701 and fragment 13870 adjacent.
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(27701) & SqlText(tcfeesmaincode) & StringResources.ReadString(13870)
                getCDSLCharges = getCDSLCharges + StringResources.ReadString(26111)
            Case 8
                ' Selector 8 returns one fixed fragment.
                getCDSLCharges = StringResources.ReadString(27764)

        End Select

        ' Same flag step. An unlisted selector such as 0 reaches it with String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLCharges = getCDSLCharges + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLCharges)
            getCDSLCharges = CommonCryptoEngine.EncryptSql(getCDSLCharges, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLCharges)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 is a fixed run of fragments. Selector 2 is a fixed run plus an optional
    ''' courier-code filter. Selector 3 is a single fragment.
    ''' </summary>
    Public Function getCDSLCourierMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCouriercode As String, ByVal gcKSINSQL As String) As String

        getCDSLCourierMaster = String.Empty

        Select Case tnAngleselection
            Case 1
                getCDSLCourierMaster = StringResources.ReadString(28024)
                getCDSLCourierMaster += StringResources.ReadString(28109)
                getCDSLCourierMaster += StringResources.ReadString(28192)
                getCDSLCourierMaster += StringResources.ReadString(28275)
                getCDSLCourierMaster += StringResources.ReadString(28350)
                getCDSLCourierMaster += StringResources.ReadString(28433)
                getCDSLCourierMaster += StringResources.ReadString(28554)
                getCDSLCourierMaster += StringResources.ReadString(28641)
                getCDSLCourierMaster += StringResources.ReadString(28750)
                getCDSLCourierMaster += StringResources.ReadString(28863)

            Case 2
                getCDSLCourierMaster = StringResources.ReadString(28930)
                getCDSLCourierMaster += StringResources.ReadString(29047)
                getCDSLCourierMaster += StringResources.ReadString(29150)
                getCDSLCourierMaster += StringResources.ReadString(29263)
                getCDSLCourierMaster += StringResources.ReadString(29378)
                getCDSLCourierMaster += StringResources.ReadString(29495)
                getCDSLCourierMaster += StringResources.ReadString(29604)
                getCDSLCourierMaster += StringResources.ReadString(29713)
                getCDSLCourierMaster += StringResources.ReadString(29828)
                getCDSLCourierMaster += StringResources.ReadString(29939)
                getCDSLCourierMaster += StringResources.ReadString(30050)
                getCDSLCourierMaster += StringResources.ReadString(30157)
                getCDSLCourierMaster += StringResources.ReadString(30260)
                getCDSLCourierMaster += StringResources.ReadString(30365)
                getCDSLCourierMaster += StringResources.ReadString(30486)
                getCDSLCourierMaster += StringResources.ReadString(30601)
                getCDSLCourierMaster += StringResources.ReadString(30686)
                getCDSLCourierMaster += StringResources.ReadString(30797)
                ' The filter is appended only for a non-empty courier code, after the whole fixed
                ' body of selector 2. The code is quote-doubled but not trimmed.
                If tcCouriercode <> "" Then
                    getCDSLCourierMaster += StringResources.ReadString(30912) & SqlText(tcCouriercode) & StringResources.ReadString(13870)
                End If
            Case 3
                getCDSLCourierMaster = StringResources.ReadString(30979)
        End Select

        ' Same flag step. Selectors other than 1 to 3 reach it with an empty result.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLCourierMaster = getCDSLCourierMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLCourierMaster)
            getCDSLCourierMaster = CommonCryptoEngine.EncryptSql(getCDSLCourierMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLCourierMaster)

        End If

    End Function


    ''' <summary>
    ''' Selectors 1 and 2 are fixed texts that share fragments 31320 and 31708. Selector 3 places an
    ''' optional entity-name filter between a fixed head and a fixed tail. Selector 4 is one
    ''' fragment.
    ''' </summary>
    Public Function getCDSLDebarredEntityMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal Tcentityname As String, ByVal gcKSINSQL As String) As String

        getCDSLDebarredEntityMaster = String.Empty

        Select Case tnAngleselection
            Case 1
                getCDSLDebarredEntityMaster = StringResources.ReadString(31221)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31320)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31419)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31516)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31609)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31708)
                getCDSLDebarredEntityMaster += StringResources.ReadString(18692)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31825)
            Case 2
                getCDSLDebarredEntityMaster = StringResources.ReadString(31948)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31320)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32051)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32150)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32245)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32340)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32437)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32528)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32623)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32732)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32837)
                getCDSLDebarredEntityMaster += StringResources.ReadString(32936)
                getCDSLDebarredEntityMaster += StringResources.ReadString(33031)
                getCDSLDebarredEntityMaster += StringResources.ReadString(31708)
                getCDSLDebarredEntityMaster += StringResources.ReadString(33132)
                getCDSLDebarredEntityMaster += StringResources.ReadString(33233)
            Case 3
                getCDSLDebarredEntityMaster = StringResources.ReadString(33354)
                ' The entity filter goes between fragment 33354 and fragment 33711. The tail is
                ' appended whether or not the filter is present, so it must stay after this block
                ' to keep the text in order.
                If Tcentityname <> "" Then
                    getCDSLDebarredEntityMaster += StringResources.ReadString(33608) & SqlText(Tcentityname) & StringResources.ReadString(751)
                End If
                getCDSLDebarredEntityMaster += StringResources.ReadString(33711)
            Case 4
                getCDSLDebarredEntityMaster = StringResources.ReadString(33816)
        End Select

        ' Same flag step. Each call overwrites RandomNum whichever selector was used.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLDebarredEntityMaster = getCDSLDebarredEntityMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLDebarredEntityMaster)
            getCDSLDebarredEntityMaster = CommonCryptoEngine.EncryptSql(getCDSLDebarredEntityMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLDebarredEntityMaster)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 is one fragment. Selectors 2 to 4 are fixed runs, and selectors 3 and 4 end with
    ''' the same optional dp-id filter.
    ''' </summary>
    Public Function getCDSLDepositorymaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcdpid As String, ByVal gcKSINSQL As String) As String
        getCDSLDepositorymaster = String.Empty
        Select Case tnAngleselection
            Case 1
                ' Selector 2 is a fixed run that shares fragments 34624 and 34717 with selector 3.
                ' It has no filter.
                getCDSLDepositorymaster = StringResources.ReadString(34132)
            Case 2
                getCDSLDepositorymaster = StringResources.ReadString(34446)
                getCDSLDepositorymaster += StringResources.ReadString(34537)
                getCDSLDepositorymaster += StringResources.ReadString(34624)
                getCDSLDepositorymaster += StringResources.ReadString(34717)
                getCDSLDepositorymaster += StringResources.ReadString(34800)
                getCDSLDepositorymaster += StringResources.ReadString(34877)
            Case 3
                getCDSLDepositorymaster = StringResources.ReadString(34966)
                getCDSLDepositorymaster += StringResources.ReadString(35055)
                getCDSLDepositorymaster += StringResources.ReadString(35140)
                getCDSLDepositorymaster += StringResources.ReadString(35235)
                getCDSLDepositorymaster += StringResources.ReadString(35330)
                getCDSLDepositorymaster += StringResources.ReadString(35425)
                getCDSLDepositorymaster += StringResources.ReadString(34624)
                getCDSLDepositorymaster += StringResources.ReadString(34717)
                getCDSLDepositorymaster += StringResources.ReadString(35520)
                getCDSLDepositorymaster += StringResources.ReadString(34877)
                ' The dp id is quote-doubled but not trimmed here, unlike the trimmed id used in
                ' getCDSLCompany. " 12 " keeps its spaces inside the literal.
                If tcdpid <> "" Then
                    getCDSLDepositorymaster += StringResources.ReadString(35595) & SqlText(tcdpid) & StringResources.ReadString(13870)
                End If
            Case 4
                ' Selector 4 shares fragments 35140 to 35425 and the dp-id filter with selector 3.
                ' It differs in the opening and closing fragments.
                getCDSLDepositorymaster = StringResources.ReadString(35664)
                getCDSLDepositorymaster += StringResources.ReadString(35765)
                getCDSLDepositorymaster += StringResources.ReadString(35140)
                getCDSLDepositorymaster += StringResources.ReadString(35235)
                getCDSLDepositorymaster += StringResources.ReadString(35330)
                getCDSLDepositorymaster += StringResources.ReadString(35425)
                getCDSLDepositorymaster += StringResources.ReadString(35858)
                getCDSLDepositorymaster += StringResources.ReadString(35953)
                getCDSLDepositorymaster += StringResources.ReadString(36042)
                getCDSLDepositorymaster += StringResources.ReadString(36127)
                If tcdpid <> "" Then
                    getCDSLDepositorymaster += StringResources.ReadString(35595) & SqlText(tcdpid) & StringResources.ReadString(13870)
                End If
        End Select

        ' Same flag step. Selectors outside 1 to 4 reach it with String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLDepositorymaster = getCDSLDepositorymaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLDepositorymaster)
            getCDSLDepositorymaster = CommonCryptoEngine.EncryptSql(getCDSLDepositorymaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLDepositorymaster)

        End If

    End Function


    ''' <summary>
    ''' Selectors 1 to 4 are fixed runs, and the pairs 1/2 and 3/4 share most fragments. Selectors 5
    ''' and 6 are single fragments. Selectors 7 and 8 add an optional firm list and its item count.
    ''' tcdfamilycode is not read in the shown lines.
    ''' </summary>
    Public Function getCDSLFamilymaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcdfamilycode As String, ByVal tcfirm As String, ByVal gcKSINSQL As String) As String
        getCDSLFamilymaster = String.Empty
        Select Case tnAngleselection
            Case 1
                getCDSLFamilymaster = StringResources.ReadString(36257)
                getCDSLFamilymaster += StringResources.ReadString(36338)
                getCDSLFamilymaster += StringResources.ReadString(36431)
                getCDSLFamilymaster += StringResources.ReadString(36542)
                getCDSLFamilymaster += StringResources.ReadString(36641)
                getCDSLFamilymaster += StringResources.ReadString(36750)
                getCDSLFamilymaster += StringResources.ReadString(36847)
                getCDSLFamilymaster += StringResources.ReadString(36936)
                getCDSLFamilymaster += StringResources.ReadString(37106)
                getCDSLFamilymaster += StringResources.ReadString(37219)
                getCDSLFamilymaster += StringResources.ReadString(37421)
            Case 2
                ' Selector 2 keeps the selector 1 layout and swaps three inner fragments and the
                ' opening one. Both end with fragment 37421.
                getCDSLFamilymaster = StringResources.ReadString(37571)
                getCDSLFamilymaster += StringResources.ReadString(36338)
                getCDSLFamilymaster += StringResources.ReadString(36431)
                getCDSLFamilymaster += StringResources.ReadString(36542)
                getCDSLFamilymaster += StringResources.ReadString(36641)
                getCDSLFamilymaster += StringResources.ReadString(36750)
                getCDSLFamilymaster += StringResources.ReadString(37650)
                getCDSLFamilymaster += StringResources.ReadString(37747)
                getCDSLFamilymaster += StringResources.ReadString(37106)
                getCDSLFamilymaster += StringResources.ReadString(37925)
                getCDSLFamilymaster += StringResources.ReadString(37421)
            Case 3
                ' Selector 3 shares its first thirteen fragments after the opener, from 36338
                ' through 39166, with selector 4. The two differ near the end. Both close with
                ' fragment 39819.
                getCDSLFamilymaster = StringResources.ReadString(38135)
                getCDSLFamilymaster += StringResources.ReadString(36338)
                getCDSLFamilymaster += StringResources.ReadString(38210)
                getCDSLFamilymaster += StringResources.ReadString(38315)
                getCDSLFamilymaster += StringResources.ReadString(38408)
                getCDSLFamilymaster += StringResources.ReadString(38513)
                getCDSLFamilymaster += StringResources.ReadString(38614)
                getCDSLFamilymaster += StringResources.ReadString(38715)
                getCDSLFamilymaster += StringResources.ReadString(38816)
                getCDSLFamilymaster += StringResources.ReadString(38897)
                getCDSLFamilymaster += StringResources.ReadString(38984)
                getCDSLFamilymaster += StringResources.ReadString(39067)
                getCDSLFamilymaster += StringResources.ReadString(39166)
                getCDSLFamilymaster += StringResources.ReadString(39257)
                getCDSLFamilymaster += StringResources.ReadString(39342)
                getCDSLFamilymaster += StringResources.ReadString(39510)
                getCDSLFamilymaster += StringResources.ReadString(39621)
                getCDSLFamilymaster += StringResources.ReadString(39819)
            Case 4
                getCDSLFamilymaster = StringResources.ReadString(39983)
                getCDSLFamilymaster += StringResources.ReadString(36338)
                getCDSLFamilymaster += StringResources.ReadString(38210)
                getCDSLFamilymaster += StringResources.ReadString(38315)
                getCDSLFamilymaster += StringResources.ReadString(38408)
                getCDSLFamilymaster += StringResources.ReadString(38513)
                getCDSLFamilymaster += StringResources.ReadString(38614)
                getCDSLFamilymaster += StringResources.ReadString(38715)
                getCDSLFamilymaster += StringResources.ReadString(38816)
                getCDSLFamilymaster += StringResources.ReadString(38897)
                getCDSLFamilymaster += StringResources.ReadString(38984)
                getCDSLFamilymaster += StringResources.ReadString(39067)
                getCDSLFamilymaster += StringResources.ReadString(39166)
                getCDSLFamilymaster += StringResources.ReadString(40058)
                getCDSLFamilymaster += StringResources.ReadString(40151)
                getCDSLFamilymaster += StringResources.ReadString(39510)
                getCDSLFamilymaster += StringResources.ReadString(40327)
                getCDSLFamilymaster += StringResources.ReadString(39819)
            Case 5
                getCDSLFamilymaster = StringResources.ReadString(40533)
            Case 6
                getCDSLFamilymaster = StringResources.ReadString(40773)
            Case 7
                ' In selector 7, tcfirm follows fragment 41246 with no closing fragment of its
                ' own. The shared fragment 41291 is appended whether or not a firm is given.
                getCDSLFamilymaster = StringResources.ReadString(41021)
                getCDSLFamilymaster += StringResources.ReadString(41161)
                If tcfirm <> "" Then
                    getCDSLFamilymaster += StringResources.ReadString(41246) & tcfirm
                End If
                getCDSLFamilymaster += StringResources.ReadString(41291)
                If tcfirm <> "" Then
                    ' Appends the count of comma-separated pieces last. For example, "A,B" adds 2.
                    ' Nothing follows the count in this selector.
                    getCDSLFamilymaster += StringResources.ReadString(41360) & tcfirm.Split(","c).Count().ToString()
                End If

            Case 8
                ' Selector 8 wraps tcfirm between fragments 41492 and 41541, where selector 7 used
                ' 41246 alone. The rest of the layout is the same.
                getCDSLFamilymaster = StringResources.ReadString(41021)
                getCDSLFamilymaster += StringResources.ReadString(41399)
                If tcfirm <> "" Then
                    getCDSLFamilymaster += StringResources.ReadString(41492) & tcfirm & StringResources.ReadString(41541)
                End If
                getCDSLFamilymaster += StringResources.ReadString(41291)
                If tcfirm <> "" Then
                    getCDSLFamilymaster += StringResources.ReadString(41360) & tcfirm.Split(","c).Count().ToString()
                End If

        End Select

        ' Same flag step. Under the flag, the random tail follows the count digits directly after
        ' fragment 2146, so the two never run together.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLFamilymaster = getCDSLFamilymaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLFamilymaster)
            getCDSLFamilymaster = CommonCryptoEngine.EncryptSql(getCDSLFamilymaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLFamilymaster)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 is a fixed run plus an optional account-code filter. Selector 2 is one fragment.
    ''' Selector 3 is a fixed run.
    ''' </summary>
    Public Function getCDSLGeneralaccount(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcaccountcode As String, ByVal gcKSINSQL As String) As String

        getCDSLGeneralaccount = String.Empty

        Select Case tnAngleselection
            Case 1
                getCDSLGeneralaccount = StringResources.ReadString(41546)
                getCDSLGeneralaccount += StringResources.ReadString(41619)
                getCDSLGeneralaccount += StringResources.ReadString(41710)
                getCDSLGeneralaccount += StringResources.ReadString(41807)
                getCDSLGeneralaccount += StringResources.ReadString(41914)
                getCDSLGeneralaccount += StringResources.ReadString(42005)
                getCDSLGeneralaccount += StringResources.ReadString(13278)
                getCDSLGeneralaccount += StringResources.ReadString(42110)
                getCDSLGeneralaccount += StringResources.ReadString(42223)
                ' The account filter is appended only for a non-empty code and is quote-doubled. A
                ' Nothing code compares equal to "" and is skipped.
                If tcaccountcode <> "" Then
                    getCDSLGeneralaccount += StringResources.ReadString(42304) & SqlText(tcaccountcode) & StringResources.ReadString(13870)
                End If
            Case 2
                getCDSLGeneralaccount = StringResources.ReadString(42347)
            Case 3
                getCDSLGeneralaccount = StringResources.ReadString(42575)
                getCDSLGeneralaccount += StringResources.ReadString(42682)
                getCDSLGeneralaccount += StringResources.ReadString(42789)
                getCDSLGeneralaccount += StringResources.ReadString(42878)
                getCDSLGeneralaccount += StringResources.ReadString(42963)
                getCDSLGeneralaccount += StringResources.ReadString(43078)
                getCDSLGeneralaccount += StringResources.ReadString(43127)
        End Select

        ' Same flag step. An unlisted selector still produces an encrypted suffix-only text when
        ' flagged.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLGeneralaccount = getCDSLGeneralaccount + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLGeneralaccount)
            getCDSLGeneralaccount = CommonCryptoEngine.EncryptSql(getCDSLGeneralaccount, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLGeneralaccount)

        End If

    End Function


    ''' <summary>
    ''' Selector 2 can add a group-code filter. Selectors 1 and 3 return single fragments.
    ''' </summary>
    Public Function getCDSLGroupMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcgroupcode As String, ByVal gcKSINSQL As String) As String

        getCDSLGroupMaster = String.Empty

        Select Case tnAngleselection
            Case 1
                getCDSLGroupMaster = StringResources.ReadString(43176)
            Case 2
                getCDSLGroupMaster = StringResources.ReadString(44284)
                ' The test trims the code, so a code made only of spaces is skipped. The inserted
                ' value is the untrimmed code, so " G1 " goes in with its spaces. Trim is called
                ' before the test, so the code must not be Nothing when selector 2 is used.
                If tcgroupcode.Trim <> "" Then
                    getCDSLGroupMaster += StringResources.ReadString(45874) & SqlText(tcgroupcode) & StringResources.ReadString(13870)
                End If
            Case 3
                getCDSLGroupMaster = StringResources.ReadString(45923)
        End Select

        ' Same flag step. Selector 2 with no code produces the same text as before the filter,
        ' plus the random tail under the flag.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLGroupMaster = getCDSLGroupMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLGroupMaster)
            getCDSLGroupMaster = CommonCryptoEngine.EncryptSql(getCDSLGroupMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLGroupMaster)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 has an optional ISIN filter. Selector 2 is fixed. Selectors 3 and 4 always wrap
    ''' the BO id. Selector 5 has three optional filters. Selector 6 is fixed. tcdpid is not read in
    ''' the shown lines.
    ''' </summary>
    Public Function getCDSLPromotersdefMAsters(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcboid As String, ByVal tcdpid As String, ByVal tcfirm As String, ByVal tcisin As String, ByVal gcKSINSQL As String) As String
        getCDSLPromotersdefMAsters = String.Empty
        Select Case tnAngleselection
            Case 1
                getCDSLPromotersdefMAsters = StringResources.ReadString(46171)
                ' Trim is called on tcisin before the test, so selector 1 needs a non-Nothing ISIN
                ' even when no filter is wanted. Pass "" to skip the filter.
                If tcisin.Trim <> "" Then
                    getCDSLPromotersdefMAsters += StringResources.ReadString(46399) & SqlText(tcisin) & StringResources.ReadString(13870)
                End If
            Case 2
                getCDSLPromotersdefMAsters = StringResources.ReadString(46450)
                getCDSLPromotersdefMAsters += StringResources.ReadString(46549)
                getCDSLPromotersdefMAsters += StringResources.ReadString(46636)
                getCDSLPromotersdefMAsters += StringResources.ReadString(46715)
            Case 3
                ' Selectors 3 and 4 each wrap the quote-doubled BO id between two fixed fragments
                ' with no emptiness test. They differ in both fragments.
                getCDSLPromotersdefMAsters = StringResources.ReadString(46810) & SqlText(tcboid) & StringResources.ReadString(47088)
            Case 4
                getCDSLPromotersdefMAsters = StringResources.ReadString(47093) & SqlText(tcboid) & StringResources.ReadString(751)
            Case 5
                getCDSLPromotersdefMAsters = StringResources.ReadString(47733)
                getCDSLPromotersdefMAsters += StringResources.ReadString(47826)
                getCDSLPromotersdefMAsters += StringResources.ReadString(47913)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48002)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48089)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48172)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48273)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48356)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48439)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48554)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48663)
                ' The three filters are tested independently and appended in the fixed order firm,
                ' BO id, ISIN. With firm and ISIN set but the BO id blank, the firm and ISIN
                ' filters go in with nothing between them. Each test calls Trim, so all three
                ' values must be non-Nothing for selector 5.
                If tcfirm.Trim <> "" Then
                    getCDSLPromotersdefMAsters += StringResources.ReadString(48774) & SqlText(tcfirm) & StringResources.ReadString(13870)
                End If
                If tcboid.Trim <> "" Then
                    getCDSLPromotersdefMAsters += StringResources.ReadString(48837) & SqlText(tcboid) & StringResources.ReadString(13870)
                End If
                If tcisin.Trim <> "" Then
                    getCDSLPromotersdefMAsters += StringResources.ReadString(48902) & SqlText(tcisin) & StringResources.ReadString(13870)
                End If

            Case 6
                ' Selector 6 shares fragment 48439 with selector 5 but takes no caller values.
                getCDSLPromotersdefMAsters = StringResources.ReadString(48961)
                getCDSLPromotersdefMAsters += StringResources.ReadString(49064)
                getCDSLPromotersdefMAsters += StringResources.ReadString(49133)
                getCDSLPromotersdefMAsters += StringResources.ReadString(49210)
                getCDSLPromotersdefMAsters += StringResources.ReadString(48439)
                getCDSLPromotersdefMAsters += StringResources.ReadString(49454)
                getCDSLPromotersdefMAsters += StringResources.ReadString(49561)
        End Select

        ' Same flag step. Selectors outside 1 to 6 reach it with String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLPromotersdefMAsters = getCDSLPromotersdefMAsters + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLPromotersdefMAsters)
            getCDSLPromotersdefMAsters = CommonCryptoEngine.EncryptSql(getCDSLPromotersdefMAsters, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLPromotersdefMAsters)

        End If

    End Function


    ''' <summary>
    ''' Selector 2 adds an optional region-code filter. Selector 4 adds an optional firm list and
    ''' count. Selectors 1 and 3 are single fragments, and selector 5 adds nothing.
    ''' </summary>
    Public Function getCDSLRegionMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcregioncode As String, ByVal tcfirm As String, ByVal gcKSINSQL As String) As String

        getCDSLRegionMaster = String.Empty

        Select Case tnAngleselection
            Case 1
                getCDSLRegionMaster = StringResources.ReadString(49668)
            Case 2
                getCDSLRegionMaster = StringResources.ReadString(50978)
                ' The region code is quote-doubled and closed with fragment 751. It is appended
                ' only when non-empty.
                If tcregioncode <> "" Then
                    getCDSLRegionMaster += StringResources.ReadString(52552) & SqlText(tcregioncode) & StringResources.ReadString(751)
                End If
            Case 3
                getCDSLRegionMaster = StringResources.ReadString(52591)
            Case 4
                ' Selector 4 reuses fragments 41246 and 41360 from the family method, with its own
                ' closing fragment 53021 after the list. Fragment 53024 sits between the list and
                ' the count whether or not a firm is given.
                getCDSLRegionMaster = StringResources.ReadString(52811)
                If tcfirm <> "" Then
                    getCDSLRegionMaster += StringResources.ReadString(41246) & tcfirm & StringResources.ReadString(53021)
                End If
                getCDSLRegionMaster += StringResources.ReadString(53024)
                If tcfirm <> "" Then
                    ' The count comes from the same tcfirm as the list, so "X,Y,Z" adds 3. It is
                    ' omitted when tcfirm is empty.
                    getCDSLRegionMaster += StringResources.ReadString(41360) & tcfirm.Split(","c).Count().ToString()
                End If
            Case 5
        End Select

        ' Same flag step. Selector 5 is listed but adds nothing, so it reaches this step with
        ' String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLRegionMaster = getCDSLRegionMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLRegionMaster)
            getCDSLRegionMaster = CommonCryptoEngine.EncryptSql(getCDSLRegionMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLRegionMaster)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 is fixed. Selector 2 is fixed plus an optional rejection-code filter. Selector 3
    ''' is fixed. Using += from the String.Empty start has the same effect as assigning the first
    ''' fragment.
    ''' </summary>
    Public Function getCDSLRejectionMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcrejectioncode As String, ByVal gcKSINSQL As String) As String

        getCDSLRejectionMaster = String.Empty

        Select Case tnAngleselection

            Case 1
                getCDSLRejectionMaster += StringResources.ReadString(53079)
                getCDSLRejectionMaster += StringResources.ReadString(53198)
                getCDSLRejectionMaster += StringResources.ReadString(53309)
            Case 2
                getCDSLRejectionMaster += StringResources.ReadString(53394)
                getCDSLRejectionMaster += StringResources.ReadString(53515)
                getCDSLRejectionMaster += StringResources.ReadString(53198)
                ' The filter follows the shared fragment 53198, which selector 1 also uses. It is
                ' appended only for a non-empty code.
                If tcrejectioncode <> "" Then
                    getCDSLRejectionMaster += StringResources.ReadString(53618) & SqlText(tcrejectioncode) & StringResources.ReadString(751)
                End If

            Case 3
                getCDSLRejectionMaster += StringResources.ReadString(53703)
                getCDSLRejectionMaster += StringResources.ReadString(53820)

        End Select

        ' Same flag step. Selectors other than 1 to 3 reach it empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLRejectionMaster = getCDSLRejectionMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLRejectionMaster)
            getCDSLRejectionMaster = CommonCryptoEngine.EncryptSql(getCDSLRejectionMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLRejectionMaster)

        End If

    End Function


    ''' <summary>
    ''' Selector 2 adds an optional remissier filter. Selector 4 adds an optional firm list with its
    ''' count. Selector 5 always inserts the branch code. Selectors 1 and 3 are single fragments.
    ''' </summary>
    Public Function getCDSLRemissierMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcremissiercode As String, ByVal tcfirm As String, ByVal tcbranchcode As String, ByVal gcKSINSQL As String) As String

        getCDSLRemissierMaster = String.Empty

        Select Case tnAngleselection

            Case 1
                getCDSLRemissierMaster = StringResources.ReadString(53929)

            Case 2
                getCDSLRemissierMaster = StringResources.ReadString(55293)
                ' The remissier code is quote-doubled and closed with fragment 751, and it is
                ' appended only when not empty.
                If tcremissiercode <> "" Then
                    getCDSLRemissierMaster += StringResources.ReadString(57067) & SqlText(tcremissiercode) & StringResources.ReadString(751)
                End If

            Case 3
                getCDSLRemissierMaster = StringResources.ReadString(57116)
            Case 4
                getCDSLRemissierMaster = StringResources.ReadString(57410)
                If tcfirm <> "" Then
                    ' The firm list and its piece count are added together in one statement, so
                    ' both are present or both absent. For example, "F1,F2" produces the list and
                    ' then 2, closed by fragment 13870.
                    getCDSLRemissierMaster += StringResources.ReadString(57620) & tcfirm & StringResources.ReadString(57667) & tcfirm.Split(","c).Count().ToString() & StringResources.ReadString(13870)
                End If
                getCDSLRemissierMaster = getCDSLRemissierMaster & ""
            Case 5
                ' Selector 5 is a single statement that always wraps the quote-doubled branch
                ' code. A blank branch code leaves fragments 57799 and 751 adjacent.
                getCDSLRemissierMaster = StringResources.ReadString(57799) & SqlText(tcbranchcode) & StringResources.ReadString(751)

        End Select

        ' Same flag step. It runs after whichever selector body was chosen and uses the same key
        ' as every other method.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLRemissierMaster = getCDSLRemissierMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLRemissierMaster)
            getCDSLRemissierMaster = CommonCryptoEngine.EncryptSql(getCDSLRemissierMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLRemissierMaster)

        End If

    End Function


    ''' <summary>
    ''' Selector 1 is one fragment. Selector 2 is a fixed run with an optional SMS-code filter.
    ''' Selector 3 adds nothing.
    ''' </summary>
    Public Function getCDSLSMSMessageDetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcsmscode As String, ByVal gcKSINSQL As String) As String
        getCDSLSMSMessageDetails = String.Empty
        Select Case tnAngleselection
            Case 1
                getCDSLSMSMessageDetails = StringResources.ReadString(58029)
            Case 2
                getCDSLSMSMessageDetails = ""
                getCDSLSMSMessageDetails += StringResources.ReadString(58207)
                getCDSLSMSMessageDetails += StringResources.ReadString(58306)
                getCDSLSMSMessageDetails += StringResources.ReadString(58397)
                getCDSLSMSMessageDetails += StringResources.ReadString(58478)
                ' The SMS code is quote-doubled and appended after fragment 58478 only when
                ' non-empty.
                If tcsmscode <> "" Then
                    getCDSLSMSMessageDetails += StringResources.ReadString(58567) & SqlText(tcsmscode) & StringResources.ReadString(751)
                End If
            Case 3

        End Select

        ' Same flag step. Selector 3 reaches it with String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLSMSMessageDetails = getCDSLSMSMessageDetails + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLSMSMessageDetails)
            getCDSLSMSMessageDetails = CommonCryptoEngine.EncryptSql(getCDSLSMSMessageDetails, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLSMSMessageDetails)

        End If

    End Function


    ''' <summary>
    ''' Selector 2 adds an optional provider filter. Selectors 1 and 3 are single fragments, and
    ''' selector 4 adds nothing.
    ''' </summary>
    Public Function getCDSLSMSProvider(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcsmsprovider As String, ByVal gcKSINSQL As String) As String
        getCDSLSMSProvider = String.Empty
        Select Case tnAngleselection

            Case 1
                getCDSLSMSProvider = StringResources.ReadString(58638)

            Case 2
                getCDSLSMSProvider = StringResources.ReadString(59178)
                ' The provider value is quote-doubled but not trimmed before insertion.
                If tcsmsprovider <> "" Then
                    getCDSLSMSProvider += StringResources.ReadString(60112) & SqlText(tcsmsprovider) & StringResources.ReadString(751)
                End If
            Case 3
                getCDSLSMSProvider = StringResources.ReadString(60163)
            Case 4

        End Select

        ' Same flag step. Selector 4 reaches it with String.Empty, as does any unlisted selector.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLSMSProvider = getCDSLSMSProvider + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLSMSProvider)
            getCDSLSMSProvider = CommonCryptoEngine.EncryptSql(getCDSLSMSProvider, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLSMSProvider)

        End If

    End Function


    ''' <summary>
    ''' Selector 2 adds an optional subfamily filter. Selector 3 adds an optional firm block.
    ''' Selector 4 is a fixed pair. Selector 1 is one fragment.
    ''' </summary>
    Public Function getCDSLSubfamily(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcsubfamilycode As String, ByVal tcfirm As String, ByVal gcKSINSQL As String) As String

        getCDSLSubfamily = String.Empty

        Select Case tnAngleselection
            Case 1
                getCDSLSubfamily = StringResources.ReadString(60315)
            Case 2
                getCDSLSubfamily = StringResources.ReadString(61925)
                ' The subfamily code is quote-doubled and closed with fragment 751. It is skipped
                ' when empty or Nothing.
                If tcsubfamilycode <> "" Then
                    getCDSLSubfamily += StringResources.ReadString(63837) & SqlText(tcsubfamilycode) & StringResources.ReadString(751)
                End If
            Case 3
                getCDSLSubfamily = StringResources.ReadString(63886)
                getCDSLSubfamily += StringResources.ReadString(63955)
                ' Unlike the family and region methods, the list, the joining fragment 64076 and
                ' the count are all inside one test. With an empty firm, selector 3 ends right
                ' after fragment 63955.
                If tcfirm <> "" Then
                    getCDSLSubfamily += StringResources.ReadString(41492) & tcfirm & StringResources.ReadString(41541)
                    getCDSLSubfamily += StringResources.ReadString(64076)
                    getCDSLSubfamily += StringResources.ReadString(41360) & tcfirm.Split(","c).Count().ToString()
                End If

            Case 4
                getCDSLSubfamily = StringResources.ReadString(64147)
                getCDSLSubfamily += StringResources.ReadString(64325)

        End Select

        ' Same flag step. Selectors outside 1 to 4 reach it with String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLSubfamily = getCDSLSubfamily + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLSubfamily)
            getCDSLSubfamily = CommonCryptoEngine.EncryptSql(getCDSLSubfamily, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLSubfamily)

        End If

    End Function


    ''' <summary>
    ''' Each selector uses a different subset of the arguments. Selector 1 uses the financial year.
    ''' Selector 2 uses three optional filters. Selector 3 uses the financial year, and selector 4
    ''' uses the series tag. Selector 5 uses firm and branch, selector 6 uses optional firm and
    ''' branch filters, and selector 7 uses the firm list with its count. tcaccountcode is not read
    ''' in the shown lines.
    ''' </summary>
    Public Function getCDSLVoucherSeriesMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfinancialyear As String, ByVal tcseriestag As String, ByVal tcfirm As String, ByVal tcbranch As String, ByVal tcaccountcode As String, ByVal tcseriescode As String, ByVal gcKSINSQL As String) As String

        getCDSLVoucherSeriesMast = String.Empty

        Select Case tnAngleselection

            Case 1
                getCDSLVoucherSeriesMast = StringResources.ReadString(64428)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64501)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64608)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64715)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64820)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64927)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65032)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65117)
                ' The financial year is always inserted in selector 1. An empty year leaves
                ' fragments 65317 and 13870 adjacent.
                getCDSLVoucherSeriesMast += StringResources.ReadString(65317) & SqlText(tcfinancialyear) & StringResources.ReadString(13870)

            Case 2
                ' Selector 2 opens with fragment 38135, the same one that opens selector 3 of the
                ' family method. It shares 64501 to 64820 with selector 1.
                getCDSLVoucherSeriesMast = StringResources.ReadString(38135)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64501)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64608)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64715)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65368)
                getCDSLVoucherSeriesMast += StringResources.ReadString(64820)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65477)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65623)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65734)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65841)
                getCDSLVoucherSeriesMast += StringResources.ReadString(65964)
                getCDSLVoucherSeriesMast += StringResources.ReadString(66067)
                getCDSLVoucherSeriesMast += StringResources.ReadString(66178)
                getCDSLVoucherSeriesMast += StringResources.ReadString(66277)
                ' The three filters are tested independently and appended in the order year,
                ' series code, series tag, each closed with fragment 751. Any combination can
                ' appear, for example year and tag without code.
                If tcfinancialyear <> "" Then
                    getCDSLVoucherSeriesMast += StringResources.ReadString(66477) & SqlText(tcfinancialyear) & StringResources.ReadString(751)
                End If
                If tcseriescode <> "" Then
                    getCDSLVoucherSeriesMast += StringResources.ReadString(66524) & SqlText(tcseriescode) & StringResources.ReadString(751)
                End If
                If tcseriestag <> "" Then
                    getCDSLVoucherSeriesMast += StringResources.ReadString(66565) & SqlText(tcseriestag) & StringResources.ReadString(751)
                End If

            Case 3
                getCDSLVoucherSeriesMast = StringResources.ReadString(66602)
                ' The year is inserted between fixed head and tail fragments with no emptiness
                ' test.
                getCDSLVoucherSeriesMast += StringResources.ReadString(66729) & SqlText(tcfinancialyear) & StringResources.ReadString(13870)
                getCDSLVoucherSeriesMast += StringResources.ReadString(66865)

            Case 4
                getCDSLVoucherSeriesMast = StringResources.ReadString(67003) & SqlText(tcseriestag) & StringResources.ReadString(13870)

            Case 5
                ' tcfirm is inserted raw while tcbranch is quote-doubled, and neither is tested
                ' for emptiness.
                getCDSLVoucherSeriesMast = StringResources.ReadString(67201) & tcfirm & StringResources.ReadString(67381) & SqlText(tcbranch) & StringResources.ReadString(13870)

            Case 6
                getCDSLVoucherSeriesMast = StringResources.ReadString(67422)
                getCDSLVoucherSeriesMast += StringResources.ReadString(67501)
                getCDSLVoucherSeriesMast += StringResources.ReadString(67578)
                ' Equals is called on the instance, so tcfirm and tcbranch must not be Nothing
                ' here, unlike the <> "" tests elsewhere that accept Nothing. The firm list is
                ' wrapped in fragments 67824 and 41541.
                If Not tcfirm.Equals(String.Empty) Then
                    getCDSLVoucherSeriesMast += StringResources.ReadString(67824) & tcfirm & StringResources.ReadString(41541)
                End If
                If Not tcbranch.Equals(String.Empty) Then
                    getCDSLVoucherSeriesMast += StringResources.ReadString(67869) & SqlText(tcbranch) & StringResources.ReadString(751)
                End If

                ' Fragment 67910 closes selector 6 after both optional filters, so it is present
                ' even when neither filter is added.
                getCDSLVoucherSeriesMast += StringResources.ReadString(67910)

            Case 7
                ' Selector 7 has the same shape as family selector 8, with list, middle fragment
                ' and count, but its middle fragment 68172 and tail 68243 are its own.
                getCDSLVoucherSeriesMast = StringResources.ReadString(67957)
                getCDSLVoucherSeriesMast += StringResources.ReadString(68091)
                If Not tcfirm.Equals(String.Empty) Then
                    getCDSLVoucherSeriesMast += StringResources.ReadString(41492) & tcfirm & StringResources.ReadString(41541)
                End If
                getCDSLVoucherSeriesMast += StringResources.ReadString(68172)
                If Not tcfirm.Equals(String.Empty) Then
                    ' For example, "A,B,C" adds 3 before the closing fragment 68243. With an empty
                    ' firm, both the list and the count are left out.
                    getCDSLVoucherSeriesMast += StringResources.ReadString(41360) & tcfirm.Split(","c).Count().ToString()
                End If
                getCDSLVoucherSeriesMast += StringResources.ReadString(68243)

        End Select

        ' Same flag step. A selector outside 1 to 7 reaches it with String.Empty.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            getCDSLVoucherSeriesMast = getCDSLVoucherSeriesMast + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getCDSLVoucherSeriesMast)
            getCDSLVoucherSeriesMast = CommonCryptoEngine.EncryptSql(getCDSLVoucherSeriesMast, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getCDSLVoucherSeriesMast)

        End If

    End Function


    ''' <summary>
    ''' Selector 2 adds an optional zonal-code filter. Selectors 1 and 3 are single fragments, and
    ''' selector 4 adds nothing. The method name begins with gst rather than get, so callers must
    ''' use it as spelled.
    ''' </summary>
    Public Function gstCDSLZonalMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tczonalcode As String, ByVal gcKSINSQL As String) As String

        gstCDSLZonalMaster = String.Empty

        Select Case tnAngleselection

            Case 1
                gstCDSLZonalMaster = StringResources.ReadString(68288)

            Case 2
                gstCDSLZonalMaster = StringResources.ReadString(69128)
                ' The zonal code is quote-doubled and closed with fragment 751 only when
                ' non-empty.
                If tczonalcode <> "" Then
                    gstCDSLZonalMaster += StringResources.ReadString(70254) & SqlText(tczonalcode) & StringResources.ReadString(751)
                End If

            Case 3
                gstCDSLZonalMaster = StringResources.ReadString(70293)

            Case 4

        End Select

        ' Same flag step. Selector 4 and unlisted selectors reach it with String.Empty, so under
        ' the flag they return only the encrypted suffix-plus-random text.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            gstCDSLZonalMaster = gstCDSLZonalMaster + StringResources.ReadString(2146) & RandomNum

            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & gstCDSLZonalMaster)
            gstCDSLZonalMaster = CommonCryptoEngine.EncryptSql(gstCDSLZonalMaster, StringResources.ReadString(2184))
            'logentry
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & gstCDSLZonalMaster)

        End If

    End Function

End Class
