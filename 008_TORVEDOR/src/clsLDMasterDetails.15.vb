' Builds Oracle-style SQL text that lists each broker as its code plus name together with a
' broktable value, for a broker lookup. Each function picks a query shape from the numeric
' selection and from whether the verify flag equals "NoBrokVerify". Neither function uses the
' connection argument. When gcksinsql is "0", which is the default, the text gets a rownum suffix
' built from the class member RandomNum. It is then encrypted with CommonCryptoEngine.EncryptSql,
' so callers get either plain or encrypted SQL depending on that flag.
Imports CCMService.Common

Partial Public Class clsLdmasterdetails
    'declare the class variables
    Public Function getDisplayTurnoverBrok(ByVal loclsconnect As clsConnection, ByVal tnAngleselection As Integer, ByVal tcBrokcode As String, ByVal tcFirm As String, ByVal tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String
        '''<summary>
        ''' single party for display turn over brokerage
        '''</summary>
        ''' <param name="loclsconnect">passing clsconnection Object </param>
        ''' <param name="tnAngleselection">passing tnangleselection Object </param>
        ''' <param name="tcBrokCode">passing BrokCode Object </param>
        ''' <param name="tcFirm">passing Firm Object </param>
        Dim cdtlookup As String = String.Empty
        ' Selections 1 to 4 each build a different query. Any other value leaves cdtlookup empty,
        ' so only the suffix step, if it runs, adds anything to it.
        Select Case tnAngleselection
            Case 1
                ' The flag is compared as an exact, case-sensitive string. Only "NoBrokVerify"
                ' adds the grade window, 1 up to the lduser_ userlevel. Any other text, including
                ' empty, takes the branch without that window.
                If tcBrokslabverify = "NoBrokVerify" Then
                    cdtlookup = "SELECT DISTINCT x.brokcode||' '||y.brokname "
                    cdtlookup += "As brokname ,x.scripcode as broktable FROM files.ld_masters_ x"
                    cdtlookup += ", files.broklist_ y,lduser_ z,"
                    cdtlookup += "files.ld_slabbrok_ y1 WHERE x.brokcode = y.brokcode"
                    cdtlookup += " AND x.grade >=1 and x.grade <= z.userlevel"
                    ' The (+) makes ld_slabbrok_ an outer join, so master rows with no slab row
                    ' are still returned. In this branch dis is not qualified with a table alias.
                    cdtlookup += " AND x.name = y1.name(+) AND dis is null"
                    ' The trim is only used for the emptiness test; the untrimmed code goes into
                    ' the literal. Quotes are doubled, so O'K becomes 'O''K'.
                    If tcBrokcode.Trim <> String.Empty Then
                        cdtlookup += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                    End If
                Else
                    cdtlookup = "SELECT DISTINCT x.brokcode||' '||y.brokname "
                    cdtlookup += "As brokname ,x.scripcode as broktable FROM files.ld_masters_ x"
                    cdtlookup += ", files.broklist_ y,lduser_ z,"
                    cdtlookup += "files.ld_slabbrok_ y1 WHERE x.brokcode = y.brokcode"
                    cdtlookup += " AND x.name = y1.name(+) and x.dis is null"
                    If tcBrokcode.Trim <> String.Empty Then
                        cdtlookup += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                    End If
                End If
            Case 2
                ' With no broker code, firm is ignored and every broker in lduserx__ is listed.
                ' The two string pieces join into files.lduserx__, and broktable is the code
                ' itself.
                If tcBrokcode.Trim = String.Empty Then
                    cdtlookup = "SELECT DISTINCT x.brokcode||' '|| y.brokname "
                    cdtlookup += "As brokname,x.brokcode as broktable FROM files.lduserx_"
                    cdtlookup += "_ x, files.broklist_ y"
                    cdtlookup += "  WHERE x.brokcode = y.brokcode"
                Else
                    ' With a broker code, the rows are filtered by both firm and code, and
                    ' broktable is the constant '_'.
                    If tcBrokslabverify = "NoBrokVerify" Then
                        cdtlookup = "SELECT DISTINCT x.brokcode||' '||y.brokname "
                        cdtlookup += " As brokname ,'_' as broktable "
                        cdtlookup += "FROM files.lduser_ x, " &
                            "files.broklist_ y,"
                        cdtlookup += "files.ld_masters_ z ," &
                            "files.ld_slabbrok_ y1 Where x.brokcode = y.brokcode"
                        cdtlookup += " and x.firm='" & tcFirm.Replace("'", "''") & "'"
                        cdtlookup += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                        ' Here the grade window is bounded by the userlevel of lduser_ (alias x),
                        ' not of ld_masters_ (alias z).
                        cdtlookup += " AND z.grade >=1 and z.grade <= x.userlevel " &
                            " and  z.name = y1.name(+) and dis is null"
                    Else
                        cdtlookup = "SELECT DISTINCT x.brokcode||' '||y.brokname "
                        cdtlookup += " As brokname ,'_' as broktable "
                        cdtlookup += "FROM files.lduser_ x, " &
                            "files.broklist_ y,"
                        cdtlookup += "files.ld_masters_ z ," &
                            "files.ld_slabbrok_ y1 Where x.brokcode = y.brokcode"
                        cdtlookup += " and x.firm='" & tcFirm.Replace("'", "''") & "'"
                        cdtlookup += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                        cdtlookup += " and  z.name = y1.name(+) and dis is null"
                    End If
                End If
            ' The >= and <= on the same pair of columns only pass rows where the master and user
            ' broker codes are equal. No code or firm argument is applied in this case.
            Case 3
                If tcBrokslabverify = "NoBrokVerify" Then
                    cdtlookup = "select distinct z.brokcode||' '||y.brokname As brokname, '_' " &
                        "as broktable from files.ld_masters_ x,files.broklist_ y," &
                        "files.lduser_ z,files.ld_slabbrok_ y1" &
                        " Where x.brokcode>= z.brokcode and x.brokcode <= z.brokcode" &
                        " AND x.grade >=1 and x.grade <= z.userlevel" &
                        " And x.brokcode = y.brokcode And x.name = y1.name(+) and x.dis is null"
                Else
                    cdtlookup = "select distinct z.brokcode||' '||y.brokname As brokname, '_' " &
                        "as broktable from files.ld_masters_ x,files.broklist_ y," &
                        "files.lduser_ z,files.ld_slabbrok_ y1" &
                        " Where x.brokcode>= z.brokcode and x.brokcode <= z.brokcode" &
                        " And x.brokcode = y.brokcode And x.name = y1.name(+) and x.dis is null"
                End If
            Case 4
                If tcBrokslabverify = "NoBrokVerify" Then
                    ' Slab rows are limited to slabtype 0. broktable is '_' joined to the code, so
                    ' code AB gives _AB.
                    cdtlookup = "SELECT DISTINCT a.brokcode||' '|| b.brokname As brokname ,'_'||"
                    cdtlookup += "a.brokcode as broktable FROM files.ld_slab a, files.broklist_"
                    cdtlookup += " b,files.ld_slabbrok_ y1 WHERE a.brokcode = b.brokcode "
                    ' The grade is checked against the slab row's own level1, not against a user
                    ' level.
                    cdtlookup += "and a.name = y1.name(+)  and slabtype=0 ANd a.grade >=1 and a.grade <= a.level1 "
                Else
                    cdtlookup = "SELECT DISTINCT a.brokcode||' '|| b.brokname As brokname ,'_'||"
                    cdtlookup += "a.brokcode as broktable FROM files.ld_slab a, files.broklist_"
                    cdtlookup += " b,files.ld_slabbrok_ y1 WHERE a.brokcode = b.brokcode "
                    cdtlookup += "and a.name = y1.name(+)  and slabtype=0"
                End If
        End Select

        ' Any gcksinsql value other than "0" returns the query as plain text with no suffix.
        If gcksinsql = "0" Then
            ' Rnd() returns a Single in [0, 1), stored in the shared RandomNum member before it is
            ' appended.
            RandomNum = Rnd()
            cdtlookup = cdtlookup & " and rownum >0 and  '" + RandomNum
            ' The text is logged both before and after encryption at Debug level.
            Logger.WriteLog(LogCategory.Debug, "Decyrpt cdtLookup " + cdtlookup)
            ' The fixed key argument is passed as is; the encrypted string replaces the plain
            ' query as the return value.
            cdtlookup = CommonCryptoEngine.EncryptSql(cdtlookup, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Debug, "cdtLookup " + cdtlookup)
        End If
        Return cdtlookup
    End Function
    ''' <summary>
    ''' Mirrors getDisplayTurnoverBrok with several differences. It has no selection 4, so only 1 to
    ''' 3 produce a query. In its selection 2 and 3 queries with a broker code, broktable is '_'
    ''' joined to the code instead of a bare '_'. Its suffix and encryption step is the same.
    ''' </summary>
    Public Function getNormalDeviceBrok(ByVal loclsconnect As clsConnection, ByVal tnAngleselection As Integer, ByVal tcBrokcode As String, ByVal tcFirm As String, ByVal tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcstring As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' This branch appends with += to the empty starting string. The result equals
                ' assigning, as the other branches do.
                If tcBrokslabverify = "NoBrokVerify" Then
                    lcstring += "SELECT DISTINCT x.brokcode||' '||y.brokname As brokname, "
                    lcstring += "x.scripcode as broktable FROM files.ld_masters_ x, "
                    lcstring += "files.broklist_ y,lduser_ z,"
                    lcstring += "files.ld_slabbrok_ y1 WHERE x.brokcode = y.brokcode "
                    lcstring += " AND x.grade >=1 and x.grade <= z.userlevel"
                    ' The outer join keeps master rows without a slab row. The trailing space
                    ' before the optional code filter keeps the SQL tokens separated.
                    lcstring += " AND x.name = y1.name(+) and dis is null "
                    If tcBrokcode.Trim <> String.Empty Then
                        lcstring += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                    End If
                Else
                    lcstring = "SELECT DISTINCT x.brokcode||' '||y.brokname As brokname, "
                    lcstring += "x.scripcode as broktable FROM files.ld_masters_ x, "
                    lcstring += "files.broklist_ y,lduser_ z,"
                    lcstring += "files.ld_slabbrok_ y1 WHERE x.brokcode = y.brokcode "
                    lcstring += " AND x.name = y1.name(+) and x.dis is null"
                    If tcBrokcode.Trim <> String.Empty Then
                        lcstring += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                    End If
                End If
            Case 2
                ' An empty or all-space code lists every broker in lduserx__ with no firm filter,
                ' and broktable is the code.
                If tcBrokcode.Trim = String.Empty Then
                    lcstring = "SELECT DISTINCT x.brokcode||' '|| y.brokname As brokname,x.brokcode as"
                    lcstring += " broktable FROM files.lduserx__ x, "
                    lcstring += "files.broklist_ y WHERE x.brokcode = y.brokcode"
                Else
                    ' For a given firm and code, the NoBrokVerify variant adds the userlevel grade
                    ' window, the slab outer join and the dis filter.
                    If tcBrokslabverify = "NoBrokVerify" Then
                        lcstring = "SELECT DISTINCT"
                        lcstring += " x.brokcode||' '||y.brokname As brokname ,'_'||"
                        lcstring += "x.brokcode as broktable "
                        lcstring += "FROM files.lduser_ x, files.broklist_ y, " &
                            "files.ld_masters_ z ,files.ld_slabbrok_ y1" &
                            " WHERE x.brokcode = y.brokcode"
                        lcstring += " and x.firm='" & tcFirm.Replace("'", "''") & "'"
                        lcstring += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                        lcstring += " AND z.grade >=1 and z.grade <= x.userlevel" &
                            " and  z.name = y1.name(+) and dis is null"
                    Else
                        lcstring = "SELECT DISTINCT"
                        lcstring += " x.brokcode||' '||y.brokname As brokname ,'_'||" &
                            "x.brokcode as broktable "
                        lcstring += "FROM files.lduser_ x, files.broklist_ y, " &
                            "files.ld_masters_ z ,files.ld_slabbrok_ y1" &
                            " WHERE x.brokcode = y.brokcode"
                        ' The other variant ends after the firm and code filters. Unlike the
                        ' matching branch of the first function, it adds no join condition on
                        ' ld_masters_ or ld_slabbrok_.
                        lcstring += " and x.firm='" & tcFirm.Replace("'", "''") & "'"
                        lcstring += " and x.brokcode='" & tcBrokcode.Replace("'", "''") & "'"
                    End If
                End If
            ' As in the first function, the paired >= and <= bounds only match equal broker codes.
            ' Here broktable is '_' joined to the master row's code.
            Case 3
                If tcBrokslabverify = "NoBrokVerify" Then
                    lcstring = "SELECT DISTINCT" &
                        " z.brokcode||' '||y.brokname As brokname ,'_'||" &
                        "x.brokcode as broktable " &
                        "FROM files.ld_masters_ x,files.broklist_ y," &
                        "files.lduser_ z ,files.ld_slabbrok_ y1" &
                        " WHERE x.brokcode>= z.brokcode and x.brokcode <= z.brokcode" &
                        " AND x.grade >=1 and x.grade <= z.userlevel" &
                        " and x.brokcode = y.brokcode and x.name = y1.name(+) and dis is null"
                Else
                    lcstring = "SELECT DISTINCT" &
                        " z.brokcode||' '||y.brokname As brokname ,'_'||" &
                        "x.brokcode as broktable " &
                        "FROM files.ld_masters_ x,files.broklist_ y," &
                        "files.lduser_ z ,files.ld_slabbrok_ y1" &
                        " WHERE x.brokcode>= z.brokcode and x.brokcode <= z.brokcode" &
                        " and x.brokcode = y.brokcode and x.name = y1.name(+) and dis is null"
                End If
        End Select

        ' Same suffix and encryption as the first function. Passing anything but "0" returns plain
        ' SQL.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            lcstring = lcstring & " and rownum >0 and  '" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "Decyrpt cdtLookup " + lcstring)
            lcstring = CommonCryptoEngine.EncryptSql(lcstring, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Debug, "cdtLookup " + lcstring)
        End If
        Return lcstring
    End Function

End Class
