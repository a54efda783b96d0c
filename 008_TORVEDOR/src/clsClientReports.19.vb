' Builds, but does not run, the SQL text for one utilization report that gathers payroll
' transaction rows into a temporary table named ##Utilization6. The caller picks a stage with the
' angle selection. Stage 1 produces a create-table-as-select over paytrana and qrydesc. Stage 2,
' only for output option "T", produces an insert into that same table, so stage 1's statement has
' to be executed before stage 2's. Most of each statement is read from StringResources by numeric
' key and concatenated in a fixed order. When the optional flag is "X", the finished text gets a
' random suffix and is encrypted before it is returned.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientReports

    ''' <summary>
    ''' Returns the SQL string for the requested stage. Any angle selection other than 1 or 2 leaves
    ''' the text empty.
    ''' </summary>
    Public Function getComRptUti6(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Int32,
     ByVal p_cdpid As String,
     ByVal p_nMenuindex As Int32,
     ByVal p_cFilename As String,
     ByVal p_cOutputoption As String,
     ByVal p_cFromDate As String,
     ByVal p_cTodate As String,
     ByVal p_nEntireClient As Int32,
     ByVal p_cClientSelection As String,
     ByVal p_cClientFrom As String,
     ByVal p_cClientTo As String,
     ByVal p_cUdsstr As String,
     ByVal p_cUdscond As String,
     ByVal p_cReportcond As String,
     ByVal p_cLocalOutput As String,
     ByVal p_cServeroutput As String,
     ByVal p_cUserId As String,
     ByVal p_cUserPassword As String,
     ByVal p_cDatabaseString As String,
     Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcsql As String = ""
        Dim lccond As String = ""
        Dim lccond1 As Boolean = False

        Dim lctypequery = ""
        Dim lnAngleselection As Int32 = tnAngleselection


        Select Case lnAngleselection
            Case 1
                ' The two passes run in order. Pass 0 only prepares the period filter, and pass 1
                ' consumes it, so reversing them would hand an empty filter to
                ' getcommondetailsquery.
                For lncnt As Integer = 0 To 1
                    If lncnt = 0 Then
                        lctypequery = ""
                        ' Keeps type flags E, P or R and builds a year-month key by padding a
                        ' one-digit month with a zero. For example, year "YYYY" with month "7"
                        ' compares as "YYYY07". The textual between therefore matches correctly
                        ' only when the from and to values use the same year-month shape.
                        lctypequery = lctypequery + " and paytrana.CTYPFLG in ('E','P','R') and paytrana.cYear||case when length(paytrana.cmonth)=1 then '0'||paytrana.cmonth else paytrana.cmonth end  "
                        ' Each single quote in a caller value is doubled, so a'b becomes a''b and
                        ' stays inside the SQL literal.
                        lctypequery = lctypequery + " between '" + Replace(p_cFromDate, "'", "''") + "' "
                        lctypequery = lctypequery + " AND '" + Replace(p_cTodate, "'", "''") + "'"
                        ' Drops rows whose apply flag is R. The null test is needed because a
                        ' comparison with null is not true in SQL, so rows with no flag would
                        ' otherwise drop out as well.
                        lctypequery = lctypequery + " and (paytrana.capplyflag is null or paytrana.capplyflag<>'R' )"
                    Else
                        p_cReportcond = p_cReportcond.Replace(" and ", "")
                        If p_nEntireClient = 0 Then
                            If p_cClientSelection = "RG" Then
                                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                                    lccond = lccond & " and PAYTRANA.CCLIENTID between '" & Replace(p_cClientFrom, "'", "''") & "'"
                                    lccond = lccond & " and '" & Replace(p_cClientTo, "'", "''") & "'"
                                End If
                            ElseIf p_cClientSelection = "DT" Then
                                If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                                    lccond = lccond & " and PAYTRANA.DJLDATE between '" & Replace(p_cClientFrom, "'", "''") & "'"
                                    lccond = lccond & " and '" & Replace(p_cClientTo, "'", "''") & "'"
                                End If
                            ElseIf p_cClientSelection = "LS" Then
                                If p_cUdsstr.Trim() <> "" Then
                                    lccond = lccond & IIf(p_cUdscond.Trim() = "", " and ",
                                    IIf(p_cUdscond.Trim() = "E", " or ",
                                    " and "))
                                    lccond = lccond & " PAYTRANA.CID in (" & p_cUdsstr.Trim()
                                End If
                            End If
                        End If
                        lccond = lccond + p_cReportcond
                        lcsql = "Create Table ##Utilization6 As "
                        ' getcommondetailsquery receives the period filter from pass 0 as its
                        ' second argument. The select list joins all paytrana columns with
                        ' whatever that call returns. The resource fragments that follow supply
                        ' the rest of the where clause.
                        lcsql = lcsql + " Select paytrana.*," & getcommondetailsquery(False, lctypequery, True) & " From paytrana, qrydesc Where "
                        lcsql = lcsql & StringResources.ReadString(732142)
                        lcsql = lcsql & StringResources.ReadString(732326)
                        lcsql = lcsql & StringResources.ReadString(732409)
                        lcsql = lcsql & StringResources.ReadString(732486)
                        lcsql = lcsql & StringResources.ReadString(732622)
                        lcsql = lcsql & StringResources.ReadString(732663)
                        lcsql = lcsql & StringResources.ReadString(732805)
                        lcsql = lcsql & StringResources.ReadString(732852)
                        lcsql = lcsql & StringResources.ReadString(732986)
                        lcsql = lcsql & StringResources.ReadString(733128)
                        lcsql = lcsql & StringResources.ReadString(733306)
                        lcsql = lcsql & StringResources.ReadString(733452)
                        lcsql = lcsql & StringResources.ReadString(733630)
                        lcsql = lcsql & StringResources.ReadString(598193)
                        lcsql = lcsql & StringResources.ReadString(598286)
                        lcsql = lcsql & StringResources.ReadString(598436)
                        lcsql = lcsql & StringResources.ReadString(722782)
                        lcsql = lcsql & StringResources.ReadString(734126)
                        lcsql = lcsql & StringResources.ReadString(734201)
                        lcsql = lcsql & StringResources.ReadString(734359)
                        lcsql = lcsql & StringResources.ReadString(593297)
                        lcsql = lcsql & StringResources.ReadString(723402)
                        lcsql = lcsql & StringResources.ReadString(714655)
                        lcsql = lcsql & StringResources.ReadString(734452)
                        lcsql = lcsql & StringResources.ReadString(734608)
                        lcsql = lcsql & StringResources.ReadString(715007)
                        lcsql = lcsql & StringResources.ReadString(734705)
                        lcsql = lcsql & StringResources.ReadString(734861)
                        lcsql = lcsql & StringResources.ReadString(715373)
                        lcsql = lcsql & StringResources.ReadString(715482)
                        lcsql = lcsql & StringResources.ReadString(734958)
                        lcsql = lcsql & StringResources.ReadString(714452)
                        lcsql = lcsql & StringResources.ReadString(735055)
                        lcsql = lcsql & StringResources.ReadString(509462)
                        lcsql = lcsql & StringResources.ReadString(735195)
                        ' The date range is spliced between two resource fragments, using the same
                        ' quote doubling as the period filter. The caller's report condition is
                        ' then appended as given, so it has to be valid SQL text already.
                        lcsql = lcsql & StringResources.ReadString(735339) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(589198) & Replace(p_cTodate, "'", "''") & "'" & p_cReportcond
                        ' Repeats the apply-flag exclusion from pass 0, this time for the rows of
                        ' the outer select.
                        lcsql = lcsql + " and (paytrana.capplyflag is null or paytrana.capplyflag<>'R' )"
                        lcsql = lcsql & StringResources.ReadString(735529)
                    End If
                Next

            Case 2
                ' Stage 2 emits an insert only when the output option is "T". For any other option
                ' the method returns an empty string, or, with flag "X", the encrypted suffix
                ' alone.
                If p_cOutputoption = "T" Then

                    lcsql = "Insert Into ##Utilization6"
                    lcsql = lcsql & StringResources.ReadString(735649)
                    lcsql = lcsql & StringResources.ReadString(735684)
                    lcsql = lcsql & StringResources.ReadString(735719)
                    lcsql = lcsql & StringResources.ReadString(732622)
                    lcsql = lcsql & StringResources.ReadString(735760)
                    lcsql = lcsql & StringResources.ReadString(732805)
                    lcsql = lcsql & StringResources.ReadString(735797)
                    lcsql = lcsql & StringResources.ReadString(735840)
                    lcsql = lcsql & StringResources.ReadString(735877)
                    lcsql = lcsql & StringResources.ReadString(735964)
                    lcsql = lcsql & StringResources.ReadString(736005)
                    lcsql = lcsql & StringResources.ReadString(736092)
                End If
        End Select
        ' The comparison is case-sensitive. The default flag, Nothing, skips encryption and
        ' returns the plain SQL text.
        If gcKSINSQL = "X" Then
            ' Rnd returns a Single in the range [0, 1). The value is stored in the class field
            ' _randomSuffix and appended after a resource fragment, so two successive calls with
            ' identical inputs normally produce different encrypted text.
            _randomSuffix = Rnd()
            lcsql &= StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.DetailInfo, "Before Encrypt lcsql : " & lcsql)
            ' EncryptSql is given the key name "KSIN_KEY". Its result replaces lcsql entirely, so
            ' in this mode the value returned is the encrypted form rather than the statement
            ' built above.
            lcsql = CommonCryptoEngine.EncryptSql(lcsql, "KSIN_KEY")
            Logger.WriteLog(LogCategory.DetailInfo, "After Encrypt lcsql : " & lcsql)
        End If
        Return lcsql
    End Function


End Class
