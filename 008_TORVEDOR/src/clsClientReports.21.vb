' Builds and returns the SQL text for the UTI8 report, and tnAngleselection picks the shape of the
' query. For selection 1, a two-pass loop first prepares a date-range condition and then a client
' filter. It merges that filter into both halves of the pipe-separated report condition, then
' joins resource-stored fragments, connection-masked columns and the escaped date bounds into one
' statement. Selection 2 gives a fixed query built from resources, but only for EXCEL output. When
' gcKSINSQL is "KSINSQL" the finished text is tagged and encrypted before it is returned;
' otherwise plain SQL is returned.
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports

#Region " Reports - Creation - Update -Deletion"
    Public Function getComRptUti8(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        ' Stays empty for any selection other than 1, and for selection 2 without EXCEL, so those
        ' cases return an empty string, or only the encrypted suffix when KSIN mode is on.
        Dim lcSQLm As String = ""
        Dim lcSQLCondClient As String = ""
        Dim lcUdsFlag As Boolean = False
        ' Holds the two halves of p_cReportcond; the first extends the first sub-query and the
        ' second extends the second.
        Dim lcreportArr() As String
        ''UTI8-8 caption issue
        Dim lcSQLCondDate As String = ""
        Select Case tnAngleselection
            Case 1
                ' Pass 0 must run before pass 1, because the date condition it builds is used by
                ' getcommondetailsquery in pass 1.
                For lnLoop = 0 To 1
                    If lnLoop = 0 Then
                        lcSQLCondDate = ""
                        lcSQLCondDate = lcSQLCondDate & StringResources.ReadString(742414)
                        lcSQLCondDate = lcSQLCondDate & StringResources.ReadString(742588)
                        ' Single quotes are doubled, so a bound such as O'X becomes 'O''X' inside
                        ' the literal; both bounds are parsed with the MM/DD/YYYY mask.
                        lcSQLCondDate = lcSQLCondDate & " AND F(A1.DPTRXREF) BETWEEN TO_DATE('" & Replace(p_cFromDate, "'", "''") & "','" & "MM/DD/YYYY') AND " & _
                        "TO_DATE('" & Replace(p_cTodate, "'", "''") & "','" & "MM/DD/YYYY') "
                    Else
                        ' Only a value of zero applies a client filter; any other value leaves
                        ' lcSQLCondClient empty, so no client restriction is added.
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = "RANGE" Then
                                ' And evaluates both sides, so p_cClientFrom and p_cClientTo must
                                ' both be non-Nothing here; if either one is blank, no range is
                                ' added.
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    lcSQLCondClient = lcSQLCondClient & "AND A1.DPID BETWEEN '" & p_cClientFrom.Replace("'", "''") & "'"
                                    lcSQLCondClient = lcSQLCondClient & " AND " & " '" & p_cClientTo.Replace("'", "''") & "' "
                                End If
                            ElseIf p_cClientSelection = "INDIVIDUAL" Then
                                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                                    ' Each value becomes its own LIKE test joined by AND, so both
                                    ' patterns must match the same DPID; for example, From "A%"
                                    ' and To "%1" keep only ids that start with A and end with 1.
                                    lcSQLCondClient = lcSQLCondClient & " AND A1.DPID LIKE '" & p_cClientFrom.Replace("'", "''") & "'"
                                    lcSQLCondClient = lcSQLCondClient & " AND " & " A1.DPID LIKE '" & p_cClientTo.Replace("'", "''") & "' "
                                End If
                            ElseIf p_cClientSelection = "USERDEFINED" Then ''UTI8-8: complete caption Include or Exclude condition

                                If p_cUdsstr.Trim <> "" Then
                                    ' An empty p_cUdscond gives " AND", "NOT IN" gives " AND NOT
                                    ' ", and any other value uses a resource fragment; the trimmed
                                    ' p_cUdsstr is then appended after a space.
                                    lcSQLCondClient = lcSQLCondClient & IIf(p_cUdscond.Trim = "", " AND",
                                    IIf(p_cUdscond.Trim = "NOT IN", " AND NOT ", StringResources.ReadString(582420)))
                                    lcSQLCondClient = lcSQLCondClient & " " & p_cUdsstr.Trim
                                End If
                            End If
                        End If
                        ' p_cReportcond must contain at least one pipe, or index 1 does not exist
                        ' and the append to it throws. For "X|Y", the halves become X and Y, each
                        ' followed by the same client filter, and any text after a second pipe is
                        ' ignored.
                        lcreportArr = p_cReportcond.Split("|")
                        lcreportArr(0) += lcSQLCondClient
                        lcreportArr(1) += lcSQLCondClient
                        ' The statement is assembled only on pass 1, so the returned query is
                        ' built once per call.
                        lcSQLm = ""
                        lcSQLm = "SELECT A1.DPID,A1.DPCTCUC,A1.DPCTCUCD,Count(A1.DPID) as COMTRX"
                        ' The outer select counts rows per DPID together with DPCTCUC and
                        ' DPCTCUCD; its inner source starts from the shared detail column list,
                        ' filtered by the date condition from pass 0.
                        lcSQLm = lcSQLm + " FROM (SELECT " + getcommondetailsquery(False, lcSQLCondDate, True) & ","
                        lcSQLm = lcSQLm + StringResources.ReadString(743267)
                        lcSQLm = lcSQLm + StringResources.ReadString(743356)
                        ' These three masked columns are repeated in the same order in the second
                        ' sub-query below, so any change must be made in both places to keep the
                        ' two halves aligned.
                        lcSQLm = lcSQLm & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) & StringResources.ReadString(743490)
                        lcSQLm = lcSQLm & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(743519)) & StringResources.ReadString(743572)
                        lcSQLm = lcSQLm & loclsconnect.getmaskstr(StringResources.ReadString(591201), StringResources.ReadString(591214)) & StringResources.ReadString(743605)
                        lcSQLm = lcSQLm & StringResources.ReadString(743642)
                        lcSQLm = lcSQLm & StringResources.ReadString(737839)
                        lcSQLm = lcSQLm & StringResources.ReadString(743938)
                        lcSQLm = lcSQLm & StringResources.ReadString(743985)
                        lcSQLm = lcSQLm & StringResources.ReadString(738465)
                        lcSQLm = lcSQLm & StringResources.ReadString(738554)
                        lcSQLm = lcSQLm & StringResources.ReadString(744112)
                        lcSQLm = lcSQLm & StringResources.ReadString(738694)
                        lcSQLm = lcSQLm & StringResources.ReadString(738789)
                        lcSQLm = lcSQLm & StringResources.ReadString(644359)
                        lcSQLm = lcSQLm & StringResources.ReadString(598797)
                        lcSQLm = lcSQLm & StringResources.ReadString(644298)
                        lcSQLm = lcSQLm & StringResources.ReadString(598507)
                        lcSQLm = lcSQLm & StringResources.ReadString(738939)
                        lcSQLm = lcSQLm & StringResources.ReadString(739066)
                        lcSQLm = lcSQLm & StringResources.ReadString(592928)
                        lcSQLm = lcSQLm & StringResources.ReadString(739123)
                        lcSQLm = lcSQLm & StringResources.ReadString(739248)
                        lcSQLm = lcSQLm & StringResources.ReadString(739311)
                        lcSQLm = lcSQLm & StringResources.ReadString(599342)
                        lcSQLm = lcSQLm & StringResources.ReadString(599417)
                        lcSQLm = lcSQLm & StringResources.ReadString(599575)
                        lcSQLm = lcSQLm & StringResources.ReadString(599650)
                        lcSQLm = lcSQLm & StringResources.ReadString(740227)
                        lcSQLm = lcSQLm & StringResources.ReadString(744272)
                        lcSQLm = lcSQLm & StringResources.ReadString(744418)
                        lcSQLm = lcSQLm & StringResources.ReadString(744495)
                        ' The first sub-query ends with the escaped date range and then the first
                        ' half of the report condition.
                        lcSQLm = lcSQLm & StringResources.ReadString(744584) & Replace(p_cFromDate, "'", "''") & "','" & "MM/DD/YYYY') AND " & "TO_DATE('" & Replace(p_cTodate, "'", "''") & "','" & "MM/DD/YYYY') " & lcreportArr(0)
                        lcSQLm = lcSQLm & StringResources.ReadString(744860)
                        lcSQLm = lcSQLm & StringResources.ReadString(737378)
                        lcSQLm = lcSQLm & loclsconnect.getmaskstr(StringResources.ReadString(589704), StringResources.ReadString(589715)) & StringResources.ReadString(743490)
                        lcSQLm = lcSQLm & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(743519)) & StringResources.ReadString(743572)
                        lcSQLm = lcSQLm & loclsconnect.getmaskstr(StringResources.ReadString(591201), StringResources.ReadString(591214)) & StringResources.ReadString(743605)
                        lcSQLm = lcSQLm & StringResources.ReadString(737537)
                        lcSQLm = lcSQLm & StringResources.ReadString(737839)
                        lcSQLm = lcSQLm & StringResources.ReadString(743938)
                        lcSQLm = lcSQLm & StringResources.ReadString(743985)
                        lcSQLm = lcSQLm & StringResources.ReadString(738465)
                        lcSQLm = lcSQLm & StringResources.ReadString(738554)
                        lcSQLm = lcSQLm & StringResources.ReadString(744112)
                        lcSQLm = lcSQLm & StringResources.ReadString(738694)
                        lcSQLm = lcSQLm & StringResources.ReadString(738789)
                        lcSQLm = lcSQLm & StringResources.ReadString(599342)
                        lcSQLm = lcSQLm & StringResources.ReadString(599417)
                        lcSQLm = lcSQLm & StringResources.ReadString(599575)
                        lcSQLm = lcSQLm & StringResources.ReadString(599650)
                        lcSQLm = lcSQLm & StringResources.ReadString(739248)
                        lcSQLm = lcSQLm & StringResources.ReadString(739311)
                        lcSQLm = lcSQLm & StringResources.ReadString(740227)
                        lcSQLm = lcSQLm & StringResources.ReadString(744272)
                        lcSQLm = lcSQLm & StringResources.ReadString(744418)
                        lcSQLm = lcSQLm & StringResources.ReadString(744961)
                        ' The second sub-query mirrors the first but closes with the second half
                        ' of the report condition; both halves use the same escaped dates.
                        lcSQLm = lcSQLm & StringResources.ReadString(744584) & Replace(p_cFromDate, "'", "''") & "','" & "MM/DD/YYYY') AND " & "TO_DATE('" & Replace(p_cTodate, "'", "''") & "','" & "MM/DD/YYYY') " & lcreportArr(1)
                        lcSQLm = lcSQLm & StringResources.ReadString(514112)
                        lcSQLm = lcSQLm & StringResources.ReadString(718174)
                    End If
                Next
            Case 2
                ' Any other output option leaves the query empty.
                If p_cOutputoption = "EXCEL" Then
                    'UTI8-42
                    lcSQLm = StringResources.ReadString(745046)
                    lcSQLm = lcSQLm + StringResources.ReadString(742135)
                    lcSQLm = lcSQLm + StringResources.ReadString(742176)
                    lcSQLm = lcSQLm + StringResources.ReadString(745093)
                    lcSQLm = lcSQLm + StringResources.ReadString(745132)
                    lcSQLm = lcSQLm + StringResources.ReadString(742211)
                    lcSQLm = lcSQLm + StringResources.ReadString(742252)
                    lcSQLm = lcSQLm + StringResources.ReadString(745177)
                    lcSQLm = lcSQLm + StringResources.ReadString(742287)
                    lcSQLm = lcSQLm + StringResources.ReadString(742332)
                    lcSQLm = lcSQLm + StringResources.ReadString(745214)
                End If
        End Select
        '' ---KSIN sql encryption---ksin_NOC002 //START
