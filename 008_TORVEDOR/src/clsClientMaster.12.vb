' Builds one long string for a bulk client search by joining numbered fragments read from
' StringResources with values from the caller: client names, the tcpan and tcpan1 values, and
' sub-client initials. It can then add a random suffix and pass the result through
' CommonCryptoEngine.EncryptSql before returning it. The text is built in two parts. Each part
' inserts tcclientname, then ends with one of three filter branches chosen by tcindex, and
' tcimportfile decides which inputs that branch reads. The only shared state it touches is the
' randomnum field, and exceptions are handed to the connection's catchoperation.
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports Resources

Partial Public Class clsClientMaster
#Region " Client "

    ''' <summary>
    ''' Returns the assembled text, encrypted only when Gcksinsql matches resource 2143. If an
    ''' exception is caught, the return value is never assigned, so the function returns Nothing.
    ''' The only tnAngleselection value handled is 1. Any other value leaves strSQL as String.Empty,
    ''' and that empty string is returned, or suffixed and encrypted when Gcksinsql matches.
    ''' </summary>
    Public Function getreligerBulkSearch(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcclientname As String, ByVal tcindex As Integer, ByVal tcpan As String, ByVal tcpan1 As String, ByVal tcimportfile As String, ByVal tcclientname1 As String, ByVal tcsubclientname As String, ByVal tcArrSubClient As String(), Optional ByVal Gcksinsql As String = Nothing) As String
        Try
            Dim strSQL As String = String.Empty
            ' Logs the method's own name and the selection value through the caller's connection
            ' object before any text is built.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1
                    strSQL += StringResources.ReadString(380385)
                    strSQL += StringResources.ReadString(380402)
                    strSQL += StringResources.ReadString(380463)
                    ' First point where caller text enters the string: tcclientname is placed
                    ' between fragments 380530 and 380629, exactly as passed, with no escaping.
                    strSQL = strSQL & StringResources.ReadString(380530) & tcclientname & StringResources.ReadString(380629)
                    strSQL += StringResources.ReadString(380682)
                    strSQL += StringResources.ReadString(380783)
                    strSQL += StringResources.ReadString(380886)
                    strSQL += StringResources.ReadString(380981)
                    strSQL += StringResources.ReadString(381084)
                    strSQL += StringResources.ReadString(381155)
                    strSQL += StringResources.ReadString(381226)
                    strSQL += StringResources.ReadString(381297)
                    strSQL += StringResources.ReadString(381352)
                    strSQL += StringResources.ReadString(381411)
                    strSQL += StringResources.ReadString(381478)
                    strSQL += StringResources.ReadString(381551)
                    strSQL += StringResources.ReadString(381658)
                    strSQL += StringResources.ReadString(381775)
                    strSQL += StringResources.ReadString(381874)
                    strSQL += StringResources.ReadString(381941)
                    strSQL += StringResources.ReadString(382038)
                    strSQL += StringResources.ReadString(382135)
                    strSQL += StringResources.ReadString(382232)
                    strSQL += StringResources.ReadString(382283)
                    strSQL += StringResources.ReadString(382406)
                    strSQL += StringResources.ReadString(382509)
                    strSQL += StringResources.ReadString(382584)
                    strSQL += StringResources.ReadString(382639)
                    strSQL += StringResources.ReadString(382688)
                    strSQL += StringResources.ReadString(382723)
                    strSQL += StringResources.ReadString(382760)
                    strSQL += StringResources.ReadString(382801)
                    strSQL += StringResources.ReadString(382838)
                    strSQL += StringResources.ReadString(382873)
                    strSQL += StringResources.ReadString(382900)
                    strSQL += StringResources.ReadString(382993)
                    strSQL += StringResources.ReadString(383066)
                    strSQL += StringResources.ReadString(383155)
                    strSQL += StringResources.ReadString(383230)
                    strSQL += StringResources.ReadString(383066)
                    strSQL += StringResources.ReadString(383362)
                    strSQL += StringResources.ReadString(383441)
                    strSQL += StringResources.ReadString(383066)
                    strSQL += StringResources.ReadString(383577)
                    strSQL += StringResources.ReadString(383066)
                    strSQL += StringResources.ReadString(383652)
                    strSQL += StringResources.ReadString(383725)
                    ' First filter block. tcindex 0 filters on tcpan or tcpan1, 1 on client or
                    ' sub-client, and 2 on both. Any other tcindex, or all relevant inputs blank,
                    ' adds no filter text at all.
                    If tcindex = 0 Then
                        If tcpan <> "" Or tcpan1 <> "" Then
                            ' When tcimportfile equals resource 223294, the first value of each
                            ' pair is used (tcpan, client name). Otherwise the second is used
                            ' (tcpan1, sub-client data).
                            If tcimportfile = StringResources.ReadString(223294) Then
                                strSQL = strSQL & StringResources.ReadString(383881) & tcpan & StringResources.ReadString(41541)
                            Else
                                strSQL = strSQL & StringResources.ReadString(383954) & tcpan1 & StringResources.ReadString(13870)
                            End If
                        End If
                    ElseIf tcindex = 1 Then
                        ' In this first part the client branch tests and inserts tcclientname1,
                        ' while the matching branch in the second part uses tcclientname.
                        If tcclientname1 <> "" Or tcsubclientname <> "" Then
                            If tcimportfile = StringResources.ReadString(223294) Then
                                strSQL = strSQL & StringResources.ReadString(384025) & tcclientname1 & StringResources.ReadString(384080)
                            Else
                                ' Only the first character of each sub-client entry is used. The
                                ' entry at index 0 is required. If it is empty or the array is
                                ' Nothing, Substring or the index fails, and control jumps to the
                                ' Catch.
                                strSQL = strSQL & StringResources.ReadString(384083) & tcArrSubClient(0).Substring(0, 1) & StringResources.ReadString(384150)
                                strSQL = strSQL & StringResources.ReadString(384163) & tcArrSubClient(0).Substring(0, 1) & StringResources.ReadString(384293)
                                ' Each non-empty entry after the first adds a fragment that embeds
                                ' i, i+1 and that entry's first letter. For {"Axx", "", "Cyy"},
                                ' index 1 is skipped and index 2 adds a fragment using 2, 3, 2 and
                                ' "C". Blank entries add nothing, and the fragment numbers follow
                                ' array positions rather than a running count.
                                For i As Integer = 1 To tcArrSubClient.Length - 1
                                    If tcArrSubClient(i) <> "" Then
                                        strSQL = strSQL & StringResources.ReadString(384304) & i & StringResources.ReadString(384407) & i + 1 & StringResources.ReadString(384466) & i & StringResources.ReadString(384519) & tcArrSubClient(i).Substring(0, 1) & StringResources.ReadString(384293)
                                    End If
                                Next
                                ' Every sub-client fragment ends with resource 384293. This cut
                                ' removes the last two characters of whatever was appended last,
                                ' then closes the group with resource 384080.
                                strSQL = strSQL.Substring(0, strSQL.Length - 2) & StringResources.ReadString(384080)
                            End If
                        End If
                    ElseIf tcindex = 2 Then
                        ' The branch runs if any of the four inputs is non-blank. Inside, both
                        ' lines are appended whatever each value holds, so a blank value is still
                        ' inserted as "".
                        If tcclientname1 <> "" Or tcpan <> "" Or tcsubclientname <> "" Or tcpan1 <> "" Then
                            If tcimportfile = StringResources.ReadString(223294) Then
                                ' The condition above tests tcclientname1, but this line inserts
                                ' tcclientname.
                                strSQL = strSQL & StringResources.ReadString(384025) & tcclientname & StringResources.ReadString(41541)
                                strSQL = strSQL & StringResources.ReadString(383881) & tcpan & StringResources.ReadString(41541)
                            Else
                                strSQL = strSQL & StringResources.ReadString(384546) & tcsubclientname & StringResources.ReadString(384601)
                                strSQL = strSQL & StringResources.ReadString(383954) & tcpan1 & StringResources.ReadString(13870)
                            End If
                        End If
                    End If
                    ' Second part of the text. It repeats the same filter choices with a different
                    ' set of fragments, so both parts receive matching conditions for one call.
                    strSQL += StringResources.ReadString(384608)
                    strSQL += StringResources.ReadString(384621)
                    strSQL += StringResources.ReadString(384636)
                    strSQL += StringResources.ReadString(384711)
                    ' tcclientname is inserted again, wrapped in the same closing fragment 380629
                    ' as in the first part.
                    strSQL = strSQL & StringResources.ReadString(384786) & tcclientname & StringResources.ReadString(380629)
                    strSQL += StringResources.ReadString(384879)
                    strSQL += StringResources.ReadString(384950)
                    strSQL += StringResources.ReadString(385029)
                    strSQL += StringResources.ReadString(385126)
                    strSQL += StringResources.ReadString(385239)
                    strSQL += StringResources.ReadString(385296)
                    strSQL += StringResources.ReadString(385353)
                    strSQL += StringResources.ReadString(385410)
                    strSQL += StringResources.ReadString(385451)
                    strSQL += StringResources.ReadString(385498)
                    strSQL += StringResources.ReadString(385551)
                    strSQL += StringResources.ReadString(385618)
                    strSQL += StringResources.ReadString(385677)
                    strSQL += StringResources.ReadString(385746)
                    strSQL += StringResources.ReadString(385799)
                    strSQL += StringResources.ReadString(385856)
                    strSQL += StringResources.ReadString(385897)
                    strSQL += StringResources.ReadString(385938)
                    strSQL += StringResources.ReadString(385979)
                    strSQL += StringResources.ReadString(386016)
                    strSQL += StringResources.ReadString(386135)
                    strSQL += StringResources.ReadString(386238)
                    strSQL += StringResources.ReadString(386319)
                    strSQL += StringResources.ReadString(386330)
                    strSQL += StringResources.ReadString(386403)
                    strSQL += StringResources.ReadString(386438)
                    strSQL += StringResources.ReadString(386507)
                    strSQL += StringResources.ReadString(386560)
                    strSQL += StringResources.ReadString(386619)
                    strSQL += StringResources.ReadString(386728)
                    strSQL += StringResources.ReadString(386841)
                    strSQL += StringResources.ReadString(386942)
                    strSQL += StringResources.ReadString(387027)
                    strSQL += StringResources.ReadString(387136)
                    strSQL += StringResources.ReadString(387239)
                    strSQL += StringResources.ReadString(387350)
                    strSQL += StringResources.ReadString(387457)
                    strSQL += StringResources.ReadString(387552)
                    strSQL += StringResources.ReadString(387631)
                    ' Mirrors the tcindex 0 branch above, with fragments 387736 and 387811 in
                    ' place of 383881 and 383954.
                    If tcindex = 0 Then
                        If tcpan <> "" Or tcpan1 <> "" Then
                            If tcimportfile = StringResources.ReadString(223294) Then
                                strSQL = strSQL & StringResources.ReadString(387736) & tcpan & StringResources.ReadString(41541)
                            Else
                                strSQL = strSQL & StringResources.ReadString(387811) & tcpan1 & StringResources.ReadString(13870)
                            End If
                        End If
                    ElseIf tcindex = 1 Then
                        ' Here the client branch tests and inserts tcclientname rather than
                        ' tcclientname1.
                        If tcclientname <> "" Or tcsubclientname <> "" Then
                            If tcimportfile = StringResources.ReadString(223294) Then
                                strSQL = strSQL & StringResources.ReadString(387884) & tcclientname & StringResources.ReadString(384080)
                            Else
                                ' Same index 0 rule as the first part: the first character of
                                ' entry 0 is required, and an empty entry raises an exception into
                                ' the Catch.
                                strSQL = strSQL & StringResources.ReadString(387947) & tcArrSubClient(0).Substring(0, 1) & StringResources.ReadString(384150)
                                strSQL = strSQL & StringResources.ReadString(388020) & tcArrSubClient(0).Substring(0, 1) & StringResources.ReadString(384293)
                                ' Same loop as in the first part, with fragments 388166, 388285
                                ' and 388352. It uses the same skip rule for blank entries and the
                                ' same i and i+1 numbering.
                                For i As Integer = 1 To tcArrSubClient.Length - 1
                                    If tcArrSubClient(i) <> "" Then
                                        strSQL = strSQL & StringResources.ReadString(388166) & i & StringResources.ReadString(388285) & i + 1 & StringResources.ReadString(388352) & i & StringResources.ReadString(384519) & tcArrSubClient(i).Substring(0, 1) & StringResources.ReadString(384293)
                                    End If
                                Next
                                ' Removes the trailing two characters left by the last 384293
                                ' fragment, then closes the group with resource 384080.
                                strSQL = strSQL.Substring(0, strSQL.Length - 2) & StringResources.ReadString(384080)
                            End If
                        End If
                    ElseIf tcindex = 2 Then
                        ' Both appends below run whenever any one input is non-blank. The
                        ' non-import path wraps tcsubclientname in fragment 20273, which differs
                        ' from 384601 in the first part.
                        If tcclientname <> "" Or tcpan <> "" Or tcsubclientname <> "" Or tcpan1 <> "" Then
                            If tcimportfile = StringResources.ReadString(223294) Then
                                strSQL = strSQL & StringResources.ReadString(387884) & tcclientname & StringResources.ReadString(384080)
                                strSQL = strSQL & StringResources.ReadString(387736) & tcpan & StringResources.ReadString(41541)
                            Else
                                ' Uses fragment 388413 and closing fragment 20273 around
                                ' tcsubclientname, paired with the tcpan1 fragment below.
                                strSQL = strSQL & StringResources.ReadString(388413) & tcsubclientname & StringResources.ReadString(20273)
                                strSQL = strSQL & StringResources.ReadString(387811) & tcpan1 & StringResources.ReadString(13870)
                            End If
                        End If
                    End If
            End Select

            ' Encryption is opt-in. Only a Gcksinsql equal to resource 2143 triggers the suffix
            ' and EncryptSql; any other value returns the plain text.
            If Gcksinsql = StringResources.ReadString(2143) Then
                ' Rnd returns a Single in the range [0, 1). CStr gives a value such as
                ' "0.7055475", which is stored in the randomnum field and appended after fragment
                ' 2146. Because Randomize is not called here, the sequence depends on the
                ' generator's state in the process.
                randomnum = CStr(Rnd())
                strSQL = strSQL & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & strSQL)
                ' The plain text is logged just before this call, and the encrypted form is logged
                ' just after it, so both versions appear in the Info log.
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & strSQL)
            End If

            ' Assigning to the function name sets the return value. This line is skipped if any
            ' step above throws.
            getreligerBulkSearch = strSQL

        Catch ex As Exception
            ' The exception goes to the connection's handler, and nothing further happens here.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
#End Region

End Class
