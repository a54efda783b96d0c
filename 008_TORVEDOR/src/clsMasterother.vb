' Builds a query string for a holiday lookup by stitching together text fragments read from
' StringResources, chosen by a numeric selector. Some selections also splice a caller-supplied
' date and firm into the text. When the optional gcKSINSQL argument matches a given resource
' string, a random suffix is added, the text is logged, passed through
' CommonCryptoEngine.EncryptSql, and logged again. The last random value is kept on the instance,
' so callers can read it after the call.
Imports CCMService.Common
Imports TORVEDOR.DocAttachment
Imports Resources
Partial Public Class clsMasterother
    ''' <summary>
    ''' Holds the random suffix from the most recent call that took the gcKSINSQL branch. Each such
    ''' call overwrites it. Calls that skip that branch leave the earlier value in place.
    ''' </summary>
    Public RandomNum As String = ""
#Region "Holiday"
    ''' <summary>
    ''' Returns the assembled text without running it. A selector outside 1 to 18 matches no case,
    ''' so the body stays empty, though the suffix step below can still apply. Only selectors 10 to
    ''' 15 read tcholidaydate, and only 10 to 12 read tcfirm.
    ''' </summary>
    Public Function getHolidaymaster(loclsconnect As clsconnection,
                                    ByVal tnAngleselection As Int32,
                                    ByVal tcfirm As String,
                                    ByVal tcholidaydate As String,
                                    Optional gcKSINSQL As String = Nothing) As String

        Dim lcselquery As String = String.Empty
        ' Several selectors share trailing fragments. For example, 1, 4, 7 and 16 all append
        ' resource 2189379, and 2, 5 and 17 end with 2189887 and 2190053, so editing a shared
        ' resource changes every selector that uses it.
        Select Case tnAngleselection
            Case 1
                lcselquery = ""
                lcselquery = lcselquery & StringResources.ReadString(2188989)
                lcselquery = lcselquery & StringResources.ReadString(2189379)
                lcselquery = lcselquery & StringResources.ReadString(2189454)
            Case 2
                lcselquery = ""
                lcselquery = lcselquery & StringResources.ReadString(2189491)
                lcselquery = lcselquery & StringResources.ReadString(2189887)
                lcselquery = lcselquery & StringResources.ReadString(2190053)
            Case 3
                lcselquery = ""
                lcselquery = lcselquery & StringResources.ReadString(2190164)
                lcselquery = lcselquery & StringResources.ReadString(2190624)
                lcselquery = lcselquery & StringResources.ReadString(2190760)
            Case 4
                ' Appending without resetting works here only because lcselquery is still empty on
                ' entry to the Select.
                lcselquery += StringResources.ReadString(2190904)
                lcselquery += StringResources.ReadString(2189379)
            Case 5
                lcselquery = ""
                lcselquery = lcselquery & StringResources.ReadString(2191082)
                lcselquery = lcselquery & StringResources.ReadString(2189887)
                lcselquery = lcselquery & StringResources.ReadString(2190053)
            Case 6
                lcselquery = ""
                lcselquery = lcselquery & StringResources.ReadString(2191324)
                lcselquery = lcselquery & StringResources.ReadString(2190624)
                lcselquery = lcselquery & StringResources.ReadString(2190760)
            Case 7
                lcselquery += StringResources.ReadString(2191614)
                lcselquery += StringResources.ReadString(2189379)
                lcselquery += StringResources.ReadString(2189454)

            Case 8
                lcselquery = StringResources.ReadString(2191741)
            Case 9
                lcselquery = StringResources.ReadString(2192107)
            Case 10
                lcselquery = ""
                lcselquery += StringResources.ReadString(2192507)
                lcselquery += StringResources.ReadString(2189379)
                ' Each single quote in the date is doubled before the date is inlined, so a value
                ' like 1'2 becomes 1''2. If tcholidaydate is Nothing, the Replace call throws a
                ' NullReferenceException for selectors 10 to 15.
                lcselquery = lcselquery & StringResources.ReadString(2192839) & tcholidaydate.Replace("'", "''") & StringResources.ReadString(213618)
                ' In Visual Basic, Nothing compares equal to "", so both an empty and a missing
                ' firm skip this filter.
                If tcfirm <> "" Then
                    lcselquery = lcselquery & StringResources.ReadString(2192981) & tcfirm.Replace("'", "''") & StringResources.ReadString(13870)
                End If
                lcselquery += StringResources.ReadString(2189454)
            Case 11
                lcselquery = ""
                lcselquery += StringResources.ReadString(2193056)
                lcselquery += StringResources.ReadString(2193446)
                lcselquery += StringResources.ReadString(2190053)
                lcselquery = lcselquery & StringResources.ReadString(2193670) & tcholidaydate.Replace("'", "''") & StringResources.ReadString(213618)
                If tcfirm <> "" Then
                    ' Unlike selectors 10 and 12, which close the firm value with a resource
                    ' string, this branch writes the surrounding single quotes itself.
                    lcselquery = lcselquery & StringResources.ReadString(2193816) & "'" & tcfirm.Replace("'", "''") & "'"
                End If
                lcselquery += StringResources.ReadString(2193865)
            Case 12
                lcselquery = ""
                lcselquery += StringResources.ReadString(2193934)
                lcselquery += StringResources.ReadString(2194388)
                lcselquery += StringResources.ReadString(2190760)
                lcselquery = lcselquery & StringResources.ReadString(2193670) & tcholidaydate.Replace("'", "''") & StringResources.ReadString(213618)
                If tcfirm <> "" Then
                    lcselquery = lcselquery & StringResources.ReadString(2194666) & tcfirm.Replace("'", "''") & StringResources.ReadString(751)
                End If
                lcselquery += StringResources.ReadString(2193865)
            Case 13
                lcselquery = ""
                lcselquery += StringResources.ReadString(2194733)
                ' Selectors 13 to 15 add only a leading fragment and the date clause, with no firm
                ' filter and no closing fragment.
                lcselquery = lcselquery & StringResources.ReadString(2194802) & tcholidaydate.Replace("'", "''") & StringResources.ReadString(213618)
            Case 14
                lcselquery = ""
                lcselquery += StringResources.ReadString(2195016)

                lcselquery = lcselquery & StringResources.ReadString(2195270) & tcholidaydate.Replace("'", "''") & StringResources.ReadString(213618)
            Case 15
                lcselquery = ""
                lcselquery += StringResources.ReadString(2195524)
                lcselquery = lcselquery & StringResources.ReadString(2195764) & tcholidaydate.Replace("'", "''") & StringResources.ReadString(213618)
            Case 16
                lcselquery = ""
                lcselquery = lcselquery & StringResources.ReadString(2196050)
                lcselquery = lcselquery & StringResources.ReadString(2189379)
                lcselquery = lcselquery & StringResources.ReadString(2189454)


            Case 17
                lcselquery = ""
                lcselquery += StringResources.ReadString(2196562)
                lcselquery += StringResources.ReadString(2196818)
                lcselquery += StringResources.ReadString(2189887)
                lcselquery += StringResources.ReadString(2190053)
            Case 18

                lcselquery = ""
                lcselquery += StringResources.ReadString(2197064)
                lcselquery += StringResources.ReadString(2197476)
                lcselquery += StringResources.ReadString(2190624)
                lcselquery += StringResources.ReadString(2190760)


        End Select

        ' Matching is by exact string equality, so the default Nothing only enters this branch if
        ' resource 2143 compares equal to it.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1, so the suffix is its text
            ' form, for example "0.7055475".
            RandomNum = CStr(Rnd())
            lcselquery = lcselquery & StringResources.ReadString(2146) & RandomNum

            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lcselquery)

            ' The plain text is logged before this call and the transformed text after it. Moving
            ' either log line past this call would lose the untransformed query from the debug
            ' log.
            lcselquery = CommonCryptoEngine.EncryptSql(lcselquery, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lcselquery)
        End If
        ' The caller receives either the raw text or the transformed text, depending on the branch
        ' above.
        Return lcselquery
    End Function

#End Region

End Class
