' Builds query text for three import lookups by joining fixed fragments read from the string
' resources with one caller value, picking the fragments by the integer selection argument. Each
' function takes the same path: it logs its own name and the selection through the connection
' object, assembles the text, and, when the flag argument equals one resource value, appends a
' random number, logs, encrypts the text with a resource key and logs again. The random value
' passes through the class-level randomnum field, which all three functions overwrite. Exceptions
' go to the connection's catchoperation and are not rethrown.
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport

    ''' <summary>
    ''' Selections 1 and 2 fill the text, while 3 and any other value leave it empty. The caller
    ''' then gets an empty string, or, with the flag set, only the encrypted random suffix.
    ''' </summary>
    Public Function getimportckycdata(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcrecordfield As String, ByVal gcksinsql As String) As String

        Try

            Dim InsQry As String = String.Empty

            ' The method name comes from reflection at run time, so the entry log names the method
            ' that is running, followed by the selection number.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    '2108103 ITDMP import CKYC record fetch
                    InsQry = StringResources.ReadString(1748377) & tcrecordfield.Trim().Replace("'", "''") & StringResources.ReadString(1748529)
                    InsQry += StringResources.ReadString(1748608)

                Case 2
                    '2108103 ITDMP import CKYC record fetch
                    InsQry = StringResources.ReadString(1748377) & tcrecordfield.Trim().Replace("'", "''") & StringResources.ReadString(1748679)
                    InsQry += StringResources.ReadString(1748913)

                ' Selection 3 has no body, so InsQry keeps String.Empty into the flag check below.
                Case 3
            End Select

            ' Only an exact match with this resource value turns on the random suffix and
            ' encryption; any other flag returns the plain text.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' Rnd returns a Single from 0 up to but not including 1. It is stored in the
                ' shared randomnum field and read back on the next line, so each call makes the
                ' appended text differ.
                randomnum = Rnd()
                InsQry &= StringResources.ReadString(2146) & randomnum

                ' The plain text is logged at Debug level before encryption, and the encrypted
                ' form is logged after, so both forms appear in the debug log.
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & InsQry)

                ' The encrypted result replaces InsQry, so the caller receives only the encrypted
                ' form and never the plain text.
                InsQry = CommonCryptoEngine.EncryptSql(InsQry, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & InsQry)
            End If

            Return InsQry

        Catch ex As Exception
            ' After catchoperation the function reaches its end with no Return, so Visual Basic
            ' hands back Nothing for the String, not an empty string.
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Selection 1 joins a long fixed run of fragments and selection 2 a shorter one. Both end with
    ''' the same clause built from the trimmed, quote-doubled tcPanno. Any other selection leaves
    ''' the text empty before the flag check.
    ''' </summary>
    Public Function getimportKRADetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcPanno As String, ByVal gcksinsql As String) As String

        Try

            Dim InsQry As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' The fragments are joined verbatim in this order with no separator added by
                    ' the code, so any spacing must already be inside the resources. Reordering or
                    ' dropping a line changes the resulting text.
                    InsQry = StringResources.ReadString(1748982)
                    InsQry += StringResources.ReadString(1749144)
                    InsQry += StringResources.ReadString(1749310)
                    InsQry += StringResources.ReadString(1749482)
                    InsQry += StringResources.ReadString(1749632)
                    InsQry += StringResources.ReadString(1749784)
                    InsQry += StringResources.ReadString(1749942)
                    InsQry += StringResources.ReadString(1750096)
                    InsQry += StringResources.ReadString(1750238)
                    InsQry += StringResources.ReadString(1750388)
                    InsQry += StringResources.ReadString(1750513)
                    InsQry += StringResources.ReadString(1750671)
                    InsQry += StringResources.ReadString(1750841)
                    InsQry += StringResources.ReadString(1750950)
                    InsQry += StringResources.ReadString(1751100)
                    InsQry += StringResources.ReadString(1718091)
                    InsQry += StringResources.ReadString(1751230)
                    InsQry += StringResources.ReadString(1751618)
                    InsQry += StringResources.ReadString(1751860)
                    InsQry += StringResources.ReadString(1752326)
                    InsQry += StringResources.ReadString(1752678)
                    InsQry += StringResources.ReadString(1753118)
                    InsQry += StringResources.ReadString(1753544)
                    InsQry += StringResources.ReadString(1753912)
                    InsQry += StringResources.ReadString(1754266)
                    InsQry += StringResources.ReadString(1754708)
                    InsQry += StringResources.ReadString(1755106)
                    InsQry += StringResources.ReadString(1755744)
                    InsQry += StringResources.ReadString(1756332)
                    InsQry += StringResources.ReadString(1756928)
                    InsQry += StringResources.ReadString(1757492)
                    InsQry += StringResources.ReadString(1757862)
                    InsQry += StringResources.ReadString(1758028)
                    InsQry += StringResources.ReadString(1758168)
                    InsQry += StringResources.ReadString(1758460)
                    InsQry += StringResources.ReadString(1758684)
                    InsQry += StringResources.ReadString(1758914)
                    InsQry += StringResources.ReadString(1759236)
                    InsQry += StringResources.ReadString(1759384)
                    InsQry += StringResources.ReadString(1759532)
                    InsQry += StringResources.ReadString(1759670)
                    InsQry += StringResources.ReadString(1759763)
                    InsQry += StringResources.ReadString(1759856)
                    InsQry += StringResources.ReadString(1759949)
                    InsQry += StringResources.ReadString(1760016)
                    InsQry += StringResources.ReadString(1760262)
                    InsQry += StringResources.ReadString(1760518)
                    InsQry += StringResources.ReadString(1760666)
                    InsQry += StringResources.ReadString(1760848)
                    InsQry += StringResources.ReadString(1761014)
                    InsQry += StringResources.ReadString(1761172)
                    InsQry += StringResources.ReadString(1761330)
                    InsQry += StringResources.ReadString(1761496)
                    InsQry += StringResources.ReadString(1761790)
                    InsQry += StringResources.ReadString(1761980)
                    InsQry += StringResources.ReadString(1762170)
                    InsQry += StringResources.ReadString(1762334)
                    InsQry += StringResources.ReadString(1762498)
                    InsQry += StringResources.ReadString(1762674)
                    InsQry += StringResources.ReadString(1762848)
                    InsQry += StringResources.ReadString(1763020)
                    InsQry += StringResources.ReadString(1763192)
                    InsQry += StringResources.ReadString(1763370)
                    InsQry += StringResources.ReadString(1763548)
                    InsQry += StringResources.ReadString(1763724)
                    InsQry += StringResources.ReadString(1763847)
                    InsQry += StringResources.ReadString(1645738)
                    InsQry += StringResources.ReadString(11603)

                    ' This closing clause of resources 1763968 and 751 around the escaped tcPanno
                    ' is repeated unchanged at the end of selection 2.
                    InsQry = InsQry & StringResources.ReadString(1763968) & tcPanno.Trim().Replace("'", "''") & StringResources.ReadString(751)

                Case 2
                    ' InsQry starts as String.Empty, so this first += gives the same result as a
                    ' plain assignment.
                    InsQry += StringResources.ReadString(1764007)
                    InsQry += StringResources.ReadString(1764161)
                    InsQry += StringResources.ReadString(1764323)
                    InsQry += StringResources.ReadString(1764491)
                    InsQry += StringResources.ReadString(1764635)
                    InsQry += StringResources.ReadString(1764785)
                    InsQry += StringResources.ReadString(1764941)
                    InsQry += StringResources.ReadString(1765089)
                    InsQry += StringResources.ReadString(1765229)
                    InsQry += StringResources.ReadString(1765377)
                    InsQry += StringResources.ReadString(1765500)
                    InsQry += StringResources.ReadString(1765656)
                    InsQry += StringResources.ReadString(1765824)
                    InsQry += StringResources.ReadString(1765931)
                    InsQry += StringResources.ReadString(1766077)
                    InsQry += StringResources.ReadString(1766198)
                    ' An input such as "AB'C " becomes "AB''C" before being placed between the two
                    ' closing fragments.
                    InsQry = InsQry & StringResources.ReadString(1763968) & tcPanno.Trim().Replace("'", "''") & StringResources.ReadString(751)

            End Select

            ' This flag handling matches the first function: random suffix, debug log, encryption
            ' with the resource key, then a second debug log.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                InsQry &= StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & InsQry)

                InsQry = CommonCryptoEngine.EncryptSql(InsQry, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & InsQry)
            End If

            Return InsQry

        Catch ex As Exception
            ' On any exception the caller gets Nothing once catchoperation returns.
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Selection 1 returns one fixed fragment with no caller input. Selection 2 puts the escaped
    ''' tcfirm after its opening fragments and then adds four more fixed fragments. Selection 3 and
    ''' unmatched values leave the text empty.
    ''' </summary>
    Public Function getldclientimport(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfirm As String, ByVal tccondition As String, ByVal tcFilter As String, ByVal gcksinsql As String) As String

        Try

            Dim InsQry As String = String.Empty

            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    InsQry = StringResources.ReadString(1766239)

                Case 2
                    InsQry = StringResources.ReadString(1766531)
                    ' tcfirm is trimmed and its single quotes doubled, so " X'Y" becomes "X''Y"
                    ' between resources 1766885 and 751.
                    InsQry = InsQry & StringResources.ReadString(1766885) & tcfirm.Trim().Replace("'", "''") & StringResources.ReadString(751)
                    InsQry += StringResources.ReadString(1766934)
                    InsQry += StringResources.ReadString(1767047)
                    InsQry += StringResources.ReadString(1767152)
                    InsQry += StringResources.ReadString(1767237)
                ' This empty case leaves InsQry as String.Empty, the same as a selection value
                ' that matches no case.
                Case 3

            End Select

            ' With the flag set, even the empty text from selection 3 is returned as the encrypted
            ' random suffix.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                InsQry &= StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & InsQry)

                InsQry = CommonCryptoEngine.EncryptSql(InsQry, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & InsQry)
            End If

            Return InsQry

        Catch ex As Exception
            ' Exceptions end here and the function returns Nothing, so callers must allow for a
            ' null result as well as an empty string.
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

End Class
