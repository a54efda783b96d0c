' Builds SQL text for three lookup areas. Each function uses an integer selector to pick a fixed
' sequence of fragments read from StringResources, then splices in caller values with single
' quotes doubled. None of the functions runs a query; each returns text for the caller to execute.
' All three end with the same optional step: when gcksinsql equals resource 2143, a random suffix
' is appended, the text is logged, encrypted with CommonCryptoEngine.EncryptSql and logged again.
' That step writes RandomNum, which is declared outside these functions and overwritten by every
' call that takes it.
Imports CCMService.Common
Imports Resources
Imports System.Collections.Concurrent
Imports Oracle.ManagedDataAccess.Client
Partial Public Class clsLdmasterdetails
#Region "Functions specific to DerivativesMVMMarginMast"
    ''' <summary>
    ''' Returns SQL for selector values 1 to 7. Any other value leaves lcsql empty, so the result is
    ''' empty text, or the encrypted random suffix alone when the flag matches. tcFirm,
    ''' tcExchangecode and tcScripCode must not be Nothing in the cases that call Trim on them.
    ''' </summary>
    Public Function getBravaNixsMVMMarginMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcScripCode As String, ByVal tcExchangecode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcsql = StringResources.ReadString(1873982)
                ' The firm filter is added only when tcFirm has content after trimming. Quotes are
                ' doubled, so a value AB'C becomes AB''C inside the SQL literal.
                If Not tcFirm.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1874116) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)

            Case 2
                lcsql = StringResources.ReadString(1874171)
                ' Unlike case 1, no fragment follows the firm value here, so the value ends this
                ' case's text and sits directly before any random suffix added below.
                If Not tcFirm.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1874391) & Replace(tcFirm, "'", "''")
            Case 3
                ' Cases 3, 4, 6 and 7 share fragments such as 1874846 and 1874741, so editing one
                ' of those resources changes several selectors at once.
                lcsql = StringResources.ReadString(1874450)
                lcsql = lcsql & StringResources.ReadString(1874539)
                lcsql = lcsql & StringResources.ReadString(1874634)
                lcsql = lcsql & StringResources.ReadString(1874741)
                lcsql = lcsql & StringResources.ReadString(1874846)
            Case 4
                ' Cases 4 and 6 start from the same fragment 1874933 and both pass through 1874846
                ' and 1875521 before their own tails.
                lcsql = StringResources.ReadString(1874933)
                lcsql = lcsql & StringResources.ReadString(1875042)
                lcsql = lcsql & StringResources.ReadString(1875139)
                lcsql = lcsql & StringResources.ReadString(1875244)
                lcsql = lcsql & StringResources.ReadString(1875319)
                lcsql = lcsql & StringResources.ReadString(1875424)
                lcsql = lcsql & StringResources.ReadString(1874846)
                lcsql = lcsql & StringResources.ReadString(1875521)
                lcsql = lcsql & StringResources.ReadString(1875580)
                lcsql = lcsql & StringResources.ReadString(1875705)
            Case 5
                ' lcsql is still empty here, so appending acts the same as assigning. Fragments
                ' 1793847 and 1875933 are also used by getLDDirectclientmaster case 3.
                lcsql = lcsql & StringResources.ReadString(1793847)
                lcsql = lcsql & StringResources.ReadString(1875822)
                lcsql = lcsql & StringResources.ReadString(1875933)
                lcsql = lcsql & StringResources.ReadString(1876008)
                lcsql = lcsql & StringResources.ReadString(1876097)
                lcsql = lcsql & StringResources.ReadString(1876172)
                ' Exchange and scrip codes are spliced in with no blank check, so an empty
                ' argument gives an empty value in the filter rather than dropping it. The scrip
                ' value is followed by fragment 13870 instead of 751.
                lcsql = lcsql & StringResources.ReadString(1876318) & Replace(tcExchangecode, "'", "''") & StringResources.ReadString(751)
                lcsql = lcsql & StringResources.ReadString(1876407) & Replace(tcScripCode, "'", "''") & StringResources.ReadString(13870)
            Case 6
                lcsql = StringResources.ReadString(1874933)
                lcsql = lcsql & StringResources.ReadString(1876492)
                lcsql = lcsql & StringResources.ReadString(1876591)
                lcsql = lcsql & StringResources.ReadString(1876698)
                lcsql = lcsql & StringResources.ReadString(1876775)
                lcsql = lcsql & StringResources.ReadString(1876882)
                lcsql = lcsql & StringResources.ReadString(1876983)
                lcsql = lcsql & StringResources.ReadString(1877108)
                lcsql = lcsql & StringResources.ReadString(1877238)
                lcsql = lcsql & StringResources.ReadString(1877365)
                lcsql = lcsql & StringResources.ReadString(1877497)
                lcsql = lcsql & StringResources.ReadString(1874846)
                lcsql = lcsql & StringResources.ReadString(1875521)
                lcsql = lcsql & StringResources.ReadString(1877602)
                lcsql = lcsql & StringResources.ReadString(1877725)
                lcsql = lcsql & StringResources.ReadString(1877844)
                ' The three filters are independent and keep a fixed order. With tcFirm "X", a
                ' blank tcExchangecode and tcScripCode "Y", only the firm and scrip fragments are
                ' added, firm first.
                If Not tcFirm.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1877969) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)
                If Not tcExchangecode.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1878058) & Replace(tcExchangecode, "'", "''") & StringResources.ReadString(751)
                If Not tcScripCode.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1878145) & Replace(tcScripCode, "'", "''") & StringResources.ReadString(13870)
            Case 7
                lcsql = StringResources.ReadString(1878234)
                lcsql = lcsql & StringResources.ReadString(1878345)
                lcsql = lcsql & StringResources.ReadString(1878448)
                lcsql = lcsql & StringResources.ReadString(1874741)
                lcsql = lcsql & StringResources.ReadString(1874846)

        End Select


        ' The suffix-and-encrypt step runs only when the flag equals resource 2143; otherwise the
        ' plain text is returned unchanged.
        If gcksinsql = StringResources.ReadString(2143) Then
            'Add Rnd In Sql
            RandomNum = CStr(Rnd())
            ' Appends a fresh Rnd() value after fragment 2146, so two calls that build identical
            ' SQL still return different text.
            lcsql = lcsql & StringResources.ReadString(2146) & RandomNum

            ' Logged before encryption, so the readable statement, suffix included, appears in the
            ' DbCall log.
            Logger.WriteLog(LogCategory.DbCall, StringResources.ReadString(2151) & lcsql)
            'Encrypt Sql
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))

            ' The second log entry records the encrypted form, which is what the caller receives.
            Logger.WriteLog(LogCategory.DbCall, StringResources.ReadString(2217) & lcsql)
        End If

        Return lcsql
    End Function
#End Region
#Region "Functions specific to DirectclientMaster"
    ''' <summary>
    ''' Selectors 1 to 7 produce client-master SQL; other values give empty text, subject to the
    ''' same encryption step. tcClientcode must not be Nothing for case 6, nor tcFirm for cases 3
    ''' and 5, since Trim is called on them.
    ''' </summary>
    Public Function getLDDirectclientmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcsql = StringResources.ReadString(1878559)
                lcsql = lcsql & StringResources.ReadString(1878620)
                ' The client code is spliced in even when blank, unlike case 6, where a blank code
                ' drops the filter.
                lcsql = lcsql & StringResources.ReadString(1878679) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(751)
            Case 2
                lcsql = StringResources.ReadString(1878742)
            Case 3
                lcsql = StringResources.ReadString(1793847)
                lcsql = lcsql & StringResources.ReadString(1878920)
                lcsql = lcsql & StringResources.ReadString(1875933)
                lcsql = lcsql & StringResources.ReadString(1879017)
                lcsql = lcsql & StringResources.ReadString(1879094)
                lcsql = lcsql & StringResources.ReadString(1879179)
                lcsql = lcsql & StringResources.ReadString(1879309) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(751)
                ' The firm filter comes after the client filter, so the client condition is always
                ' present and the firm condition is optional.
                If Not tcFirm.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1879382) & Replace(tcFirm, "'", "''") & StringResources.ReadString(751)
            Case 4
                lcsql = StringResources.ReadString(1879453)
            Case 5
                lcsql = StringResources.ReadString(1879663)
                ' As in getBravaNixsMVMMarginMast case 2, no fragment follows the firm value.
                If Not tcFirm.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1879923) & Replace(tcFirm, "'", "''")
            Case 6
                lcsql = StringResources.ReadString(1879978)
                lcsql = lcsql & StringResources.ReadString(1880059)
                lcsql = lcsql & StringResources.ReadString(1880140)
                lcsql = lcsql & StringResources.ReadString(1880221)
                lcsql = lcsql & StringResources.ReadString(1880310)
                lcsql = lcsql & StringResources.ReadString(1880377)
                lcsql = lcsql & StringResources.ReadString(1880440)
                ' Fragment 13870 follows the client code here, whereas cases 1 and 3 use 751.
                If Not tcClientcode.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1880543) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(13870)
            Case 7
                lcsql = StringResources.ReadString(1880600)
                lcsql = lcsql & StringResources.ReadString(1880703)
                lcsql = lcsql & StringResources.ReadString(1880798)
                lcsql = lcsql & StringResources.ReadString(1880897)

        End Select


        ' Same suffix, logging and encryption step as in getBravaNixsMVMMarginMast; keep the three
        ' copies matching if the step changes.
        If gcksinsql = StringResources.ReadString(2143) Then
            'Add Rnd In Sql
            RandomNum = CStr(Rnd())
            lcsql = lcsql & StringResources.ReadString(2146) & RandomNum

            Logger.WriteLog(LogCategory.DbCall, StringResources.ReadString(2151) & lcsql)
            'Encrypt Sql
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.DbCall, StringResources.ReadString(2217) & lcsql)
        End If

        Return lcsql
    End Function
