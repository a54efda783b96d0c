' Builds SQL query text for dealer master and debarred entity lookups. Each function uses a
' numeric selector to pick one fixed statement shape, assembles it from resource string fragments,
' and appends filter clauses only for inputs that are non-blank. Both functions end with the same
' tail. When the gcksinsql flag equals a resource value, that tail appends a random number, logs
' the plain text, encrypts it with CommonCryptoEngine.EncryptSql and logs the encrypted form. Each
' such call overwrites the class field RandomNum. Neither function runs the query; the caller
' receives the text and decides what to do with it.
Imports System.Data.OleDb
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client

Partial Public Class clsLdmasterdetails


#Region "Function getLDDealerMaster"
    ''' <summary>
    ''' Returns query text for one of nine dealer statement shapes chosen by tnAngleselection. A
    ''' selector outside 1 to 9 matches no case and leaves the text empty. Each case reads only some
    ''' of the string parameters and calls Trim on them. A parameter that a case reads must
    ''' therefore not be Nothing, or Trim throws a NullReferenceException.
    ''' </summary>
    Public Function getLDDealerMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, tcDealercode As String, tcFirm As String, tcBranchcode As String, Optional ByVal gcksinsql As String = "0") As String
        ' Starts empty, so the cases that build with lcDealerSelect & ... produce exactly the same
        ' text as cases that assign directly.
        Dim lcDealerSelect As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' Case 1 joins seven fixed fragments. The last one, 1847319, is also the last
                ' fragment of case 2 and appears inside case 8.
                lcDealerSelect = Resources.StringResources.ReadString(1846917) & _
                        Resources.StringResources.ReadString(1846992) & _
                        Resources.StringResources.ReadString(1847039) & _
                        Resources.StringResources.ReadString(1847102) & _
                        Resources.StringResources.ReadString(1847169) & _
                        Resources.StringResources.ReadString(1847238) & _
                        Resources.StringResources.ReadString(1847319)
                ' The blank test trims, but the value inserted does not. For example, "   " adds
                ' no dealer clause, while " D01 " adds a clause carrying " D01 " with its spaces
                ' intact.
                If tcDealercode.Trim <> String.Empty Then
                    ' The dealer code passes through EscapeSqlLiteral and sits between an opening
                    ' fragment and the closing fragment 751. Cases 2, 4 and 6 follow the same
                    ' pattern with their own opening fragments.
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1847364) & EscapeSqlLiteral(tcDealercode) & Resources.StringResources.ReadString(751)
                End If

            Case 2
                ' Case 2 shares its first and last fragments with case 1 but adds a much longer
                ' middle. Its optional dealer clause uses a different opening fragment, 1848778.
                lcDealerSelect = Resources.StringResources.ReadString(1846917) & _
                                 Resources.StringResources.ReadString(1847429) & _
                                 Resources.StringResources.ReadString(1847474) & _
                                 Resources.StringResources.ReadString(1847531) & _
                                 Resources.StringResources.ReadString(1847596) & _
                                 Resources.StringResources.ReadString(1847661) & _
                                 Resources.StringResources.ReadString(1847726) & _
                                 Resources.StringResources.ReadString(1847763) & _
                                 Resources.StringResources.ReadString(1847806) & _
                                 Resources.StringResources.ReadString(1847857) & _
                                 Resources.StringResources.ReadString(1847906) & _
                                 Resources.StringResources.ReadString(1847959) & _
                                 Resources.StringResources.ReadString(1848002) & _
                                 Resources.StringResources.ReadString(1848069) & _
                                 Resources.StringResources.ReadString(1848124) & _
                                 Resources.StringResources.ReadString(1848173) & _
                                 Resources.StringResources.ReadString(1848238) & _
                                 Resources.StringResources.ReadString(1848305) & _
                                 Resources.StringResources.ReadString(1848386) & _
                                 Resources.StringResources.ReadString(1848475) & _
                                 Resources.StringResources.ReadString(1848566) & _
                                 Resources.StringResources.ReadString(1848619) & _
                                 Resources.StringResources.ReadString(1848674) & _
                                 Resources.StringResources.ReadString(1848723) & _
                                 Resources.StringResources.ReadString(1847319)
                If tcDealercode.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1848778) & EscapeSqlLiteral(tcDealercode) & Resources.StringResources.ReadString(751)
                End If

            Case 3
                ' Case 3 is built in three steps: head, optional firm clause, then trailing
                ' fragment 1849038. The firm clause therefore lands inside the statement rather
                ' than at its end. Appending the trailing fragment before the If would move the
                ' clause after it.
                lcDealerSelect = Resources.StringResources.ReadString(1848819) & _
                                Resources.StringResources.ReadString(1848928)
                ' Only a firm value that is non-blank after trimming adds the clause between
                ' fragments 1848989 and 384080.
                If tcFirm.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1848989) & tcFirm & Resources.StringResources.ReadString(384080)
                End If
                lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1849038)
            Case 4
                ' Case 4 builds eight fragments. The fragment 1849377 is reused later in case 7.
                lcDealerSelect = lcDealerSelect & Resources.StringResources.ReadString(1849107) & _
                                 Resources.StringResources.ReadString(1849146) & _
                                 Resources.StringResources.ReadString(1849187) & _
                                 Resources.StringResources.ReadString(1849232) & _
                                 Resources.StringResources.ReadString(1849283) & _
                                 Resources.StringResources.ReadString(1849326) & _
                                 Resources.StringResources.ReadString(1849377) & _
                                 Resources.StringResources.ReadString(1849418)
                ' Adds the dealer clause, opened by fragment 1849511, only for a dealer code that
                ' is non-blank after trimming.
                If tcDealercode.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1849511) & EscapeSqlLiteral(tcDealercode) & Resources.StringResources.ReadString(751)
                End If
            Case 5
                ' Case 5 ignores the dealer code and filters only by firm.
                lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1849600) & _
                                 Resources.StringResources.ReadString(1849671) & _
                                 Resources.StringResources.ReadString(1849726) & _
                                 Resources.StringResources.ReadString(1849785) & _
                                 Resources.StringResources.ReadString(1849850) & _
                                 Resources.StringResources.ReadString(1849907) & _
                                 Resources.StringResources.ReadString(1849972) & _
                                 Resources.StringResources.ReadString(1850041)
                ' The firm clause uses the same closing fragment, 384080, as cases 3 and 7, with
                ' its own opening fragment.
                If tcFirm.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1850102) & tcFirm & Resources.StringResources.ReadString(384080)
                End If
            Case 6
                ' Case 6 is a ten-fragment statement with an optional dealer clause at the end.
                lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1850167) & _
                                     Resources.StringResources.ReadString(1850319) & _
                                     Resources.StringResources.ReadString(1850442) & _
                                     Resources.StringResources.ReadString(1850580) & _
                                     Resources.StringResources.ReadString(1850677) & _
                                     Resources.StringResources.ReadString(1850770) & _
                                     Resources.StringResources.ReadString(1850871) & _
                                     Resources.StringResources.ReadString(1850974) & _
                                     Resources.StringResources.ReadString(1851063) & _
                                     Resources.StringResources.ReadString(1851164)
                If tcDealercode.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect & Resources.StringResources.ReadString(1851261) & EscapeSqlLiteral(tcDealercode) & Resources.StringResources.ReadString(751)
                End If
            Case 7
                ' Case 7 shares fragment 1849377 with case 4. It then appends 1851689 before the
                ' optional firm clause, so that clause always comes after that fragment.
                lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1851352) & _
                                Resources.StringResources.ReadString(1851512) & _
                                Resources.StringResources.ReadString(1851557) & _
                                Resources.StringResources.ReadString(1849377)
                lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1851689)
                If tcFirm.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1851778) & tcFirm & Resources.StringResources.ReadString(384080)
                End If
            Case 8
                ' Case 8 reads none of the parameters and always yields the same text, including
                ' the shared fragments 1847319 and 1810638.
                lcDealerSelect = Resources.StringResources.ReadString(1851873) & _
                                    Resources.StringResources.ReadString(1847319) & _
                                    Resources.StringResources.ReadString(1810638) & _
                                    Resources.StringResources.ReadString(1851928)
            Case 9
                ' Case 9 resets the text and then applies three independent optional filters,
                ' always in the order dealer, firm, branch. For example, a blank dealer, firm "F1"
                ' and branch "B2" produce only the firm clause followed by the branch clause.
                lcDealerSelect = ""
                lcDealerSelect = lcDealerSelect & _
                                    Resources.StringResources.ReadString(1851965) & _
                                    Resources.StringResources.ReadString(1852143)
                If tcDealercode.Trim <> String.Empty Then
                    ' This dealer clause closes with fragment 13870. The firm and branch clauses
                    ' below close with 751.
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1852242) & EscapeSqlLiteral(tcDealercode) & Resources.StringResources.ReadString(13870)
                End If
                If tcFirm.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1852313) & EscapeSqlLiteral(tcFirm) & Resources.StringResources.ReadString(751)
                End If
                If tcBranchcode.Trim <> String.Empty Then
                    lcDealerSelect = lcDealerSelect + Resources.StringResources.ReadString(1852388) & EscapeSqlLiteral(tcBranchcode) & Resources.StringResources.ReadString(751)
                End If
        End Select


        ' Shared tail, also used by getLDDebarredEntity. It runs only when gcksinsql equals
        ' resource 2143. Otherwise the plain text is returned unchanged.
        If gcksinsql = Resources.StringResources.ReadString(2143) Then
            ' Rnd returns a Single greater than or equal to 0 and less than 1. The value is stored
            ' in the class field RandomNum, so each call replaces the previous number.
            RandomNum = Rnd()
            ' The number is converted to text by the & operator and follows fragment 2146. A draw
            ' of 0.7055475, for instance, ends the text with that fragment and then 0.7055475.
            lcDealerSelect = lcDealerSelect & Resources.StringResources.ReadString(2146) & RandomNum
            ' Logs the plain text, random suffix included, before encryption, so the log holds
            ' both the readable and the encrypted form.
            Logger.WriteLog(LogCategory.Content, Resources.StringResources.ReadString(2151) & lcDealerSelect)
            ' Replaces the text with its encrypted form, using resource 2184 as the second
            ' argument to EncryptSql.
            lcDealerSelect = CommonCryptoEngine.EncryptSql(lcDealerSelect, Resources.StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Content, Resources.StringResources.ReadString(2217) & lcDealerSelect)
        End If
        ' Returns either the plain query text or its encrypted form, depending on the gcksinsql
        ' branch above.
        Return lcDealerSelect
    End Function

