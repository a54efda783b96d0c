' Builds SQL query text for bank-master, beneficiary and book-type lookups, one function each,
' with the integer tnAngleselection choosing which query shape to assemble. Each function joins
' fixed fragments read from StringResources by numeric key, then places caller values (bank code,
' firm, beneficiary code or ID, code, book type) between an opening and a closing fragment,
' usually after doubling single quotes or applying a resource-driven replacement. After the
' Select, all three functions run the same tail: when gcksinsql equals resource 2143, a fresh Rnd
' value is added, the plain text is logged, the text goes through CommonCryptoEngine.EncryptSql,
' and the encrypted form is logged and returned. None of them runs the query; each hands the
' finished string back to its caller.
Imports CCMService
Imports CCMService.Common
Imports Resources
Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns bank-master SQL for selector values 1 to 6. Cases 1, 2 and 6 share the same head
    ''' fragment and add optional bank-code and firm filters, while cases 3 to 5 are fixed text that
    ''' ignores every string argument.
    ''' </summary>
    Public Function getLDBankMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcbankcode As String, ByVal tcFirm As String, Optional gcksinsql As String = "0") As String

        Dim lcFinalSQL As String = String.Empty

        ' A selector outside 1 to 6 matches no Case, so lcFinalSQL stays empty. The encryption
        ' tail below still runs on that empty text when the flag matches.
        Select Case tnAngleselection

            ' Each filter below is added only when its argument is non-empty, so empty bank code
            ' and firm give the unfiltered query.
            Case 1 'getLDBankMasterDetails
                lcFinalSQL = StringResources.ReadString(1808604)
                lcFinalSQL += StringResources.ReadString(1808677)
                lcFinalSQL += StringResources.ReadString(1808722)
                lcFinalSQL += StringResources.ReadString(1808791)
                lcFinalSQL += StringResources.ReadString(1808830)
                lcFinalSQL += StringResources.ReadString(1808881)
                lcFinalSQL += StringResources.ReadString(1808964)
                lcFinalSQL += StringResources.ReadString(1809037)
                lcFinalSQL += StringResources.ReadString(1809106)
                lcFinalSQL += StringResources.ReadString(1809179)
                lcFinalSQL += StringResources.ReadString(1809260)
                lcFinalSQL += StringResources.ReadString(1809351)
                lcFinalSQL += StringResources.ReadString(1809414)
                lcFinalSQL += StringResources.ReadString(1809489)
                lcFinalSQL += StringResources.ReadString(1809534)
                If tcbankcode <> String.Empty Then
                    ' Doubling apostrophes keeps a value inside its quoted literal; for example,
                    ' AB'C becomes AB''C between fragments 1809611 and 1809696.
                    lcFinalSQL += StringResources.ReadString(1809611) + tcbankcode.Replace("'", "''") + StringResources.ReadString(1809696)
                End If
                If tcFirm <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1809727) + tcFirm.Replace("'", "''") + StringResources.ReadString(13870)
                End If
            Case 2
                ' Case 2 shares the head fragment and several body fragments with case 1, but it
                ' uses a different bank-code prefix (1810424 rather than 1809611) with the same
                ' closer. It also ends with fragment 1810495 after the optional filters.
                lcFinalSQL = StringResources.ReadString(1808604)

                lcFinalSQL += StringResources.ReadString(1809764)
                lcFinalSQL += StringResources.ReadString(1809809)
                lcFinalSQL += StringResources.ReadString(1809878)
                lcFinalSQL += StringResources.ReadString(1809945)
                lcFinalSQL += StringResources.ReadString(1810014)
                lcFinalSQL += StringResources.ReadString(1808791)
                lcFinalSQL += StringResources.ReadString(1808830)
                lcFinalSQL += StringResources.ReadString(1808881)
                lcFinalSQL += StringResources.ReadString(1810081)
                lcFinalSQL += StringResources.ReadString(1810152)
                lcFinalSQL += StringResources.ReadString(1810219)

                lcFinalSQL += StringResources.ReadString(1809106)
                lcFinalSQL += StringResources.ReadString(1809179)
                lcFinalSQL += StringResources.ReadString(1810278)
                lcFinalSQL += StringResources.ReadString(1810355)
                lcFinalSQL += StringResources.ReadString(1809414)
                lcFinalSQL += StringResources.ReadString(1809489)
                lcFinalSQL += StringResources.ReadString(1809534)
                If tcbankcode <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1810424) + tcbankcode.Replace("'", "''") + StringResources.ReadString(1809696)
                End If
                If tcFirm <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1809727) + tcFirm.Replace("'", "''") + StringResources.ReadString(13870)
                End If
                lcFinalSQL += StringResources.ReadString(1810495)

            ' Cases 3, 4 and 5 are fixed queries; the bank code and firm arguments have no effect
            ' on them.
            Case 3 'getLDbankMasterforblockcustomer
                lcFinalSQL = StringResources.ReadString(1810536)
                lcFinalSQL += StringResources.ReadString(1810595)
                lcFinalSQL += StringResources.ReadString(1810638)
                lcFinalSQL += StringResources.ReadString(1810495)

            Case 4 'getLDbankMasterforctryunblcokcustomer
                lcFinalSQL = StringResources.ReadString(1810679)

            Case 5
                lcFinalSQL = StringResources.ReadString(1810959)

            Case 6 'get single bank master details
                ' Case 6 uses exactly case 2's fragment list but has no bank-code filter, so only
                ' tcFirm can narrow it.
                lcFinalSQL = StringResources.ReadString(1808604)
                lcFinalSQL += StringResources.ReadString(1809764)
                lcFinalSQL += StringResources.ReadString(1809809)
                lcFinalSQL += StringResources.ReadString(1809878)
                lcFinalSQL += StringResources.ReadString(1809945)
                lcFinalSQL += StringResources.ReadString(1810014)
                lcFinalSQL += StringResources.ReadString(1808791)
                lcFinalSQL += StringResources.ReadString(1808830)
                lcFinalSQL += StringResources.ReadString(1808881)
                lcFinalSQL += StringResources.ReadString(1810081)
                lcFinalSQL += StringResources.ReadString(1810152)
                lcFinalSQL += StringResources.ReadString(1810219)
                lcFinalSQL += StringResources.ReadString(1809106)
                lcFinalSQL += StringResources.ReadString(1809179)
                lcFinalSQL += StringResources.ReadString(1810278)
                lcFinalSQL += StringResources.ReadString(1810355)
                lcFinalSQL += StringResources.ReadString(1809414)
                lcFinalSQL += StringResources.ReadString(1809489)
                lcFinalSQL += StringResources.ReadString(1809534)
                If tcFirm <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1809727) + tcFirm.Replace("'", "''") + StringResources.ReadString(13870)
                End If
                lcFinalSQL += StringResources.ReadString(1810495)

        End Select
        ' Shared tail, identical in all three functions. It only runs when the caller passes a
        ' value equal to resource 2143; the default "0" is compared against that same resource.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' RandomNum is refreshed from Rnd immediately before being combined with the query
            ' after fragment 2146.
            RandomNum = Rnd()
            lcFinalSQL = lcFinalSQL + StringResources.ReadString(2146) + RandomNum
            ' The plain text must be logged before the next line, because lcFinalSQL is
            ' overwritten with the encrypted form and the readable text is lost after that.
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) + lcFinalSQL)
            lcFinalSQL = CommonCryptoEngine.EncryptSql(lcFinalSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) + lcFinalSQL)
        End If
        Return lcFinalSQL
    End Function

    ''' <summary>
    ''' Returns beneficiary SQL for selector values 1 to 7. Which arguments matter depends on the
    ''' case: case 1 uses the code and firm, case 2 uses all three, cases 4 and 6 use the firm, and
    ''' case 7 uses only the ID.
    ''' </summary>
    Public Function getLDBeneficiary(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBencode As String,
                                     ByVal tcBenID As String, ByVal tcFirm As String,
                                     Optional gcksinsql As String = "0") As String

        Dim lcFinalSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1 'getLDBeneficiaryDetails
                lcFinalSQL = StringResources.ReadString(1811227)
                lcFinalSQL += StringResources.ReadString(1811346)
                lcFinalSQL += StringResources.ReadString(1811435)
                ' tcBencode has no emptiness check here, so an empty code still produces the
                ' prefix, an empty literal and fragment 47088.
                lcFinalSQL += StringResources.ReadString(1811597) + tcBencode.Replace("'", "''") + StringResources.ReadString(47088)

                ' Comparing with "" behaves the same as the String.Empty tests used elsewhere. The
                ' firm filter sits between the code filter and the closing fragment 1811707.
                If tcFirm <> "" Then
                    lcFinalSQL += StringResources.ReadString(1811656) + tcFirm.Replace("'", "''") + StringResources.ReadString(751)
                End If
                lcFinalSQL += StringResources.ReadString(1811707)

            Case 2

                lcFinalSQL = StringResources.ReadString(1811816)
                lcFinalSQL += StringResources.ReadString(1811925)
                lcFinalSQL += StringResources.ReadString(1812030)
                lcFinalSQL += StringResources.ReadString(1812109)
                lcFinalSQL += StringResources.ReadString(1812204)
                lcFinalSQL += StringResources.ReadString(1812305)
                lcFinalSQL += StringResources.ReadString(1812392)
                lcFinalSQL += StringResources.ReadString(1812491)
                lcFinalSQL += StringResources.ReadString(1812594)
                lcFinalSQL += StringResources.ReadString(1812730)

                lcFinalSQL += StringResources.ReadString(1812821)
                lcFinalSQL += StringResources.ReadString(1812894)
                lcFinalSQL += StringResources.ReadString(1812991)
                lcFinalSQL += StringResources.ReadString(1813098)

                ' The three filters are all-or-nothing. If any of firm, code or ID is blank after
                ' trimming, none is added. Because And does not short-circuit, all three Trim
                ' calls run every time.
                If tcFirm.Trim <> String.Empty And tcBencode.Trim <> String.Empty And tcBenID.Trim <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1813215) + tcFirm.Replace("'", "''") + StringResources.ReadString(751)
                    lcFinalSQL += StringResources.ReadString(1813270) + tcBencode.Replace("'", "''") + StringResources.ReadString(751)
                    lcFinalSQL += StringResources.ReadString(1813323) + tcBenID.Replace("'", "''") + StringResources.ReadString(751)
                End If

                ' Fragment 1813372 is appended whether or not the filters were added.
                lcFinalSQL += StringResources.ReadString(1813372)
            Case 3

                ' Case 3 and case 5 are fixed text that use none of the arguments.
                lcFinalSQL = StringResources.ReadString(1813427)
                lcFinalSQL += StringResources.ReadString(1813500)
                lcFinalSQL += StringResources.ReadString(1813543)
                lcFinalSQL += StringResources.ReadString(1813582)
                lcFinalSQL += StringResources.ReadString(1813629)
            Case 4

                ' The firm suffix is added only when tcFirm is non-blank after trimming.
                lcFinalSQL = StringResources.ReadString(1813726)
                lcFinalSQL += StringResources.ReadString(1813908)
                If tcFirm.Trim <> String.Empty Then
                    lcFinalSQL = lcFinalSQL + StringResources.ReadString(1814005) + tcFirm
                End If
            Case 5

                lcFinalSQL = StringResources.ReadString(1814064)
            Case 6 'get single custmer master details
                ' The firm and code filters in case 6 are independent. For example, firm F1 with
                ' an empty code yields only the firm filter, and both empty leave fragment 1814200
                ' alone.
                lcFinalSQL = StringResources.ReadString(1814200)
                If tcFirm.Trim <> String.Empty Then
                    lcFinalSQL = lcFinalSQL + StringResources.ReadString(1814358) + tcFirm.Replace("'", "''") + StringResources.ReadString(751)
                End If
                If tcBencode.Trim <> String.Empty Then
                    lcFinalSQL = lcFinalSQL + StringResources.ReadString(1814429) + tcBencode.Replace("'", "''") + StringResources.ReadString(751)
                End If
            Case 7
                ' Case 7 always inserts tcBenID, even when it is empty, and uses no other
                ' argument.
                lcFinalSQL = StringResources.ReadString(1814462) + tcBenID.Replace("'", "''") + StringResources.ReadString(751)
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcFinalSQL = lcFinalSQL + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) + lcFinalSQL)
            lcFinalSQL = CommonCryptoEngine.EncryptSql(lcFinalSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) + lcFinalSQL)
        End If
        Return lcFinalSQL
    End Function

    ''' <summary>
    ''' Returns book-type SQL for selector values 1 to 5. Case 1 filters by code and book type,
    ''' cases 2, 4 and 5 filter by firm, and case 3 is fixed text.
    ''' </summary>
    Public Function getLDBooktype(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCode As String,
                                    ByVal tcBooktype As String, ByVal tcFirm As String,
                                    Optional gcksinsql As String = "0") As String
        Dim lcFinalSQL As String = String.Empty

        Select Case tnAngleselection

            Case 1 'getLDBooktypeDetails
                lcFinalSQL = StringResources.ReadString(1814712)
                lcFinalSQL += StringResources.ReadString(1814787)
                lcFinalSQL += StringResources.ReadString(1814850)
                lcFinalSQL += StringResources.ReadString(1814921)
                lcFinalSQL += StringResources.ReadString(1815006)
                lcFinalSQL += StringResources.ReadString(1815087)
                lcFinalSQL += StringResources.ReadString(1815170)
                lcFinalSQL += StringResources.ReadString(1815223)
                ' The two filters use different closing fragments (751 for the code, 13870 for the
                ' book type) and are each optional.
                If tcCode <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1815294) + tcCode.Replace("'", "''") + StringResources.ReadString(751)
                End If
                If tcBooktype <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1815325) + tcBooktype.Replace("'", "''") + StringResources.ReadString(13870)
                End If
            Case 2
                lcFinalSQL = StringResources.ReadString(1815358)
                If tcFirm <> String.Empty Then
                    ' For the firm list, resource 1697383 is replaced by resource 500105 instead
                    ' of doubling quotes, and the result is wrapped by fragments 1815534 and
                    ' 384601.
                    lcFinalSQL += StringResources.ReadString(1815534) + tcFirm.Replace(StringResources.ReadString(1697383), StringResources.ReadString(500105)) + StringResources.ReadString(384601)
                End If
                lcFinalSQL += StringResources.ReadString(1815583)
                If tcFirm <> String.Empty Then
                    ' Replace returns a new string and leaves tcFirm unchanged, so the count comes
                    ' from the original value. For example, "A,B,C" gives 3, "A,,B" also gives 3
                    ' because the empty piece counts, and "A" gives 1.
                    lcFinalSQL += StringResources.ReadString(41360) + tcFirm.Split(","c).Count.ToString
                End If
                ' Fragment 1790694 closes case 2 whether or not a firm was supplied.
                lcFinalSQL += StringResources.ReadString(1790694)
            Case 3 'getLDcustomerdetforblocksellmasteractions
                lcFinalSQL = StringResources.ReadString(1815634)
                lcFinalSQL += StringResources.ReadString(1815713)
                lcFinalSQL += StringResources.ReadString(1815790)
                lcFinalSQL += StringResources.ReadString(1815873)
                lcFinalSQL += StringResources.ReadString(1815946)
            Case 4 'getLDCustomerByFirmMasterForBlockcustomer

                ' Cases 4 and 5 reset lcFinalSQL to "" before appending. Each then applies the
                ' same firm transformation as case 2, with its own prefix fragment.
                lcFinalSQL = ""
                lcFinalSQL += StringResources.ReadString(1816015)
                If tcFirm <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1816221) + tcFirm.Replace(StringResources.ReadString(1697383), StringResources.ReadString(500105)) + StringResources.ReadString(384601)
                End If
            Case 5 'getLDCustomerByFirmMasterForctryUnblockcustomer
                lcFinalSQL = ""
                lcFinalSQL += StringResources.ReadString(1816290)
                If tcFirm <> String.Empty Then
                    lcFinalSQL += StringResources.ReadString(1816434) + tcFirm.Replace(StringResources.ReadString(1697383), StringResources.ReadString(500105)) + StringResources.ReadString(384601)
                End If
                ' Only case 5 appends a trailing fragment after the optional firm filter; case 4
                ' ends directly after it.
                lcFinalSQL += StringResources.ReadString(1816499)
        End Select
        ' Same tail as the other two functions: add the random value, log, encrypt with key
        ' resource 2184, then log the result.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcFinalSQL = lcFinalSQL + StringResources.ReadString(2146) + RandomNum
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) + lcFinalSQL)
            lcFinalSQL = CommonCryptoEngine.EncryptSql(lcFinalSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) + lcFinalSQL)
        End If
        Return lcFinalSQL
    End Function

End Class
