' Builds Oracle-style aggregate queries over the BLBR and BLBB tables that total three brokerage
' amount columns per year and month. Each of the two methods picks a query from tnAngleselection
' (1 to 4), then from whether tcBrokslabverify equals "A" and, in case 2, whether a broker code
' was given. Neither method runs the query; each returns only the text. With gcksinsql at its
' default "0", the text gets a random trailing SQL comment, is logged, is passed through
' CommonCryptoEngine.EncryptSql and is logged again, so callers receive the encrypted form. Any
' other gcksinsql value returns the plain SQL.
Imports CCMService.Common

Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns query text for the option display. loclsconnect is not read here. tcBrokcode must
    ''' not be Nothing in cases 1 and 2, because .Trim is called on it before any check.
    ''' </summary>
    Public Function getDisplayOptionBrok(loclsconnect As clsconnection, tnAngleselection As Integer, tcBrokcode As String, tcFirm As String, tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcsql As String
        lcsql = String.Empty

        ' A tnAngleselection outside 1 to 4 matches no Case, so lcsql stays String.Empty. With
        ' gcksinsql "0", the result is then an encrypted text holding only the random comment.
        Select Case tnAngleselection
            Case 1
                ' In the "A" branch, rows are grouped by BLBR_YEAR and BLBR_MON only. Those two
                ' columns are selected twice, so this branch returns the same four leading period
                ' columns as the other branch, which groups by both the year/month and
                ' current-year/current-month pairs.
                If tcBrokslabverify = "A" Then
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,"
                    lcsql += "BLBR_YEAR,BLBR_MON,"
                    ' nvl turns a null amount into 0 before summing. For a group whose rows hold
                    ' AVCE 10, AVCP null and AVOT 5, the total is 10 + 0 + 5 = 15.
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVCP,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt "
                    lcsql += "FROM BLBR "
                    lcsql += "WHERE BLBR_YEAR BETWEEN '' "
                    lcsql += "AND '' "
                    lcsql += "AND BLBR_FIRM='' "
                    ' The broker filter is added only when tcBrokcode is non-blank; otherwise
                    ' every broker is included. Replace doubles each single quote so the value
                    ' stays inside the SQL literal: O'B becomes O''B.
                    If tcBrokcode.Trim <> String.Empty Then lcsql = lcsql & " AND BLBR_BRCD='" & Replace(tcBrokcode, "'", "''") & "' "
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    ' Here a row qualifies if either its BLBR_YEAR or its BLBR_CUR_YEAR falls in
                    ' the range. Grouping by all four period columns keeps the two periods apart
                    ' in the result.
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,"
                    lcsql += "BLBR_CUR_YEAR,BLBR_CURMON,"
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt FROM BLBR "
                    lcsql += "WHERE ( "
                    lcsql += "(BLBR_YEAR BETWEEN ''"
                    lcsql += " AND '') OR "
                    lcsql += "(BLBR_CUR_YEAR BETWEEN '' AND '' )) "
                    lcsql += "AND BLBR_FIRM='' "
                    If tcBrokcode.Trim <> String.Empty Then lcsql = lcsql & " AND BLBR_BRCD='" & Replace(tcBrokcode, "'", "''") & "' "
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON,BLBR_CUR_YEAR,BLBR_CURMON"
                End If
            Case 2
                ' With no broker code, BLBB totals grouped by current year and month are combined
                ' by UNION with BLBR totals grouped by year and month. UNION drops identical rows
                ' and takes its column names from the first SELECT, so the BLBR total appears
                ' under BLBB_BRAMTOTt rather than BRamt.
                If tcBrokcode.Trim = String.Empty Then
                    lcsql = "SELECT BLBB_CUR_YEAR BLBB_YEAR,BLBB_CURMON BLBB_MON,"
                    lcsql += "sum(nvl(BLBB_BRAMTCE,0))+sum( nvl(BLBB_BRAMTCP,0))+sum( nvl(BLBB_BRAMTOT,0)) BLBB_BRAMTOTt FROM BLBB "
                    lcsql += "WHERE BLBB_CUR_YEAR BETWEEN ''  AND '' AND BLBB_FIRM=''"
                    lcsql += vbCrLf & "group by BLBB_CUR_YEAR,BLBB_CURMON UNION "
                    lcsql += "SELECT BLBR_YEAR,BLBR_MON,sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) "
                    lcsql += "BRamt From BLBR WHERE BLBR_YEAR BETWEEN ''  AND '' AND BLBR_FIRM=''"
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    If tcBrokslabverify = "A" Then
                        lcsql = "SELECT BLBR_YEAR,BLBR_MON,sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+" & _
                                "sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt FROM BLBR "
                        lcsql += "WHERE BLBR_YEAR BETWEEN '' AND '' "
                        ' Only this broker-specific case takes its firm value from tcFirm, with
                        ' quotes doubled as for the broker code.
                        lcsql = lcsql & "AND BLBR_FIRM='" & Replace(tcFirm, "'", "''") & "'"
                        lcsql = lcsql & " AND BLBR_BRCD='" & Replace(tcBrokcode, "'", "''") & "'"
                        lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON "
                    Else
                        lcsql = "SELECT BLBB_CUR_YEAR BLBB_YEAR,BLBB_CURMON BLBB_MON,sum( nvl(BLBB_BRAMTCE,0))+" & _
                                "sum( nvl(BLBB_BRAMTCP,0))+sum( nvl(BLBB_BRAMTOT,0)) BLBB_BRAMTOTt FROM BLBB "
                        lcsql += "WHERE BLBB_CUR_YEAR BETWEEN '' AND '' "
                        lcsql = lcsql & "AND BLBB_FIRM='" & Replace(tcFirm, "'", "''") & "'"
                        ' The stored broker code is trimmed before comparison, but tcBrokcode is
                        ' inserted as given. Trim was applied only in the emptiness test above.
                        lcsql = lcsql & " AND trim(BLBB_BRCD)='" & Replace(tcBrokcode, "'", "''") & "'"
                        lcsql += vbCrLf & "group by BLBB_CUR_YEAR,BLBB_CURMON"
                    End If
                End If
            ' Case 3 applies no firm or broker filter, so all firms and brokers are summed per
            ' period.
            Case 3
                If tcBrokslabverify = "A" Then
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,BLBR_YEAR BLBR_CUR_YEAR,BLBR_MON BLBR_CURMON," & _
                            " sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOT FROM BLBR " & _
                            "WHERE BLBR_YEAR BETWEEN ''" & _
                            " AND '' " & vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,BLBR_CUR_YEAR,BLBR_CURMON," & _
                            "sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOT " & _
                            "FROM BLBR WHERE ((BLBR_YEAR BETWEEN '' " & _
                            "AND '') OR (BLBR_CUR_YEAR BETWEEN '' " & _
                            "AND '' )) " & vbCrLf & "group by BLBR_YEAR,BLBR_MON,BLBR_CUR_YEAR,BLBR_CURMON"
                End If
            ' Case 4 filters firm and broker with fixed literals and never reads tcBrokcode or
            ' tcFirm.
            Case 4
                If tcBrokslabverify = "A" Then
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,BLBR_YEAR,BLBR_MON,"
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt "
                    lcsql += "FROM BLBR WHERE BLBR_YEAR BETWEEN '' "
                    lcsql += "AND '' AND BLBR_FIRM='' AND trim(BLBR_BRCD)=''"
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    ' The current year and month are cast to varchar2(4) and aliased BLBR_YEAR and
                    ' BLBR_MON. They are also returned uncast, so readers can address them by
                    ' either name.
                    lcsql = "SELECT cast(BLBR_CUR_YEAR as varchar2(4)) BLBR_YEAR,cast(BLBR_CURMON as varchar2(4)) BLBR_MON,BLBR_CUR_YEAR,"
                    lcsql += "BLBR_CURMON,sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt FROM BLBR"
                    lcsql += " WHERE BLBR_CUR_YEAR BETWEEN '' AND ''"
                    lcsql += " AND BLBR_FIRM='' AND trim(BLBR_BRCD)=''"
                    lcsql += vbCrLf & "group by BLBR_CUR_YEAR,BLBR_CURMON"
                End If
        End Select

        ' The appended "-- " line is an SQL comment, so the query's meaning is unchanged. Because
        ' Rnd() returns a new value in [0, 1) on each call, the text differs from call to call.
        ' The debug log records the plain text before encryption and the encrypted text after it.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            lcsql += vbCrLf & "-- " & RandomNum
            Logger.WriteLog(LogCategory.Debug, "getDisplayOptionBrok from :" & lcsql)
            lcsql = CommonCryptoEngine.EncryptSql(lcsql, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "getDisplayOptionBrok to :" & lcsql)
        End If

        Return lcsql

    End Function

    ''' <summary>
    ''' Returns query text for the terminal display. It follows the same selection and encryption
    ''' flow as getDisplayOptionBrok, except in cases 2, 3 and 4, noted below.
    ''' </summary>
    Public Function getDisplayTerminalBrok(loclsconnect As clsconnection, tnAngleselection As Integer, tcBrokcode As String, tcFirm As String, tcBrokslabverify As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcsql As String
        lcsql = String.Empty

        Select Case tnAngleselection
            Case 1
                If tcBrokslabverify = "A" Then
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,"
                    lcsql += "BLBR_YEAR,BLBR_MON,"
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVCP,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt "
                    lcsql += "FROM BLBR "
                    lcsql += "WHERE BLBR_YEAR BETWEEN '' "
                    lcsql += "AND '' "
                    lcsql += "AND BLBR_FIRM='' "
                    If tcBrokcode.Trim <> String.Empty Then lcsql = lcsql & " AND BLBR_BRCD='" & Replace(tcBrokcode, "'", "''") & "' "
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,"
                    lcsql += "BLBR_CUR_YEAR,BLBR_CURMON,"
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt "
                    lcsql += "FROM BLBR WHERE ( "
                    lcsql += "(BLBR_YEAR BETWEEN ''"
                    lcsql += " AND '') OR "
                    lcsql += "(BLBR_CUR_YEAR BETWEEN "
                    lcsql += "'' "
                    lcsql += "AND '' )"
                    lcsql += " ) "
                    lcsql += "AND BLBR_FIRM='' "
                    If tcBrokcode.Trim <> String.Empty Then lcsql = lcsql & " AND BLBR_BRCD='" & Replace(tcBrokcode, "'", "''") & "' "
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON,BLBR_CUR_YEAR,BLBR_CURMON"
                End If
            Case 2
                If tcBrokcode.Trim = String.Empty Then
                    ' Unlike getDisplayOptionBrok, the BLBB part filters and groups on BLBB_YEAR
                    ' and BLBB_MON rather than the current-year columns. The UNION with BLBR
                    ' otherwise matches.
                    lcsql = "SELECT BLBB_YEAR,BLBB_MON,"
                    lcsql += "sum(nvl(BLBB_BRAMTCE,0))+sum(nvl(BLBB_BRAMTCP,0))+sum(nvl(BLBB_BRAMTOT,0)) BLBB_BRAMTOTt "
                    lcsql += "FROM BLBB WHERE BLBB_YEAR BETWEEN '' AND '' AND BLBB_FIRM=''"
                    lcsql += " group by BLBB_YEAR,BLBB_MON UNION "
                    lcsql += "SELECT BLBR_YEAR,BLBR_MON,sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) "
                    lcsql += "BRamt From BLBR WHERE BLBR_YEAR BETWEEN ''  AND '' AND BLBR_FIRM=''"
                    lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    If tcBrokslabverify = "A" Then
                        lcsql = "SELECT BLBR_YEAR,BLBR_MON,sum( nvl(BLBR_BRK_AVCE,0))" & _
                                "+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt "
                        lcsql += "FROM BLBR WHERE BLBR_YEAR BETWEEN '' AND '' "
                        lcsql = lcsql & "AND BLBR_FIRM='" & Replace(tcFirm, "'", "''") & "'"
                        lcsql = lcsql & " AND BLBR_BRCD='" & Replace(tcBrokcode, "'", "''") & "'"
                        lcsql += vbCrLf & "group by BLBR_YEAR,BLBR_MON "
                    Else
                        ' This broker-specific BLBB query also uses BLBB_YEAR and BLBB_MON, and
                        ' trims the stored broker code before comparing.
                        lcsql = "SELECT BLBB_YEAR,BLBB_MON,sum( nvl(BLBB_BRAMTCE,0))" & _
                                "+sum( nvl(BLBB_BRAMTCP,0))+sum( nvl(BLBB_BRAMTOT,0)) BLBB_BRAMTOTt "
                        lcsql += "FROM BLBB WHERE BLBB_YEAR BETWEEN '' AND ''"
                        lcsql = lcsql & " AND BLBB_FIRM='" & Replace(tcFirm, "'", "''") & "'"
                        lcsql = lcsql & " AND trim(BLBB_BRCD)='" & Replace(tcBrokcode, "'", "''") & "'"
                        lcsql += " group by BLBB_YEAR,BLBB_MON"
                    End If
                End If
            Case 3
                If tcBrokslabverify = "A" Then
                    ' In case 3 "A", the three amounts come back as separate sums named
                    ' BLBR_BRK_AVCE, BLBR_BRK_AVCP and BLBR_BRK_AVOT. The other branches return
                    ' one combined BLBR_BRK_AVOT total, so readers of this result must handle both
                    ' shapes.
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,BLBR_YEAR BLBR_CUR_YEAR,BLBR_MON BLBR_CURMON," & _
                            "sum( nvl(BLBR_BRK_AVCE,0)) BLBR_BRK_AVCE,sum( nvl(BLBR_BRK_AVCP,0)) BLBR_BRK_AVCP," & _
                            "sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOT FROM BLBR" & _
                            " WHERE BLBR_YEAR BETWEEN ''" & _
                            " AND ''" & vbCrLf & "group by BLBR_YEAR,BLBR_MON"
                Else
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,BLBR_CUR_YEAR,BLBR_CURMON," & _
                            "sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOT" & _
                            " FROM BLBR WHERE ((BLBR_YEAR BETWEEN ''" & _
                            " AND '') OR (BLBR_CUR_YEAR BETWEEN " & _
                            "'' AND ''))" & vbCrLf & "group by BLBR_YEAR,BLBR_MON,BLBR_CUR_YEAR,BLBR_CURMON"
                End If
            Case 4
                If tcBrokslabverify = "A" Then
                    lcsql = "SELECT BLBR_YEAR,BLBR_MON,"
                    lcsql += "BLBR_YEAR,BLBR_MON,"
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVCP,0))+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt "
                    lcsql += "FROM BLBR WHERE BLBR_YEAR BETWEEN '' AND '' AND BLBR_FIRM='' "
                    lcsql += "AND trim(BLBR_BRCD)='' group by BLBR_YEAR,BLBR_MON"
                Else
                    ' The current year and month are aliased BLBR_YEAR and BLBR_MON without the
                    ' varchar2 cast used by getDisplayOptionBrok, so those columns keep their
                    ' stored type.
                    lcsql = "SELECT BLBR_CUR_YEAR BLBR_YEAR,BLBR_CURMON BLBR_MON,"
                    lcsql += "BLBR_CUR_YEAR,BLBR_CURMON,"
                    lcsql += "sum( nvl(BLBR_BRK_AVCE,0))+sum( nvl(BLBR_BRK_AVCP,0))"
                    lcsql += "+sum( nvl(BLBR_BRK_AVOT,0)) BLBR_BRK_AVOTt FROM BLBR"
                    lcsql += " WHERE BLBR_CUR_YEAR BETWEEN '' AND '' AND BLBR_FIRM='' "
                    lcsql += "AND trim(BLBR_BRCD)='' group by BLBR_CUR_YEAR,BLBR_CURMON"
                End If
        End Select
        ' Same trailing random comment, logging and encryption as in getDisplayOptionBrok; any
        ' gcksinsql other than "0" returns the plain text.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            lcsql += vbCrLf & "-- " & RandomNum
            Logger.WriteLog(LogCategory.Debug, "getDisplayTerminalBrok from :" & lcsql)
            lcsql = CommonCryptoEngine.EncryptSql(lcsql, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "getDisplayTerminalBrok to :" & lcsql)
        End If

        Return lcsql

    End Function

End Class