#End Region
#Region "Functions specific to Extracharge"
    ''' <summary>
    ''' tcBrokslabverify is compared with resource 223294 and picks one of two variants in each of
    ''' cases 1 to 4. Any other text, including blank, selects the second variant.
    ''' </summary>
    Public Function getLDExtracharge(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcChargecode As String, ByVal tcFirm As String, ByVal tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' Both branches end with the same optional charge-code fragment 1881827, so only
                ' the base query differs.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcsql = StringResources.ReadString(1880978)
                    lcsql = lcsql & StringResources.ReadString(1881091)
                    lcsql = lcsql & StringResources.ReadString(1881180)
                    lcsql = lcsql & StringResources.ReadString(1881285)
                    lcsql = lcsql & StringResources.ReadString(1881400)
                    lcsql = lcsql & StringResources.ReadString(1881481)
                    lcsql = lcsql & StringResources.ReadString(1881570)
                    lcsql = lcsql & StringResources.ReadString(1881774)
                    ' Trim makes a code of only spaces count as blank here, so " " omits the
                    ' filter.
                    If Not tcChargecode.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1881827) & Replace(tcChargecode, "'", "''") & StringResources.ReadString(751)
                Else
                    lcsql = StringResources.ReadString(1881876)
                    lcsql = lcsql & StringResources.ReadString(1881989)
                    lcsql = lcsql & StringResources.ReadString(1882076)
                    lcsql = lcsql & StringResources.ReadString(1882179)
                    lcsql = lcsql & StringResources.ReadString(1882292)
                    lcsql = lcsql & StringResources.ReadString(1882333)
                    lcsql = lcsql & StringResources.ReadString(1882370)
                    lcsql = lcsql & StringResources.ReadString(1882407)
                    If Not tcChargecode.Trim = String.Empty Then lcsql = lcsql & StringResources.ReadString(1881827) & Replace(tcChargecode, "'", "''") & StringResources.ReadString(751)
                End If
            Case 2


                ' This test does not trim. Under VB string comparison it treats Nothing as "", so
                ' Nothing takes this branch, but " " goes to the else branch and splices in the
                ' blank code.
                If tcChargecode = "" Then
                    lcsql = StringResources.ReadString(1882474)
                    lcsql = lcsql & StringResources.ReadString(1882573)
                    lcsql = lcsql & StringResources.ReadString(1882624)
                    lcsql = lcsql & StringResources.ReadString(1882675)
                    lcsql = lcsql & StringResources.ReadString(1882720)
                    lcsql = lcsql & StringResources.ReadString(1882797)
                    lcsql = lcsql & StringResources.ReadString(1882902)
                    lcsql = lcsql & StringResources.ReadString(1882971)
                    lcsql = lcsql & StringResources.ReadString(1883006)
                    lcsql = lcsql & StringResources.ReadString(1883047)
                    lcsql = lcsql & StringResources.ReadString(1883150)
                    lcsql = lcsql & StringResources.ReadString(1883221)
                Else
                    If tcBrokslabverify = StringResources.ReadString(223294) Then
                        lcsql = StringResources.ReadString(1883314)
                        lcsql = lcsql & StringResources.ReadString(1883558)
                        lcsql = lcsql & StringResources.ReadString(1883886)
                        ' Fragment 1884165 and the firm value are added with no blank check in
                        ' both branches, so an empty tcFirm still contributes that fragment with
                        ' an empty value.
                        lcsql = lcsql & StringResources.ReadString(1884070) & Replace(tcChargecode, "'", "''") & StringResources.ReadString(13870)
                        lcsql = lcsql & StringResources.ReadString(1884165) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcsql = lcsql & StringResources.ReadString(1884204)
                    Else
                        lcsql = StringResources.ReadString(1884269)
                        lcsql = lcsql & StringResources.ReadString(1884495)
                        lcsql = lcsql & StringResources.ReadString(1884695)
                        lcsql = lcsql & StringResources.ReadString(1884927) & Replace(tcChargecode, "'", "''") & StringResources.ReadString(13870)
                        lcsql = lcsql & StringResources.ReadString(1884165) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcsql = lcsql & StringResources.ReadString(1884204)
                    End If

                End If
            Case 3
                ' Both variants reuse fragment 1885141 as their second piece; their other pieces
                ' differ.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcsql = StringResources.ReadString(1885034)
                    lcsql = lcsql & StringResources.ReadString(1885141)
                    lcsql = lcsql & StringResources.ReadString(1885224)
                    lcsql = lcsql & StringResources.ReadString(1885323)
                    lcsql = lcsql & StringResources.ReadString(1885420)

                Else
                    lcsql = StringResources.ReadString(1885507)
                    lcsql = lcsql & StringResources.ReadString(1885141)
                    lcsql = lcsql & StringResources.ReadString(1885614)
                    lcsql = lcsql & StringResources.ReadString(1885713)
                    lcsql = lcsql & StringResources.ReadString(1885812)
                End If
            Case 4
                ' Each variant is a single fragment with no caller values, so only
                ' tcBrokslabverify affects the result.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcsql = StringResources.ReadString(1885877)

                Else
                    lcsql = StringResources.ReadString(1886071)
                End If
        End Select

        ' Same optional suffix-and-encrypt step as the other two functions, applied to whatever
        ' cases 1 to 4 built.
        If gcksinsql = StringResources.ReadString(2143) Then
            'Add Rnd In Sql
            RandomNum = CStr(Rnd())
            lcsql = lcsql & StringResources.ReadString(2146) & RandomNum

            Logger.WriteLog(LogCategory.DbCall, StringResources.ReadString(2151) & lcsql)
            'Encrypt Sql
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.DbCall, StringResources.ReadString(2217) & lcsql)
        End If

        ' Returns plain or encrypted text depending on gcksinsql, so callers must know which form
        ' they asked for before executing it.
        Return lcsql
    End Function
#End Region
End Class
