' Builds the text of a SQL query for brokerage lookups and returns it without running it. The
' query is assembled from fixed fragments fetched with StringResources.ReadString. The fragments
' are chosen by a numbered selection and by whether the slab-verify flag matches one stored
' resource value. Caller-supplied broker and firm values are spliced in with each single quote
' doubled. An optional final step tags the query with a random number, logs it before and after,
' and encrypts it through CommonCryptoEngine.
Imports System.Math
Imports CCMService.Common
Imports Resources

Partial Public Class clsLdmasterdetails
    ''' <summary>
    ''' Returns the SQL string only; the caller executes it. tnAngleselection picks one of five
    ''' query shapes. tcBrokslabverify, compared against resource 223294, picks between two variants
    ''' inside cases 1 to 4. gcksinsql decides whether the result is encrypted. loclsconnect is not
    ''' referenced in the body.
    ''' </summary>
    Public Function getConScripBrok(ByVal loclsconnect As clsconnection,
                                    ByVal tnAngleselection As Integer, _
                                    ByVal tcBrokcode As String,
                                    ByVal tcFirm As String, _
                                    ByVal tcBrokslabverify As String,
                                    Optional ByVal gcksinsql As String = "0") As String
        ' Starts empty so that a selection outside 1 to 5, which matches no Case, leaves an empty
        ' query to return or to pass on to the encryption step.
        Dim lcsql As String = String.Empty
        ' There is no Case Else, so the value 0 or 6, for example, yields no SQL text from this
        ' block.
        Select Case tnAngleselection
            Case 1
                ' The same resource 223294 comparison recurs in cases 1 to 4. Each time it chooses
                ' between two fixed fragment sets, not between two parameter sets.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcsql = StringResources.ReadString(1899855)
                    lcsql += StringResources.ReadString(1899970)
                    lcsql += StringResources.ReadString(1900077)
                    lcsql += StringResources.ReadString(1900184)
                    lcsql += StringResources.ReadString(1900287)
                    lcsql += StringResources.ReadString(1900402)
                    lcsql += StringResources.ReadString(1900497)
                    lcsql += StringResources.ReadString(1900600)
                    lcsql += StringResources.ReadString(1900689)
                    lcsql += StringResources.ReadString(1900730)
                    lcsql += StringResources.ReadString(1900785)
                    lcsql += StringResources.ReadString(1900826)
                    lcsql += StringResources.ReadString(1900887)
                    lcsql += StringResources.ReadString(1900928)
                    lcsql += StringResources.ReadString(1901009)
                    ' A broker filter is added only when the code is non-blank after trimming, so
                    ' "   " adds nothing. The untrimmed code is what gets inserted: " AB" keeps
                    ' its leading space. Doubling quotes turns O'B into O''B, so the value stays
                    ' inside its SQL string literal.
                    If tcBrokcode.Trim <> String.Empty Then lcsql += StringResources.ReadString(1887105) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                Else
                    lcsql = StringResources.ReadString(1901066)
                    lcsql += StringResources.ReadString(1901167)
                    lcsql += StringResources.ReadString(1901258)
                    lcsql += StringResources.ReadString(1901349)
                    lcsql += StringResources.ReadString(1901436)
                    lcsql += StringResources.ReadString(1901535)
                    lcsql += StringResources.ReadString(1901582)
                    lcsql += StringResources.ReadString(1901633)
                    lcsql += StringResources.ReadString(1901680)
                    ' This is the same optional broker filter as the other branch, but it starts
                    ' with a different leading fragment (1887877 instead of 1887105). Both end
                    ' with fragment 751.
                    If tcBrokcode.Trim <> String.Empty Then lcsql += StringResources.ReadString(1887877) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                End If

            Case 2
                ' With a blank broker code, case 2 uses one fixed query that takes in neither
                ' tcFirm nor tcBrokcode, whatever the slab-verify flag says.
                If tcBrokcode.Trim = String.Empty Then
                    lcsql = StringResources.ReadString(1901741)
                    lcsql += StringResources.ReadString(1901792)
                    lcsql += StringResources.ReadString(1901845)
                    lcsql += StringResources.ReadString(1901900)
                    lcsql += StringResources.ReadString(1901967)
                    lcsql += StringResources.ReadString(1902014)
                    lcsql += StringResources.ReadString(1902065)
                    lcsql += StringResources.ReadString(1902110)
                    lcsql += StringResources.ReadString(1902159)
                    lcsql += StringResources.ReadString(1902204)
                    lcsql += StringResources.ReadString(1902249)
                    lcsql += StringResources.ReadString(1902306)
                    lcsql += StringResources.ReadString(1902351)
                    lcsql += StringResources.ReadString(1902404)
                    lcsql += StringResources.ReadString(1902457)
                    lcsql += StringResources.ReadString(1902504)
                    lcsql += StringResources.ReadString(1902557)
                    lcsql += StringResources.ReadString(1902612)
                    lcsql += StringResources.ReadString(1902669)
                    lcsql += StringResources.ReadString(1902726)
                    lcsql += StringResources.ReadString(1902787)
                    lcsql += StringResources.ReadString(1902864)
                    lcsql += StringResources.ReadString(1902915)
                    lcsql += StringResources.ReadString(1902980)
                    lcsql += StringResources.ReadString(1903043)
                    lcsql += StringResources.ReadString(1903104)
                    lcsql += StringResources.ReadString(1903171)
                    lcsql += StringResources.ReadString(1903230)
                Else
                    If tcBrokslabverify = StringResources.ReadString(223294) Then
                        lcsql = StringResources.ReadString(1903257)
                        lcsql += StringResources.ReadString(1903599)
                        lcsql += StringResources.ReadString(1903945)
                        lcsql += StringResources.ReadString(1904219)
                        lcsql += StringResources.ReadString(1904491)
                        lcsql += StringResources.ReadString(1904775)
                        lcsql += StringResources.ReadString(1904882)
                        lcsql += StringResources.ReadString(1904993)
                        lcsql += StringResources.ReadString(1905116)
                        lcsql += StringResources.ReadString(1905270)
                        lcsql += StringResources.ReadString(1905371)
                        lcsql += StringResources.ReadString(1905505)
                        lcsql += StringResources.ReadString(1905632)
                        lcsql += StringResources.ReadString(1905759)
                        lcsql += StringResources.ReadString(1905891)
                        ' Firm and broker code are inserted on the next two lines, each closed by
                        ' fragment 13870. The order of these two appends fixes where each value
                        ' lands in the query text.
                        lcsql += StringResources.ReadString(1906103) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcsql += StringResources.ReadString(1892861) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(13870)
                        lcsql += StringResources.ReadString(1906196)
                        lcsql += StringResources.ReadString(1906309)
                        lcsql += StringResources.ReadString(1906372)
                        lcsql += StringResources.ReadString(1906491)
                        lcsql += StringResources.ReadString(1906743)
                        lcsql += StringResources.ReadString(1907005)
                        lcsql += StringResources.ReadString(1907209)
                        lcsql += StringResources.ReadString(1907411)
                        lcsql += StringResources.ReadString(1907613)
                        lcsql += StringResources.ReadString(1907690)
                        lcsql += StringResources.ReadString(1907769)
                        lcsql += StringResources.ReadString(1907854)
                        lcsql += StringResources.ReadString(1907953)
                        lcsql += StringResources.ReadString(1908026)
                        lcsql += StringResources.ReadString(1908115)
                        lcsql += StringResources.ReadString(1908202)
                        lcsql += StringResources.ReadString(1908289)
                        lcsql += StringResources.ReadString(1908378)
                    Else
                        lcsql = StringResources.ReadString(1908459)
                        lcsql += StringResources.ReadString(1908683)
                        lcsql += StringResources.ReadString(1908863)
                        lcsql += StringResources.ReadString(1909055)
                        lcsql += StringResources.ReadString(1909287)
                        lcsql += StringResources.ReadString(1909533)
                        lcsql += StringResources.ReadString(1909689)
                        ' Mirrors the firm and broker insertion of the other slab-verify branch,
                        ' with different leading fragments but the same closing fragment 13870.
                        lcsql += StringResources.ReadString(1909790) & Replace(tcFirm, "'", "''") & StringResources.ReadString(13870)
                        lcsql += StringResources.ReadString(1909869) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(13870)
                        lcsql += StringResources.ReadString(1909902)
                        ' Fragment 1906309 is shared with the other branch, so editing that
                        ' resource changes both variants of case 2.
                        lcsql += StringResources.ReadString(1906309)
                        lcsql += StringResources.ReadString(1909999)
                        lcsql += StringResources.ReadString(1910104)
                        lcsql += StringResources.ReadString(1910304)
                        lcsql += StringResources.ReadString(1910429)
                        lcsql += StringResources.ReadString(1910669)
                    End If
                End If
            Case 3
                ' Case 3 is a single fixed fragment per branch and inserts no caller values.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcsql = StringResources.ReadString(1910821)
                Else
                    lcsql = StringResources.ReadString(1910938)
                End If
            Case 4
                ' Case 4, like case 3, inserts no caller values. Only the slab-verify flag changes
                ' the text.
                If tcBrokslabverify = StringResources.ReadString(223294) Then
                    lcsql = StringResources.ReadString(1911059)
                    lcsql += StringResources.ReadString(1911172)
                    lcsql += StringResources.ReadString(1911277)
                    lcsql += StringResources.ReadString(1911380)
                    lcsql += StringResources.ReadString(1911479)
                Else
                    lcsql = StringResources.ReadString(1911532)
                    lcsql += StringResources.ReadString(1911635)
                    lcsql += StringResources.ReadString(1911724)
                    lcsql += StringResources.ReadString(1911813)
                    lcsql += StringResources.ReadString(1911896)
                End If
            Case 5
                ' Case 5 ignores tcBrokslabverify and always inserts both broker code and firm
                ' without a blank check. An empty tcBrokcode is therefore spliced in as an empty
                ' value rather than dropping the filter.
                lcsql = StringResources.ReadString(1911955)
                lcsql += StringResources.ReadString(1912042) & Replace(tcBrokcode, "'", "''") & StringResources.ReadString(751)
                lcsql += StringResources.ReadString(1912093) & Replace(tcFirm, "'", "''") & StringResources.ReadString(384080)
        End Select

        ' The optional parameter defaults to "0". Encryption runs only when gcksinsql equals
        ' resource 2143. Otherwise the plain SQL is returned unchanged.
        If gcksinsql = StringResources.ReadString(2143) Then
            ' Rnd() yields a Single in [0, 1), for example 0.7055475, which CStr turns into text.
            ' It is stored in RandomNum, which is declared outside this method, so the value used
            ' for the last query can still be read after the call.
            RandomNum = CStr(Rnd())
            lcsql += StringResources.ReadString(2146) & RandomNum
            ' The plain query is logged at Debug level before encryption, and the encrypted form
            ' is logged after. Both versions appear in the debug log.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcsql)
            ' The key or mode argument comes from resource 2184. The encrypted text replaces lcsql
            ' entirely, so callers receive ciphertext, not SQL, in this branch.
            lcsql = CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcsql)
        End If
        ' The result is an empty string, plain SQL or encrypted SQL, depending on the selection
        ' and on gcksinsql as traced above.
        Return lcsql
    End Function
End Class