#Disable Warning BC42016 ' Conversion from 'DBNull' to 'String' is not supported.
        ' With the default of Nothing, this comparison is false and plain SQL is returned.
        If gcKSINSQL = "KSINSQL" Then
            _randomSuffix = Rnd()
            ' The random number follows "--", so it becomes an SQL line comment that changes the
            ' text on each call without changing the statement it ends.
            lcSQLm = lcSQLm & "--" & _randomSuffix
            Logger.WriteLog(LogCategory.Information, "getCommonRptuti8  Clientre:lcSQLm:(query conversion BEFORE: AES256 ):" & lcSQLm)
            ' The text logged before this line is plaintext; after it, lcSQLm holds only the
            ' encrypted form, which is what the caller receives.
            lcSQLm = CommonCryptoEngine.EncryptSql(lcSQLm, "<SQL_ENCRYPTION_PASSPHRASE>")
            Logger.WriteLog(LogCategory.Information, "getCommonRptUti8 Clientre: Encrypted Query:(query conversion AFTER:AES256 ):" & lcSQLm)
        End If
#Enable Warning BC42016 ' Conversion from 'DBNull' to 'String' is not supported.
        '' ---KSIN sql encryption---ksin_NOC002 //END
        getComRptUti8 = lcSQLm
    End Function
#End Region

End Class
