' Builds an SQL query string chosen by a numeric selector from text fragments held in
' StringResources, with caller-supplied branch, firm, dealer, family, zonal, introducer, team
' leader or condition values spliced between the fragments. Only the parameters used by the chosen
' case affect the text, and the rest are ignored. After the query is assembled, an optional flag
' can append a random number, encrypt the whole string through CommonCryptoEngine and log it
' before and after. The caller gets either plain SQL or the encrypted form, depending on that
' flag.
Imports System
Imports CCMService.Common
Imports Resources
Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns the SQL for selector values 1 to 26. Any other value matches no Case, so lcSqlstr
    ''' stays String.Empty, and that is what is returned (or encrypted, if the flag is set). If an
    ''' exception is raised, catchoperation handles it and control reaches End Function without a
    ''' Return, so the String result is Nothing. gcKSINSQL defaults to "0" and only switches on
    ''' encryption when it equals resource 2143.
    ''' </summary>
    Function getLDFamilysetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBranchcode As String, ByVal tcfirm As String, ByVal tcDealercode As String, ByVal tcteamleadercode As String, ByVal tcfamily As String, ByVal tczonalcode As String, ByVal tcintroducercode As String, tccondition As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcSqlstr As String
        Try
            ' Start from an empty string so an unmatched selector still yields a defined value
            ' rather than Nothing.
            lcSqlstr = String.Empty
            ' Logs the method name (taken by reflection) and the selector before any SQL is built,
            ' so the log shows which branch ran even when building fails.
            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            Select Case tnAngleselection
                ' Case 1 is the only branch that trims tcfirm. Every other case concatenates
                ' tcfirm exactly as passed, so surrounding spaces reach the query there.
                Case 1
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2020414)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2020654) & tcBranchcode & StringResources.ReadString(2020719) & tcfirm.Trim() & StringResources.ReadString(13870)
                ' Cases 2, 4 and 6 end some of their value fragments with resource 751 rather than
                ' 13870. The closing fragment differs per clause, so keep each pairing as it is
                ' when editing.
                Case 2
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2020784)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2020918) & tcDealercode & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2020991) & tcfirm & StringResources.ReadString(751)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021064) & tcBranchcode & StringResources.ReadString(751)
                ' Family, branch and firm are spliced into one statement in that order. Each value
                ' is separated by its own resource fragment.
                Case 3
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021127)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021359) & tcfamily & StringResources.ReadString(2021420) & tcBranchcode & StringResources.ReadString(2021477) & tcfirm & StringResources.ReadString(13870)
                Case 4
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021542)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021718) & tcintroducercode & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021819) & tcfirm & StringResources.ReadString(751)
                Case 5
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2021908)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022148) & tczonalcode & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022219) & tcfirm & StringResources.ReadString(13870)
                Case 6
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022294)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022446) & tcteamleadercode & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022533) & tcfirm & StringResources.ReadString(751)

                ' Cases 7 to 10 share the fragment pair 2024520/13870 around tcfamily, and the
                ' optional firm clause 2025701/751. Only the leading fragments differ between
                ' them.
                Case 7

                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022608)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2022812)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2023004)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2023214)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2023472)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2023728)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2023974)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024184)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024352)

                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024520) & tcfamily & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024591)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024729)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024838)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024949)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2025101)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2025241)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2025364)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2025479)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2025594)
                    ' The firm clause is added only for a non-empty tcfirm. An empty firm leaves
                    ' the query filtered by family alone.
                    If tcfirm <> "" Then
                        lcSqlstr = lcSqlstr & StringResources.ReadString(2025701) & tcfirm & StringResources.ReadString(751)
                    End If
                ' Same tail as case 7, with a different set of leading fragments.
                Case 8

                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2025768)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2026026)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2026336)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2026640)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2027190)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2027500)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2027802)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024520) & tcfamily & StringResources.ReadString(13870)
                    If tcfirm <> "" Then
                        lcSqlstr = lcSqlstr & StringResources.ReadString(2025701) & tcfirm & StringResources.ReadString(751)
                    End If
                ' Same family and optional firm tail as cases 7 and 8.
                Case 9

                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2028322)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2028582)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2028890)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2029192)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2029740)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2030048)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2030350)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024520) & tcfamily & StringResources.ReadString(13870)
                    If tcfirm <> "" Then
                        lcSqlstr = lcSqlstr & StringResources.ReadString(2025701) & tcfirm & StringResources.ReadString(751)
                    End If
                ' Shortest of the family-based variants: three leading fragments, then the shared
                ' family and firm tail.
                Case 10

                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2030876)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2031160)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2031396)

                    lcSqlstr = lcSqlstr & StringResources.ReadString(2024520) & tcfamily & StringResources.ReadString(13870)
                    If tcfirm <> "" Then
                        lcSqlstr = lcSqlstr & StringResources.ReadString(2025701) & tcfirm & StringResources.ReadString(751)
                    End If
                ' Case 11 uses no parameters at all. The result is fixed resource text.
                Case 11

                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2031812)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2032008)
                ' Cases 12 and 13 share fragment 2033327 to introduce tcfirm. Only their leading
                ' fragments differ.
                Case 12
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2032085)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2032375)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2032817)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2033327) & tcfirm & StringResources.ReadString(13870)
                Case 13
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2033448)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2033784)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2034182)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2033327) & tcfirm & StringResources.ReadString(13870)
                ' Firm-only query, with its own introducing fragment 2035134.
                Case 14
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2034690)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2034914)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2035134) & tcfirm & StringResources.ReadString(13870)
                ' Filters on both firm and zonal code. Each value is closed by fragment 13870.
                Case 15
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2035253)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2035497) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2035566) & tczonalcode & StringResources.ReadString(13870)
                ' Assigns the first fragment directly instead of clearing and appending. The
                ' result is the same, and no caller value is used.
                Case 16
                    lcSqlstr = StringResources.ReadString(2035623)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2035835)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036033)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036233)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036475)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036695)
                ' In cases 17 to 21, each single quote in tccondition is doubled before splicing.
                ' For example, a'b becomes a''b, so the value does not end the quoted SQL literal
                ' early. tcfirm is not treated this way.
                Case 17
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036905)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036952)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(1767528) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2036995) & Replace(tccondition, "'", "''") & StringResources.ReadString(13870)
                ' Firm, then escaped condition, then a fixed closing fragment. Cases 19 to 21
                ' follow the same four-part layout with their own resource IDs.
                Case 18
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037038)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037151) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037218) & Replace(tccondition, "'", "''") & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037273)
                ' Same layout as case 18 with different resource IDs.
                Case 19

                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037352)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037465) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037532) & Replace(tccondition, "'", "''") & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037587)
                ' Same four-part layout: opening fragment, firm, escaped condition, closing
                ' fragment.
                Case 20
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037666)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037816) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037901) & Replace(tccondition, "'", "''") & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2037974)
                ' Last of the escaped-condition variants.
                Case 21
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2038071)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2038249) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2038354) & Replace(tccondition, "'", "''") & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2038447)
                ' Cases 22 and 23 close tcfirm with their own suffix fragments (2038759 and
                ' 2039031) rather than the common 13870.
                Case 22
                    lcSqlstr = StringResources.ReadString(2038564)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2038702) & tcfirm & StringResources.ReadString(2038759)
                Case 23
                    lcSqlstr = StringResources.ReadString(2038832)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2038972) & tcfirm & StringResources.ReadString(2039031)
                ' Cases 24 and 25 insert tcfirm between a leading fragment and a fixed trailing
                ' fragment.
                Case 24
                    lcSqlstr = StringResources.ReadString(2039096)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2039288) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2039365)
                Case 25
                    lcSqlstr = StringResources.ReadString(2039452)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2039704) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2039799)
                ' Here tccondition is inserted as given, without the quote doubling applied in
                ' cases 17 to 21. tczonalcode is closed by fragment 253554 instead of 13870.
                Case 26
                    lcSqlstr = ""
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2039904)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2040158) & tcfirm & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2040229) & tccondition & StringResources.ReadString(13870)
                    lcSqlstr = lcSqlstr & StringResources.ReadString(2040288) & tczonalcode & StringResources.ReadString(253554)


            End Select

            ' Encryption runs only when gcKSINSQL matches resource 2143. With the default "0" and
            ' no match, the plain SQL is returned unchanged.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                ' RandomNum is not declared in this method, so the value persists beyond the call.
                ' Rnd returns a Single in [0, 1), which CStr turns into text appended after
                ' fragment 2146.
                RandomNum = CStr(Rnd())
                lcSqlstr = lcSqlstr + StringResources.ReadString(2146) + RandomNum
                ' Logs the plain SQL, including the appended random number, before it is
                ' encrypted. The log therefore holds the readable query.
                Logger.WriteLog(LogCategory.CCMService, StringResources.ReadString(2151) + lcSqlstr)
                ' Replaces the query with the output of EncryptSql, keyed by resource 2184. From
                ' here on the caller receives only the encrypted text.
                lcSqlstr = CommonCryptoEngine.EncryptSql(lcSqlstr, StringResources.ReadString(2184))
                ' Second log entry records the encrypted form, so both versions of the same query
                ' appear in sequence.
                Logger.WriteLog(LogCategory.CCMService, StringResources.ReadString(2217) + lcSqlstr)
            End If
            Return lcSqlstr
        Catch ex As Exception
            ' catchoperation receives the exception. Because no value is returned in this block,
            ' callers must allow for a Nothing result after a failure.
            loclsconnect.catchoperation(ex)
        End Try
    End Function


End Class
