' Builds a command text for one of eighteen numbered selections by joining fixed fragments read
' from the string resource table, placing a caller-supplied value and, for some selections, a firm
' value between them. getLdsetupAccount escapes both inputs, logs the selection through the
' supplied connection, and picks the fragment sequence in a Select Case. Then, only when the last
' argument matches a resource flag, it appends a random number and passes the whole text through
' CommonCryptoEngine.EncryptSql. Exceptions go to the connection's catchoperation and are not
' rethrown.
Imports CCMService.Common

Imports Oracle.ManagedDataAccess.Client
Imports System.Management
Imports System.Reflection
Imports System.Text
Imports System.Security.Cryptography
Imports System.DirectoryServices
Partial Public Class clsLdmasterdetails
    ''' <summary>
    ''' tnAngleselection picks the fragment sequence, and tcvalue and tcfirm are the only caller
    ''' data put into the text. tccalledbyfirm decides whether the firm clause is added in
    ''' selections 3 to 6. gcksinsql, default "0", switches on the random suffix and encryption. A
    ''' selection outside 1 to 18 matches no case and leaves the text empty.
    ''' </summary>
    Public Function getLdsetupAccount(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccalledbyfirm As Boolean, ByVal tcfirm As String, ByVal tcvalue As String, Optional ByVal gcksinsql As String = "0") As String
        Try
            Dim tcrtnvalue As String = String.Empty
            ' Nothing becomes an empty string first, so Replace never runs on a null reference.
            ' Then every single quote is doubled (a'b becomes a''b), so the value stays inside a
            ' single-quoted literal when spliced between fragments.
            tcvalue = If(tcvalue, String.Empty).Replace("'", "''")
            tcfirm = If(tcfirm, String.Empty).Replace("'", "''")
            ' Logs the running method's name and the selector through the caller's connection
            ' before any text is built, so the entry exists even if a later step throws.
            loclsconnect.WriteLog(Resources.StringResources.ReadString(235011) & System.Reflection.MethodInfo.GetCurrentMethod.Name & Resources.StringResources.ReadString(235030) & tnAngleselection)
            ' Each case starts from an empty or resource-seeded string and appends fragments in a
            ' fixed order. That order is the order of the output text, so moving a line changes
            ' the result.
            Select Case tnAngleselection
                ' Selection 1 is fixed text of forty-one fragments with no caller input, so
                ' tcvalue, tcfirm and tccalledbyfirm have no effect here.
                Case 1
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050202)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050388)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050459)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050530)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050601)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050672)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050753)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2050917)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051073)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051156)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051247)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051338)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051429)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051506)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051593)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051674)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051761)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051846)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2051933)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052020)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052107)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052178)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052261)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052340)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052437)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052522)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052652)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052719)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052802)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052877)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2052922)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053007)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053104)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053203)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053308)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053423)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053506)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053599)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053702)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053763)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053820)
                ' Selection 2 is fixed two-fragment text with no caller input.
                Case 2
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2053873)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2008421)
                ' Selection 3 wraps tcvalue between fragment 2054385 and closing fragment 13870.
                ' The same closing fragment follows inserted values in selections 3 to 6, 9 and
                ' 11.
                Case 3
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054073)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054188)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054344)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054385) & tcvalue & Resources.StringResources.ReadString(13870)
                    ' The firm clause goes in before final fragment 2054584. When tccalledbyfirm
                    ' is False, the text runs straight from the value clause to that fragment.
                    If tccalledbyfirm Then
                        tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054531) & tcfirm & Resources.StringResources.ReadString(13870)
                    End If
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054584)
                ' Selections 4, 5 and 6 append the firm clause last, through an If expression that
                ' leaves the text unchanged when tccalledbyfirm is False.
                Case 4
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054621)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2054785) & tcvalue & Resources.StringResources.ReadString(13870)
                    tcrtnvalue = If(tccalledbyfirm, tcrtnvalue & Resources.StringResources.ReadString(2054961) & tcfirm & Resources.StringResources.ReadString(13870), tcrtnvalue)
                Case 5
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055024)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055156)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055279)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055392)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055509)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055620)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055727)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055836)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2055953)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2056135) & tcvalue & Resources.StringResources.ReadString(13870)
                    tcrtnvalue = If(tccalledbyfirm, tcrtnvalue & Resources.StringResources.ReadString(2056285) & tcfirm & Resources.StringResources.ReadString(13870), tcrtnvalue)
                ' Selection 6 starts from fragment 53021 instead of an empty string.
                Case 6
                    tcrtnvalue = Resources.StringResources.ReadString(53021)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2056366)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2056421) & tcvalue & Resources.StringResources.ReadString(13870)
                    tcrtnvalue = If(tccalledbyfirm, tcrtnvalue & Resources.StringResources.ReadString(2056609) & tcfirm & Resources.StringResources.ReadString(13870), tcrtnvalue)
                ' Selection 7 closes tcvalue with fragment 2056903 rather than 13870 and never
                ' adds a firm clause.
                Case 7
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2056676)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2056757) & tcvalue & Resources.StringResources.ReadString(2056903)
                ' Selection 8 takes no caller input.
                Case 8
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2056950)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057212)

                ' Selection 9 inserts tcfirm unconditionally and ahead of tcvalue, ignoring
                ' tccalledbyfirm. An empty tcfirm still produces the firm clause, with nothing
                ' between its fragments.
                Case 9
                    tcrtnvalue = ""
                    tcrtnvalue = Resources.StringResources.ReadString(2057410)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057415)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057434)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057521)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057598)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057703)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057816)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2057911)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058010)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058097)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058190)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058289)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058392)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058477)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058574)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058625)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058708)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058793)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058876)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2058945) & tcfirm & Resources.StringResources.ReadString(13870)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059012)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059129)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059252)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059369)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059478)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059587)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059690)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059785) & tcvalue & Resources.StringResources.ReadString(13870)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2059848)
                ' Selection 10 is fixed text of three fragments.
                Case 10
                    tcrtnvalue = ""
                    tcrtnvalue = Resources.StringResources.ReadString(2059929)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060079)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060321)
                ' Selection 11 places tcvalue at the very end, closed by 13870.
                Case 11
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060342)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060431)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060492) & tcvalue & Resources.StringResources.ReadString(13870)
                ' Selections 12, 13 and 14 append to tcrtnvalue without resetting it. It still
                ' holds the empty string set at the start of the Try, so the result is only their
                ' own fragments.
                Case 12
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060547)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060660)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060790)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2060920)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061050)
                Case 13
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061180)
                Case 14
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061386)
                ' Selections 15 and 16 share one shape, each with its own opening fragments:
                ' tcfirm closed by fragment 751, then tcvalue closed by fragment 253554.
                Case 15
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061550) & tcfirm & Resources.StringResources.ReadString(751)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061696) & tcvalue & Resources.StringResources.ReadString(253554)
                Case 16
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061741) & tcfirm & Resources.StringResources.ReadString(751)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061885) & tcvalue & Resources.StringResources.ReadString(253554)
                ' Selection 17 closes tcvalue with fragment 751, the same closer used for tcfirm
                ' in selections 15 and 16.
                Case 17
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2061932)
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2062134) & tcvalue & Resources.StringResources.ReadString(751)
                ' Selection 18 is a single fixed fragment.
                Case 18
                    tcrtnvalue = ""
                    tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2062231)
            End Select
            ' gcksinsql is compared with resource 2143. For any value that differs from it, the
            ' built text is returned unchanged, with no random suffix and no encryption.
            If gcksinsql = Resources.StringResources.ReadString(2143) Then
                ' Four random bytes form a UInt32. Shifting right by 8 keeps the top 24 bits (0 to
                ' 16777215), and dividing by 16777216 (2 to the 24th) gives a fraction in [0, 1).
                ' For example, 0x80000000 shifts to 8388608, which divides to 0.5. Single has 24
                ' bits of precision, so the quotient is exact and never rounds up to 1.
                Using loRng As New RNGCryptoServiceProvider()
                    Dim laBytes(3) As Byte
                    loRng.GetBytes(laBytes)
                    ' The result is kept in RandomNum rather than a local, so it stays readable
                    ' after the call. CStr formats with the current culture, so the decimal
                    ' separator can differ between machines.
                    RandomNum = CStr((BitConverter.ToUInt32(laBytes, 0) >> 8) / 16777216.0F)
                End Using
                ' The random number follows fragment 2146. Two calls with the same inputs
                ' therefore almost never produce the same text before encryption.
                tcrtnvalue = tcrtnvalue & Resources.StringResources.ReadString(2146) & RandomNum
                ' The plain text is logged at Debug level here and the encrypted form just after,
                ' so the debug log holds both versions.
                Logger.WriteLog(LogCategory.Debug, Resources.StringResources.ReadString(2151) & tcrtnvalue)

                ' The second argument to EncryptSql is read from resource 2184. The returned
                ' string replaces the plain text entirely.
                tcrtnvalue = CommonCryptoEngine.EncryptSql(tcrtnvalue, Resources.StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, Resources.StringResources.ReadString(2217) & tcrtnvalue)
            End If
            ' The caller gets plain or encrypted text depending on gcksinsql and has to know which
            ' one it asked for.
            Return tcrtnvalue
        Catch lo As Exception
            ' After catchoperation handles the exception, control leaves the Try without a Return.
            ' The function then returns Nothing rather than an empty string, so callers must test
            ' for Nothing.
            loclsconnect.catchoperation(lo)
        End Try
    End Function
End Class
