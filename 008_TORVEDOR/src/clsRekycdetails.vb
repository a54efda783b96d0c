' Builds SQL text by joining fragments read by numeric id from StringResources, with caller values
' placed between them. Each public function picks its fragments from a selection number or a fixed
' sequence, adds keys such as client code, document id, common client number, firm number or
' nominee number, and returns the text without running it. Every function ends with the same
' optional step. When gcksinsql matches resource 2143, a random number is appended, the text is
' logged, passed through CommonCryptoEngine.EncryptSql with resource 2184, and logged again. That
' random number is left in the shared randomnum field for the caller to read.
Imports CCMService.Common
Imports Resources

''' <summary>
''' Apart from randomnum the class holds no state, so one instance can build any number of texts in
''' any order, but every caller of the same instance shares that one field.
''' </summary>
Public Class clsRekycdetails
    ''' <summary>
    ''' Holds the random suffix from the most recent call that took the encryption path. Each such
    ''' call overwrites it, and calls that skip encryption leave the previous value in place, so a
    ''' caller must read it right after the call that set it, on the same instance.
    ''' </summary>
    Public randomnum As String

    ''' <summary>
    ''' Returns one of thirteen fixed texts chosen by tnangleselection, with no caller values added.
    ''' A number outside 1 to 13 matches no case and leaves the text empty. For 0 the result is
    ''' therefore an empty string or, when encryption is requested, the encryption of only the
    ''' suffix fragment and the random number.
    ''' </summary>
    Public Function getlookupvalues(ByVal tnangleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Dim mcstring As String = ""
        ' Some cases append to mcstring and others assign to it. Because mcstring is still empty
        ' at this point, both forms give the same result for every case.
        Select Case tnangleselection
            Case 1
                mcstring = mcstring & StringResources.ReadString(2701221)
            Case 2
                mcstring = mcstring & StringResources.ReadString(2175561)
            Case 3
                mcstring = StringResources.ReadString(2701443)
            Case 4
                mcstring = StringResources.ReadString(2701671)
            Case 5
                mcstring = StringResources.ReadString(2701919)
            Case 6
                mcstring = mcstring & StringResources.ReadString(2702169)
            Case 7
                mcstring = StringResources.ReadString(2702719)
            Case 8
                mcstring = mcstring & StringResources.ReadString(2702963)
            Case 9
                mcstring = mcstring & StringResources.ReadString(2703523)
                ' Case 9 joins two fragments in this order, and case 13 does the same with its own
                ' pair, so changing either id changes only part of that selection's text.
                mcstring = mcstring & StringResources.ReadString(2703873)
            Case 10
                mcstring = StringResources.ReadString(2704161)
            Case 11
                mcstring = StringResources.ReadString(2704363)
            Case 12
                mcstring = StringResources.ReadString(2704551)
            Case 13
                mcstring = StringResources.ReadString(2704636)
                mcstring = mcstring & StringResources.ReadString(2704751)
        End Select
        ' Only an exact match of gcksinsql with resource 2143 takes this path; any other value
        ' returns the assembled text as it stands.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1, so CStr gives text such as
            ' 0.7055475. It is stored on the instance before use so the caller can read the same
            ' value afterwards.
            randomnum = CStr(Rnd())
            ' The suffix is added before encryption, so two calls that build the same query pass
            ' EncryptSql plaintexts that differ only in the trailing number.
            mcstring = mcstring + StringResources.ReadString(2146) + randomnum
            ' The first log entry holds the text with its suffix before encryption, and the second
            ' holds what EncryptSql returned, so the two entries can be matched by order.
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcstring)
            ' Every function in this class passes resource 2184 as the second argument, so all of
            ' them share that one value, and changing the resource affects every encrypted result.
            mcstring = CommonCryptoEngine.EncryptSql(mcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcstring)
        End If
        Return mcstring
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : getpendingcount
    '! This function is used to get the pending kyc count details
    '!-----------------------------------------------------------------------
    '! Arguments
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function getpendingcount(Optional ByVal gcksinsql As String = Nothing) As String
        ' Joins a fixed run of eleven fragments with no parameters, so every call yields the same
        ' text apart from the optional random suffix. getmessagequery reads the very same ids in
        ' the same order, so the two functions return identical text, and changing any of these
        ' resources affects both.
        Dim mcstring As String = ""
        mcstring = mcstring + StringResources.ReadString(1523511)
        mcstring = mcstring + StringResources.ReadString(2704846)
        mcstring = mcstring + StringResources.ReadString(2704899)
        mcstring = mcstring + StringResources.ReadString(2704966)
        mcstring = mcstring + StringResources.ReadString(2705041)
        mcstring = mcstring + StringResources.ReadString(2705100)
        mcstring = mcstring + StringResources.ReadString(2705232)
        mcstring = mcstring + StringResources.ReadString(2705374)
        mcstring = mcstring + StringResources.ReadString(2705477)
        mcstring = mcstring + StringResources.ReadString(2705586)
        mcstring = mcstring + StringResources.ReadString(2705675)
        ' Same closing step as getlookupvalues: suffix, log, encrypt, log, with randomnum
        ' overwritten only on this path.
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcstring = mcstring + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcstring)
            mcstring = CommonCryptoEngine.EncryptSql(mcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcstring)
        End If
        Return mcstring
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : getfrmrefresh
    '! This function is used to get details of Refresh/ExportTOPDF /export to excel datas
    '!-----------------------------------------------------------------------
    '! Arguments
    '! chkEditEntireDt : to know if the criteria should be considered or not
    '! fromdate : to get list of upto which the datas are to be show for kyc changes in the rekyc page
    '! todate : to get the todate for kyc changes in the rekyc page 
    '! lcreuesttype : to get the requesttype
    '! lcfirmnaumber : to get the firm number
    '! lcclientcode : to get the clientcode
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function getfrmrefresh(ByVal chkEditEntireDt As Boolean, ByVal fromdate As String, ByVal todate As String, ByVal lcreuesttype As String, ByVal lcfirmnaumber As String, ByVal lcclientcode As String, Optional ByVal gcksinsql As String = Nothing) As String
        ' Builds a two-part text. The first part is nineteen fragments plus filters. Fragment
        ' 2707718 joins it to the second part, which starts with the same ten fragments (2705762
        ' to 2706287), then diverges, adds its own filters and ends with fragment 2709008. Both
        ' parts get the date range and client code filter under the same conditions, so the two
        ' halves stay limited to the same dates and client.
        Dim mcstring As String = String.Empty
        mcstring = mcstring + StringResources.ReadString(2705762)
        mcstring = mcstring + StringResources.ReadString(2705833)
        mcstring = mcstring + StringResources.ReadString(2705876)
        mcstring = mcstring + StringResources.ReadString(2705917)
        mcstring = mcstring + StringResources.ReadString(2705962)
        mcstring = mcstring + StringResources.ReadString(2706013)
        mcstring = mcstring + StringResources.ReadString(2706064)
        mcstring = mcstring + StringResources.ReadString(2706191)
        mcstring = mcstring + StringResources.ReadString(2706242)
        mcstring = mcstring + StringResources.ReadString(2706287)
        mcstring = mcstring + StringResources.ReadString(2706473)
        mcstring = mcstring + StringResources.ReadString(2706598)
        mcstring = mcstring + StringResources.ReadString(2706728)
        mcstring = mcstring + StringResources.ReadString(2706811)
        mcstring = mcstring + StringResources.ReadString(2706945)
        mcstring = mcstring + StringResources.ReadString(2707026)
        mcstring = mcstring + StringResources.ReadString(2707123)
        mcstring = mcstring + StringResources.ReadString(2707226)
        mcstring = mcstring + StringResources.ReadString(2707313)

        ' When chkEditEntireDt is False, both date bounds are added through EscapeSqlLiteral:
        ' fromdate between fragments 2707394 and 2707481, and todate between 1374924 and 190196.
        ' When it is True, no date bound is written and fromdate and todate are never read, so
        ' they may then be Nothing.
        If (Not (chkEditEntireDt)) Then
            mcstring = mcstring + StringResources.ReadString(2707394) + EscapeSqlLiteral(fromdate.ToString()) + StringResources.ReadString(2707481)
            mcstring = mcstring + StringResources.ReadString(1374924) + EscapeSqlLiteral(todate.ToString()) + StringResources.ReadString(190196)
        End If
        ' lcreuesttype, lcclientcode and lcfirmnaumber must not be Nothing, because each is
        ' dereferenced with ToString() before any test. The request type filter is added only when
        ' the value is non-empty after trimming: " R " adds a filter and "   " adds nothing. In
        ' this part the escaped value itself is not trimmed.
        If (lcreuesttype.ToString() IsNot Nothing And lcreuesttype.ToString().Trim() <> "") Then
            mcstring = mcstring + StringResources.ReadString(2707522) + EscapeSqlLiteral(lcreuesttype.ToString()) + StringResources.ReadString(2707599)
        End If
        ' The client code filter is skipped only for an exactly empty string. Otherwise the value
        ' is trimmed and escaped, so "AB'1 " is written as AB''1 between fragments 2707604 and
        ' 13870.
        If lcclientcode.ToString() <> "" Then
            mcstring = mcstring + StringResources.ReadString(2707604) + EscapeSqlLiteral(lcclientcode.ToString().Trim()) + StringResources.ReadString(13870)
        End If
        ' The firm filter is written only in this first part. It is added for any string value,
        ' including an empty one, trimmed and placed between fragments 2707661 and 13870.
        If lcfirmnaumber.ToString() IsNot Nothing Then
            mcstring = mcstring + StringResources.ReadString(2707661) + lcfirmnaumber.ToString().Trim() + StringResources.ReadString(13870)
        End If

        ' Fragment 2707718 joins the two parts. The header fragments that follow repeat those at
        ' the top, so editing one of the shared ids changes both halves.
        mcstring = mcstring + StringResources.ReadString(2707718)
        mcstring = mcstring + StringResources.ReadString(2705762)
        mcstring = mcstring + StringResources.ReadString(2705833)
        mcstring = mcstring + StringResources.ReadString(2705876)
        mcstring = mcstring + StringResources.ReadString(2705917)
        mcstring = mcstring + StringResources.ReadString(2705962)
        mcstring = mcstring + StringResources.ReadString(2706013)
        mcstring = mcstring + StringResources.ReadString(2706064)
        mcstring = mcstring + StringResources.ReadString(2706191)
        mcstring = mcstring + StringResources.ReadString(2706242)
        mcstring = mcstring + StringResources.ReadString(2706287)
        mcstring = mcstring + StringResources.ReadString(2707735)
        mcstring = mcstring + StringResources.ReadString(2707862)
        mcstring = mcstring + StringResources.ReadString(2706945)
        mcstring = mcstring + StringResources.ReadString(2707989)
        mcstring = mcstring + StringResources.ReadString(2708086)
        mcstring = mcstring + StringResources.ReadString(2708179)
        mcstring = mcstring + StringResources.ReadString(2708319)
        mcstring = mcstring + StringResources.ReadString(2708424)
        mcstring = mcstring + StringResources.ReadString(2708568)
        mcstring = mcstring + StringResources.ReadString(2708673)
        mcstring = mcstring + StringResources.ReadString(2708817)
        mcstring = mcstring + StringResources.ReadString(2705675)
        mcstring = mcstring + StringResources.ReadString(2708910)
        ' Same condition and same fragments as the first date filter, so both halves always cover
        ' the same range.
        If chkEditEntireDt = False Then
            mcstring = mcstring + StringResources.ReadString(2707394) + EscapeSqlLiteral(fromdate.ToString()) + StringResources.ReadString(2707481)
            mcstring = mcstring + StringResources.ReadString(1374924) + EscapeSqlLiteral(todate.ToString()) + StringResources.ReadString(190196)
        End If

        ' Here the request type follows fragment 2708981, is trimmed before escaping and is closed
        ' with fragment 751 instead of 2707599, so the two request type filters are not textually
        ' identical.
        If (lcreuesttype.ToString() IsNot Nothing And lcreuesttype.ToString() <> "") Then
            mcstring = mcstring + StringResources.ReadString(2708981) + EscapeSqlLiteral(lcreuesttype.ToString().Trim()) + StringResources.ReadString(751)
        End If

        ' Same client code filter as in the first part, built from the same fragments.
        If lcclientcode.ToString() <> "" Then
            mcstring = mcstring + StringResources.ReadString(2707604) + EscapeSqlLiteral(lcclientcode.ToString().Trim()) + StringResources.ReadString(13870)
        End If
        ' The closing fragment goes after all optional filters, so any new filter for the second
        ' part has to be added above this line.
        mcstring = mcstring + StringResources.ReadString(2709008)
        ' The whole two-part text, both halves together, gets the single random suffix and is
        ' encrypted as one string.
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcstring = mcstring + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcstring)
            mcstring = CommonCryptoEngine.EncryptSql(mcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcstring)
        End If
        Return mcstring
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : getprofiledata
    '! This function is used to get the profile details
    '!-----------------------------------------------------------------------
    '! Arguments
    '! tnangleselection  : to get the angleselection
    '! mncommonclientnumber  : to get the  commonclientnumber
    '! mcclientcode : to get the clientcode
    '! mnekycdocid: to get the docid 
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function getprofiledata(ByVal tnangleselection As Integer, ByVal mncommonclientnumber As String, ByVal mcclientcode As String, ByVal mnekycdocid As String, Optional ByVal gcksinsql As String = Nothing) As String
        ' Selections 1 and 2 filter on mncommonclientnumber alone, while 3 to 5 filter on
        ' mcclientcode together with mnekycdocid. Any other selection yields empty text. In
        ' selections 3 to 5 both values go through EscapeSqlLiteral, so a quote inside them is
        ' doubled.
        Dim mcstring As String = ""

        Select Case tnangleselection
            Case 1
                mcstring = mcstring + StringResources.ReadString(2709087)
                mcstring = mcstring + StringResources.ReadString(2709206)
                mcstring = mcstring + StringResources.ReadString(2709325)
                mcstring = mcstring + StringResources.ReadString(2709410)
                ' The common client number is closed by fragment 13870, the same closing fragment
                ' used after firm numbers and client codes elsewhere in this class.
                mcstring = mcstring + StringResources.ReadString(2709519) + mncommonclientnumber + StringResources.ReadString(13870)
            Case 2
                mcstring = mcstring + StringResources.ReadString(2709590)
                mcstring = mcstring + StringResources.ReadString(2709685)
                mcstring = mcstring + StringResources.ReadString(2709774)
                ' Selection 2 uses its own opening fragments but the same key and the same closing
                ' fragment as selection 1.
                mcstring = mcstring + StringResources.ReadString(2709883) + mncommonclientnumber + StringResources.ReadString(13870)
            Case 3
                mcstring = mcstring + StringResources.ReadString(2709942)
                ' Selection 3 closes with fragment 53021 after the doc id, while selections 4 and
                ' 5 end on the doc id with no closing fragment.
                mcstring = mcstring + StringResources.ReadString(149672) + EscapeSqlLiteral(mcclientcode) + StringResources.ReadString(149717) + EscapeSqlLiteral(mnekycdocid) + StringResources.ReadString(53021)
            Case 4
                mcstring = mcstring + StringResources.ReadString(2710140)
                mcstring = mcstring + StringResources.ReadString(2710312)
                ' Fragments 2167541 and 2710389, which frame client code and doc id here, are also
                ' used by showbankdetails, showdematdetails and showsegmentdetails, so editing
                ' them changes all of those texts.
                mcstring = mcstring + StringResources.ReadString(2167541) + EscapeSqlLiteral(mcclientcode) + StringResources.ReadString(2710389) + EscapeSqlLiteral(mnekycdocid)
            Case 5
                mcstring = mcstring + StringResources.ReadString(2710438)
                mcstring = mcstring + StringResources.ReadString(2710590)
                mcstring = mcstring + StringResources.ReadString(2167541) + EscapeSqlLiteral(mcclientcode) + StringResources.ReadString(2710389) + EscapeSqlLiteral(mnekycdocid)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcstring = mcstring + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcstring)
            mcstring = CommonCryptoEngine.EncryptSql(mcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcstring)
        End If
        Return mcstring
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : showaddressdetails
    '! This function is used to get the addressdetails
    '!-----------------------------------------------------------------------
    '! Arguments
    '! loclsconnect -- object variable which will have the oracle connection details
    '! tnangleselection -- to get the angleselection
    '! mncommonclientnumber --to get the commonclientnumber
    '! mcclientcode -to get the clientcode
    '! mnekycdocid -- to get the docid document
    '! mcfirmnumber -- to get the firmnumber
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function showaddressdetails(ByVal loclsconnect As clsconnection, ByVal tnangleselection As Integer, ByVal mncommonclientnumber As String, ByVal mcclientcode As String, ByVal mnekycdocid As String, ByVal mcfirmnumber As String, Optional ByVal gcksinsql As String = Nothing) As String
        ' Selection 1 builds a long text keyed by mncommonclientnumber, inserted four times, plus
        ' the first four characters of loclsconnect.gcFinancialyear and mcfirmnumber. Selection 2
        ' is keyed by mcclientcode, mnekycdocid and mcfirmnumber and does not read loclsconnect.
        ' Any other selection returns empty text, or only the encrypted suffix.
        Dim mcSqlString As String = ""
        Select Case tnangleselection
            Case 1
                mcSqlString = mcSqlString + StringResources.ReadString(2710665)
                mcSqlString = mcSqlString + StringResources.ReadString(2710766)
                mcSqlString = mcSqlString + StringResources.ReadString(2710845)
                mcSqlString = mcSqlString + StringResources.ReadString(2710924)
                mcSqlString = mcSqlString + StringResources.ReadString(2711007)
                mcSqlString = mcSqlString + StringResources.ReadString(2711090)
                mcSqlString = mcSqlString + StringResources.ReadString(2711173)
                mcSqlString = mcSqlString + StringResources.ReadString(2711254)
                mcSqlString = mcSqlString + StringResources.ReadString(2711331)
                mcSqlString = mcSqlString + StringResources.ReadString(2711406)
                mcSqlString = mcSqlString + StringResources.ReadString(2711519)
                mcSqlString = mcSqlString + StringResources.ReadString(2711614)
                mcSqlString = mcSqlString + StringResources.ReadString(2711846)
                mcSqlString = mcSqlString + StringResources.ReadString(2712178)
                mcSqlString = mcSqlString + StringResources.ReadString(2712295)
                mcSqlString = mcSqlString + StringResources.ReadString(2712412)
                mcSqlString = mcSqlString + StringResources.ReadString(2712529)
                mcSqlString = mcSqlString + StringResources.ReadString(2712642)
                mcSqlString = mcSqlString + StringResources.ReadString(2712747)
                mcSqlString = mcSqlString + StringResources.ReadString(2712848)
                mcSqlString = mcSqlString + StringResources.ReadString(2712957)
                mcSqlString = mcSqlString + StringResources.ReadString(2713056)
                mcSqlString = mcSqlString + StringResources.ReadString(2713292)
                mcSqlString = mcSqlString + StringResources.ReadString(2713622)
                mcSqlString = mcSqlString + StringResources.ReadString(2713711)
                mcSqlString = mcSqlString + StringResources.ReadString(2713794)
                mcSqlString = mcSqlString + StringResources.ReadString(1200685)
                mcSqlString = mcSqlString + StringResources.ReadString(2713903)
                mcSqlString = mcSqlString + StringResources.ReadString(1200849)
                mcSqlString = mcSqlString + StringResources.ReadString(2713956)
                mcSqlString = mcSqlString + StringResources.ReadString(2714055)
                mcSqlString = mcSqlString + StringResources.ReadString(2714146)
                mcSqlString = mcSqlString + StringResources.ReadString(2714241)
                mcSqlString = mcSqlString + StringResources.ReadString(2714334)
                mcSqlString = mcSqlString + StringResources.ReadString(2714500)
                mcSqlString = mcSqlString + StringResources.ReadString(2714595)
                mcSqlString = mcSqlString + StringResources.ReadString(2714680)
                mcSqlString = mcSqlString + StringResources.ReadString(2714765)
                mcSqlString = mcSqlString + StringResources.ReadString(2714840)
                mcSqlString = mcSqlString + StringResources.ReadString(2714967)
                mcSqlString = mcSqlString + StringResources.ReadString(2715034)
                mcSqlString = mcSqlString + StringResources.ReadString(2715109)
                mcSqlString = mcSqlString + StringResources.ReadString(2715192)
                mcSqlString = mcSqlString + StringResources.ReadString(2715283)
                mcSqlString = mcSqlString + StringResources.ReadString(2715699)
                mcSqlString = mcSqlString + StringResources.ReadString(2715778)
                mcSqlString = mcSqlString + StringResources.ReadString(2715867)
                mcSqlString = mcSqlString + StringResources.ReadString(2715952)
                mcSqlString = mcSqlString + StringResources.ReadString(2716112)
                mcSqlString = mcSqlString + StringResources.ReadString(2716211)
                mcSqlString = mcSqlString + StringResources.ReadString(2716298)
                mcSqlString = mcSqlString + StringResources.ReadString(2716632)
                mcSqlString = mcSqlString + StringResources.ReadString(2716729)
                mcSqlString = mcSqlString + StringResources.ReadString(2716889)
                mcSqlString = mcSqlString + StringResources.ReadString(2716970)
                mcSqlString = mcSqlString + StringResources.ReadString(2717134)
                mcSqlString = mcSqlString + StringResources.ReadString(2717215)
                mcSqlString = mcSqlString + StringResources.ReadString(2717383)
                mcSqlString = mcSqlString + StringResources.ReadString(2717462)
                mcSqlString = mcSqlString + StringResources.ReadString(2717628)
                mcSqlString = mcSqlString + StringResources.ReadString(2717711)
                mcSqlString = mcSqlString + StringResources.ReadString(2717875)
                mcSqlString = mcSqlString + StringResources.ReadString(2717950)
                mcSqlString = mcSqlString + StringResources.ReadString(2718114)
                mcSqlString = mcSqlString + StringResources.ReadString(2718199)
                mcSqlString = mcSqlString + StringResources.ReadString(492876)
                mcSqlString = mcSqlString + StringResources.ReadString(2718371)
                mcSqlString = mcSqlString + StringResources.ReadString(2718537)
                mcSqlString = mcSqlString + StringResources.ReadString(2718622)
                mcSqlString = mcSqlString + StringResources.ReadString(2718794)
                mcSqlString = mcSqlString + StringResources.ReadString(2718875)
                mcSqlString = mcSqlString + StringResources.ReadString(2719045)
                ' Fragment 2719144 comes before the common client number both here and four lines
                ' below. The number is added with no closing fragment, so the next fragment has to
                ' supply whatever follows it.
                mcSqlString = mcSqlString + StringResources.ReadString(2719144) + mncommonclientnumber
                mcSqlString = mcSqlString + StringResources.ReadString(2719221)
                mcSqlString = mcSqlString + StringResources.ReadString(2719399)
                mcSqlString = mcSqlString + StringResources.ReadString(2719555)
                mcSqlString = mcSqlString + StringResources.ReadString(2719144) + mncommonclientnumber
                mcSqlString = mcSqlString + StringResources.ReadString(2719652)
                mcSqlString = mcSqlString + StringResources.ReadString(2719826)
                mcSqlString = mcSqlString + StringResources.ReadString(2719980) + mncommonclientnumber
                ' Substring(0, 4) takes the first four characters of gcFinancialyear, so in
                ' selection 1 loclsconnect must be set and that field must hold at least four
                ' characters, or the call throws before returning anything. For example, 12345678
                ' gives 1234.
                mcSqlString = mcSqlString + StringResources.ReadString(2720136) + loclsconnect.gcFinancialyear.Substring(0, 4) + StringResources.ReadString(2720165)
                mcSqlString = mcSqlString + StringResources.ReadString(2720206)
                mcSqlString = mcSqlString + StringResources.ReadString(2720368)
                mcSqlString = mcSqlString + StringResources.ReadString(2720455) + mncommonclientnumber
                ' The firm number comes last, between fragments 1431796 and 751, which ends
                ' selection 1.
                mcSqlString = mcSqlString + StringResources.ReadString(1431796) + mcfirmnumber + StringResources.ReadString(751)
            Case 2
                mcSqlString = mcSqlString + StringResources.ReadString(2720548)
                mcSqlString = mcSqlString + StringResources.ReadString(2720790)
                mcSqlString = mcSqlString + StringResources.ReadString(2721160)
                mcSqlString = mcSqlString + StringResources.ReadString(2721414)
                mcSqlString = mcSqlString + StringResources.ReadString(2721804)
                mcSqlString = mcSqlString + StringResources.ReadString(2722138)
                mcSqlString = mcSqlString + StringResources.ReadString(2722514)
                mcSqlString = mcSqlString + StringResources.ReadString(2722698)
                mcSqlString = mcSqlString + StringResources.ReadString(2722715)
                mcSqlString = mcSqlString + StringResources.ReadString(2722812)
                mcSqlString = mcSqlString + StringResources.ReadString(2722897)
                mcSqlString = mcSqlString + StringResources.ReadString(2722978)
                mcSqlString = mcSqlString + StringResources.ReadString(2723051)
                mcSqlString = mcSqlString + StringResources.ReadString(2723092)
                mcSqlString = mcSqlString + StringResources.ReadString(2723129)
                mcSqlString = mcSqlString + StringResources.ReadString(2723523)
                mcSqlString = mcSqlString + StringResources.ReadString(2723640)
                mcSqlString = mcSqlString + StringResources.ReadString(2723776)
                mcSqlString = mcSqlString + StringResources.ReadString(2723920)
                mcSqlString = mcSqlString + StringResources.ReadString(509007)
                mcSqlString = mcSqlString + StringResources.ReadString(509141)
                mcSqlString = mcSqlString + StringResources.ReadString(127237)
                mcSqlString = mcSqlString + StringResources.ReadString(2723987)
                ' All three keys of selection 2 are added on this one line, each after its own
                ' fragment, and the line ends with 751.
                mcSqlString = mcSqlString + StringResources.ReadString(2724143) + mcclientcode + StringResources.ReadString(2724234) + mnekycdocid + StringResources.ReadString(2724327) + mcfirmnumber + StringResources.ReadString(751)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcSqlString = mcSqlString + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcSqlString)
            mcSqlString = CommonCryptoEngine.EncryptSql(mcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcSqlString)
        End If
        Return mcSqlString
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : showbankdetails
    '! This function is used to get the bankdetails
    '!-----------------------------------------------------------------------
    '! Arguments
    '! loclsconnect -- object variable which will have the oracle connection details
    '! tnangleselection -- to get the angleselection
    '! mncommonclientnumber --to get the commonclientnumber
    '! mcclientcode -to get the clientcode
    '! mnekycdocid -- to get the docid document
    '! mcfirmnumber -- to get the firmnumber
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function showbankdetails(ByVal loclsconnect As clsconnection, ByVal tnangleselection As Integer, ByVal mncommonclientnumber As String, ByVal mcclientcode As String, ByVal mnekycdocid As String, ByVal mcfirmnumber As String, Optional ByVal gcksinsql As String = Nothing) As String
        ' Selection 1 is keyed by mncommonclientnumber and mcfirmnumber. Selection 2 is keyed by
        ' mcclientcode, mnekycdocid and mcfirmnumber. Each selection has a fixed head and a
        ' closing fragment after its filter line.
        Dim mcSqlString As String = ""
        Select Case tnangleselection
            Case 1
                mcSqlString = mcSqlString + StringResources.ReadString(2724412)
                mcSqlString = mcSqlString + StringResources.ReadString(2724457)
                mcSqlString = mcSqlString + StringResources.ReadString(2724486)
                mcSqlString = mcSqlString + StringResources.ReadString(2724557)
                mcSqlString = mcSqlString + StringResources.ReadString(2724739)
                mcSqlString = mcSqlString + StringResources.ReadString(2724802)
                mcSqlString = mcSqlString + StringResources.ReadString(2724863)
                mcSqlString = mcSqlString + StringResources.ReadString(2724918)
                mcSqlString = mcSqlString + StringResources.ReadString(2724993)
                mcSqlString = mcSqlString + StringResources.ReadString(2725141)
                mcSqlString = mcSqlString + StringResources.ReadString(2725194)
                mcSqlString = mcSqlString + StringResources.ReadString(2725277)
                mcSqlString = mcSqlString + StringResources.ReadString(2725340)
                ' Fragment 2725494, which opens the common-number filter, is shared with
                ' showdematdetails. The fragment before the firm number differs: 2725555 here and
                ' 2727386 there.
                mcSqlString = mcSqlString + StringResources.ReadString(2725494) + mncommonclientnumber + StringResources.ReadString(2725555) + mcfirmnumber + StringResources.ReadString(13870)
                mcSqlString = mcSqlString + StringResources.ReadString(2725604)
            Case 2
                mcSqlString = ""
                mcSqlString = mcSqlString + StringResources.ReadString(2725784)
                mcSqlString = mcSqlString + StringResources.ReadString(2725976)
                mcSqlString = mcSqlString + StringResources.ReadString(2726083)
                mcSqlString = mcSqlString + StringResources.ReadString(2726245)
                mcSqlString = mcSqlString + StringResources.ReadString(2726354)
                mcSqlString = mcSqlString + StringResources.ReadString(2726417)
                mcSqlString = mcSqlString + StringResources.ReadString(2726490)
                mcSqlString = mcSqlString + StringResources.ReadString(2726575)
                mcSqlString = mcSqlString + StringResources.ReadString(2726646)
                mcSqlString = mcSqlString + StringResources.ReadString(2726725)
                ' Only fragment 2727033, before the firm number, is specific to this function. The
                ' client code and doc id framing is shared with the other detail functions.
                mcSqlString = mcSqlString + StringResources.ReadString(2167541) + mcclientcode + StringResources.ReadString(2710389) + mnekycdocid + StringResources.ReadString(2727033) + mcfirmnumber + StringResources.ReadString(13870)
                mcSqlString = mcSqlString + StringResources.ReadString(2727082)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcSqlString = mcSqlString + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcSqlString)
            mcSqlString = CommonCryptoEngine.EncryptSql(mcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcSqlString)
        End If
        Return mcSqlString
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : showdematdetails
    '! This function is used to get the dematdetails
    '!-----------------------------------------------------------------------
    '! Arguments
    '! tnangleselection -- to get the angleselection
    '! mncommonclientnumber --to get the commonclientnumber
    '! mcclientcode -to get the clientcode
    '! mnekycdocid -- to get the docid document
    '! mcfirmnumber -- to get the firmnumber
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function showdematdetails(ByVal tnangleselection As Integer, ByVal mncommonclientnumber As String, ByVal mcclientcode As String, ByVal mnekycdocid As String, ByVal mcfirmnumber As String, Optional ByVal gcksinsql As String = Nothing) As String
        ' Same two-way split as showbankdetails: selection 1 by common client number and firm,
        ' selection 2 by client code, doc id and firm, each with one head fragment and one tail
        ' fragment.
        Dim mcSqlString As String = ""
        Select Case tnangleselection
            Case 1
                mcSqlString = mcSqlString + StringResources.ReadString(2727244)
                mcSqlString = mcSqlString + StringResources.ReadString(2725494) + mncommonclientnumber + StringResources.ReadString(2727386) + mcfirmnumber + StringResources.ReadString(13870)
                mcSqlString = mcSqlString + StringResources.ReadString(2727431)
            Case 2
                mcSqlString = ""
                mcSqlString = mcSqlString + StringResources.ReadString(2727524)
                ' Fragment 2727818 before the firm number is also used by all three selections of
                ' showsegmentdetails, so changing it affects both functions.
                mcSqlString = mcSqlString + StringResources.ReadString(2167541) + mcclientcode + StringResources.ReadString(2710389) + mnekycdocid + StringResources.ReadString(2727818) + mcfirmnumber + StringResources.ReadString(13870)
                mcSqlString = mcSqlString + StringResources.ReadString(2727863)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcSqlString = mcSqlString + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcSqlString)
            mcSqlString = CommonCryptoEngine.EncryptSql(mcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcSqlString)
        End If
        Return mcSqlString
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : showNomineedetails
    '! This function is used to get the nomineedetails
    '!-----------------------------------------------------------------------
    '! Arguments
    '! tnangleselection -- to get the angleselection
    '! mncommonclientnumber --to get the commonclientnumber
    '! mcclientcode -to get the clientcode
    '! mnekycdocid -- to get the docid document
    '! mcfirmnumber -- to get the firmnumber
    '! mnnomnumber -- to get the nomineenumber
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function showNomineedetails(ByVal tnangleselection As Integer, ByVal mncommonclientnumber As String, ByVal mcclientcode As String, ByVal mnekycdocid As String, ByVal mcfirmnumber As String, ByVal mnnomnumber As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        ' Both selections add mnnomnumber after the firm number. It is an Integer converted with
        ' CStr, so 2 is written as 2, with no quoting or padding. Selection 1 is keyed by the
        ' common client number, and selection 2 by client code and doc id.
        Dim mcSqlString As String = ""
        Select Case tnangleselection
            Case 1
                mcSqlString = mcSqlString + StringResources.ReadString(2727948)
                mcSqlString = mcSqlString + StringResources.ReadString(2728198)
                mcSqlString = mcSqlString + StringResources.ReadString(2728710)
                mcSqlString = mcSqlString + StringResources.ReadString(2729054)
                mcSqlString = mcSqlString + StringResources.ReadString(2729131)
                mcSqlString = mcSqlString + StringResources.ReadString(2729321)
                mcSqlString = mcSqlString + StringResources.ReadString(2729505)
                mcSqlString = mcSqlString + StringResources.ReadString(2729891)
                mcSqlString = mcSqlString + StringResources.ReadString(2730293)
                mcSqlString = mcSqlString + StringResources.ReadString(2730643)
                mcSqlString = mcSqlString + StringResources.ReadString(2730969)
                mcSqlString = mcSqlString + StringResources.ReadString(2731165)
                mcSqlString = mcSqlString + StringResources.ReadString(2731375)
                mcSqlString = mcSqlString + StringResources.ReadString(2731685)
                mcSqlString = mcSqlString + StringResources.ReadString(2731835)
                mcSqlString = mcSqlString + StringResources.ReadString(2731999)
                mcSqlString = mcSqlString + StringResources.ReadString(2732157)
                mcSqlString = mcSqlString + StringResources.ReadString(2732329) + mncommonclientnumber + StringResources.ReadString(13870)
                ' mcfirmnumber sits between fragments 1669462 and 2732424, and the nominee number
                ' ends selection 1 with nothing after it.
                mcSqlString = mcSqlString + StringResources.ReadString(1669462) + mcfirmnumber + StringResources.ReadString(2732424) + CStr(mnnomnumber)
            Case 2
                mcSqlString = ""
                mcSqlString = mcSqlString + StringResources.ReadString(2732493)
                mcSqlString = mcSqlString + StringResources.ReadString(2732637)
                mcSqlString = mcSqlString + StringResources.ReadString(2732985)
                mcSqlString = mcSqlString + StringResources.ReadString(2733225)
                mcSqlString = mcSqlString + StringResources.ReadString(2733575)
                mcSqlString = mcSqlString + StringResources.ReadString(2734023)
                mcSqlString = mcSqlString + StringResources.ReadString(2734393)
                mcSqlString = mcSqlString + StringResources.ReadString(2734482)
                mcSqlString = mcSqlString + StringResources.ReadString(2734906)
                mcSqlString = mcSqlString + StringResources.ReadString(2735025)
                mcSqlString = mcSqlString + StringResources.ReadString(2735201)
                ' All four keys go on this one line in the order client code, doc id, firm number,
                ' nominee number, closed by fragment 53021.
                mcSqlString = mcSqlString + StringResources.ReadString(2735355) + mcclientcode + StringResources.ReadString(2735440) + mnekycdocid + StringResources.ReadString(2735531) + mcfirmnumber + StringResources.ReadString(2735618) + CStr(mnnomnumber) + StringResources.ReadString(53021)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcSqlString = mcSqlString + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcSqlString)
            mcSqlString = CommonCryptoEngine.EncryptSql(mcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcSqlString)
        End If
        Return mcSqlString
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : showsegmentdetails
    '! This function is used to get the showsegmentdetails
    '!-----------------------------------------------------------------------
    '! Arguments
    '! tnangleselection -- to get the angleselection
    '! mncommonclientnumber --to get the commonclientnumber
    '! mcclientcode -to get the clientcode
    '! mnekycdocid -- to get the docid document
    '! mcfirmnumber -- to get the firmnumber
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function showsegmentdetails(ByVal tnangleselection As Integer, ByVal mncommonclientnumber As String, ByVal mcclientcode As String, ByVal mnekycdocid As String, ByVal mcfirmnumber As String, Optional ByVal gcksinsql As String = Nothing) As String
        ' All three selections share the same middle line framing client code, doc id and firm
        ' number. They differ only in the head fragment and, for selections 2 and 3, a tail
        ' fragment; selection 1 has no tail. Any other selection yields empty text.
        Dim mcSqlString As String = ""
        Select Case tnangleselection
            Case 1
                mcSqlString = ""
                mcSqlString = mcSqlString + StringResources.ReadString(2735655)
                ' This middle line is repeated word for word in each case, so a change to the key
                ' framing has to be made in all three.
                mcSqlString = mcSqlString + StringResources.ReadString(2167541) + mcclientcode + StringResources.ReadString(2710389) + mnekycdocid + StringResources.ReadString(2727818) + mcfirmnumber + StringResources.ReadString(13870)
            Case 2
                mcSqlString = ""
                mcSqlString = mcSqlString + StringResources.ReadString(2735766)
                mcSqlString = mcSqlString + StringResources.ReadString(2167541) + mcclientcode + StringResources.ReadString(2710389) + mnekycdocid + StringResources.ReadString(2727818) + mcfirmnumber + StringResources.ReadString(13870)
                mcSqlString = mcSqlString + StringResources.ReadString(2735980)
            Case 3
                mcSqlString = ""
                mcSqlString = mcSqlString + StringResources.ReadString(2736013)
                mcSqlString = mcSqlString + StringResources.ReadString(2167541) + mcclientcode + StringResources.ReadString(2710389) + mnekycdocid + StringResources.ReadString(2727818) + mcfirmnumber + StringResources.ReadString(13870)
                mcSqlString = mcSqlString + StringResources.ReadString(2736229)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcSqlString = mcSqlString + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcSqlString)
            mcSqlString = CommonCryptoEngine.EncryptSql(mcSqlString, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcSqlString)
        End If
        Return mcSqlString
    End Function
    '!-----------------------------------------------------------------------
    '  Function     : getmessagequery
    '! This function is used to get the pending kyc count details
    '!-----------------------------------------------------------------------
    '! Arguments
    '! gcksinsql   : if insql to be encrypted , then the string literal must contain "TRUE" else FALSE . In case if insql is true , the string is appended with the random number and encrypted
    '!-----------------------------------------------------------------------
    '!	Created on  : 19-05-2016
    '!-----------------------------------------------------------------------

    Public Function getmessagequery(Optional ByVal gcksinsql As String = Nothing) As String
        ' Returns exactly the same text as getpendingcount, built from the same eleven ids in the
        ' same order, with the same optional encryption step.
        Dim mcstring As String = ""
        mcstring = mcstring + StringResources.ReadString(1523511)
        mcstring = mcstring + StringResources.ReadString(2704846)
        mcstring = mcstring + StringResources.ReadString(2704899)
        mcstring = mcstring + StringResources.ReadString(2704966)
        mcstring = mcstring + StringResources.ReadString(2705041)
        mcstring = mcstring + StringResources.ReadString(2705100)
        mcstring = mcstring + StringResources.ReadString(2705232)
        mcstring = mcstring + StringResources.ReadString(2705374)
        mcstring = mcstring + StringResources.ReadString(2705477)
        mcstring = mcstring + StringResources.ReadString(2705586)
        mcstring = mcstring + StringResources.ReadString(2705675)
        If gcksinsql = StringResources.ReadString(2143) Then
            randomnum = CStr(Rnd())
            mcstring = mcstring + StringResources.ReadString(2146) + randomnum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + mcstring)
            mcstring = CommonCryptoEngine.EncryptSql(mcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + mcstring)
        End If
        Return mcstring
    End Function

    '! Doubles single quotes in a value placed inside a SQL string literal
    Private Function EscapeSqlLiteral(ByVal value As String) As String
        ' Doubles each single quote so the value stays inside a quoted SQL literal, for example
        ' AB'C becomes AB''C. Nothing is returned unchanged, and when it is joined with + onto a
        ' String it adds nothing to the text.
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

End Class