#End Region

#Region "Function getLDDebarredEntity"
    ''' <summary>
    ''' Returns query text for one of seven debarred entity statement shapes chosen by
    ''' tnAngleselection. Any other selector value leaves the text empty. Unlike getLDDealerMaster,
    ''' blank checks here compare with = "" and do not trim. VB treats Nothing as equal to "", so a
    ''' Nothing input skips its filter. A whitespace-only value, however, counts as present and is
    ''' inserted as a filter.
    ''' </summary>
    Public Function getLDDebarredEntity(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tcPannumber As String, ByVal tcDebarredcode As String, ByVal tcEntityName As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        ' Every case appends to this initially empty string, so each case's text begins with its
        ' own first fragment.
        Dim lcclientselect As String = String.Empty

        Select Case tnAngleselection

            Case 1

                ' Case 1 is a sixteen-fragment statement followed by at most one identifying
                ' filter.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1852453) & _
                                                  Resources.StringResources.ReadString(1852530) & _
                                                  Resources.StringResources.ReadString(1852595) & _
                                                  Resources.StringResources.ReadString(1852660) & _
                                                  Resources.StringResources.ReadString(1852725) & _
                                                  Resources.StringResources.ReadString(1852782) & _
                                                  Resources.StringResources.ReadString(1852845) & _
                                                  Resources.StringResources.ReadString(1852908) & _
                                                  Resources.StringResources.ReadString(1852969) & _
                                                  Resources.StringResources.ReadString(1853048) & _
                                                  Resources.StringResources.ReadString(1853173) & _
                                                  Resources.StringResources.ReadString(1853242) & _
                                                  Resources.StringResources.ReadString(1853410) & _
                                                  Resources.StringResources.ReadString(1853537) & _
                                                  Resources.StringResources.ReadString(1853654) & _
                                                  Resources.StringResources.ReadString(1853794)

                ' Client code takes precedence over PAN number. For example, "C1" with PAN "P1"
                ' filters only by "C1". An empty client code with PAN "P1" filters by "P1". With
                ' both empty, no filter is added.
                If Not tcClientcode = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1853938) & EscapeSqlLiteral(tcClientcode) & Resources.StringResources.ReadString(751)
                ElseIf Not tcPannumber = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854013) & EscapeSqlLiteral(tcPannumber) & Resources.StringResources.ReadString(751)
                End If
            Case 2
                ' Case 2 is a single fragment with an optional entity name clause.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854094)

                If Not tcEntityName = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854328) & EscapeSqlLiteral(tcEntityName) & Resources.StringResources.ReadString(751)
                End If

            Case 3
                ' Case 3 reads no parameters and always returns the same four fragments.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854375)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854579)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854638)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854830)

            Case 4
                ' Case 4 builds its long fixed body one fragment per line. The optional filters
                ' that follow must come after the last of these fragments.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854895)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1854978)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855051)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855128)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855193)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855258)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855325)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855374)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855457)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855526)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855627)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855702)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855775)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855848)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855911)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1855980)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856045)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856114)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856187)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856292)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856367)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856428)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856493)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856570)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856671)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856734)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856797)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856868)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1856929)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857006)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857111)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857212)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857331)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857400)

                ' The three filters are independent and are appended in the fixed order entity
                ' name, firm, debarred code. Each one closes with fragment 13870.
                If Not tcEntityName = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857483) & EscapeSqlLiteral(tcEntityName) & Resources.StringResources.ReadString(13870)
                End If
                If Not tcFirm = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857560) & EscapeSqlLiteral(tcFirm) & Resources.StringResources.ReadString(13870)
                End If
                If Not tcDebarredcode = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857633) & EscapeSqlLiteral(tcDebarredcode) & Resources.StringResources.ReadString(13870)
                End If

            Case 5

                ' Case 5 checks the same three inputs as case 4 but in a different order: debarred
                ' code, entity name, firm. The debarred code clause closes with 751; the other two
                ' close with 13870.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857712)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1857924)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858070)

                If Not tcDebarredcode = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858189) & EscapeSqlLiteral(tcDebarredcode) & Resources.StringResources.ReadString(751)
                End If
                If Not tcEntityName = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858250) & EscapeSqlLiteral(tcEntityName) & Resources.StringResources.ReadString(13870)
                End If
                If Not tcFirm = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858307) & EscapeSqlLiteral(tcFirm) & Resources.StringResources.ReadString(13870)
                End If


            Case 6

                ' Case 6 builds a five-fragment body followed by a PAN clause.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858362)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858528)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858601)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858706)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858825)

                ' The PAN clause is appended with no blank check, so it appears even when
                ' tcPannumber is empty.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1858930) & EscapeSqlLiteral(tcPannumber) & Resources.StringResources.ReadString(751)

            Case 7
                ' Case 7 is a two-fragment statement with an optional client code clause.
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1859007)
                lcclientselect = lcclientselect & Resources.StringResources.ReadString(1859090)
                ' The client code clause opens with fragment 1859137 and closes with 751, the same
                ' pattern as the single-value filters in case 1.
                If Not tcClientcode = "" Then
                    lcclientselect = lcclientselect & Resources.StringResources.ReadString(1859137) & EscapeSqlLiteral(tcClientcode) & Resources.StringResources.ReadString(751)
                End If

        End Select
        ' Same tail as getLDDealerMaster. It appends a random suffix, logs, encrypts and logs
        ' again, and it overwrites RandomNum.
        If gcksinsql = Resources.StringResources.ReadString(2143) Then
            RandomNum = Rnd()
            lcclientselect = lcclientselect & Resources.StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Content, Resources.StringResources.ReadString(2151) & lcclientselect)
            lcclientselect = CommonCryptoEngine.EncryptSql(lcclientselect, Resources.StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Content, Resources.StringResources.ReadString(2217) & lcclientselect)
        End If
        ' Returns either the plain or the encrypted query text, following the same rule as
        ' getLDDealerMaster.
        Return lcclientselect
    End Function

#End Region

End Class
