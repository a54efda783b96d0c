' Builds the data behind a set of utility and audit reports. Each public function passes its
' report parameters to the shared client-reports object, which returns a text. That text goes
' through ExecuteDT with the caller's user id, password and database string to produce a
' DataTable. On normal completion every function stores the table in dtTable, sets p_bRecordfound
' to whether the table exists and has at least one row, and returns it. Two functions run a second
' query when the first yields nothing, and Option Compare Text makes their output-option
' comparison ignore letter case.
Option Compare Text
#Region "Imports Statements"
Imports System
Imports System.Net.Mail
Imports Microsoft
Imports System.Data.DataTableExtensions
Imports System.Data
Imports System.Math
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
#End Region
Partial Public Class clsReport
    ''' <summary>
    ''' Shared result table for the whole class. Every report function replaces it on each call, so
    ''' it only ever refers to the table from the most recent report run. A table returned to an
    ''' earlier caller is unaffected when a later call reassigns this field.
    ''' </summary>
    Dim dtTable As DataTable
    ''' <summary>
    ''' Handed to every ExecuteDT call in this file as the fifth argument. Nothing in these
    ''' functions reads it afterwards, so any content it carries after a call matters only to
    ''' ExecuteDT and to other members of the class.
    ''' </summary>
    Dim p_cErrormsg As String
    ''' <summary>
    ''' Supplies the text for every report through its get… methods, and each function here calls
    ''' one of them before anything else. It must hold an instance before any report runs. A Nothing
    ''' reference throws, which the Try-wrapped functions pass to GlobalMod.HandleError, while
    ''' ComRptUtiLogon and ComRptActionAudit let it reach their caller.
    ''' </summary>
    Dim objClientReports As TORVEDOR.clsClientReports

    ''' <summary>
    ''' FATCA report. It runs a first-stage query. If that query produces no table or no rows and
    ''' the output option matches the localized option string, it runs a second-stage query and
    ''' returns that table instead. When an exception is caught, the function ends without reaching
    ''' Return, so by VB rules the caller receives Nothing.
    ''' </summary>
    Public Function ComRptutiFATCA(ByVal p_cdpid As String, _
                                    ByVal p_nMenuindex As Integer, _
                                      ByVal p_cFilename As String, _
                                      ByVal p_cOutputoption As String, _
                                      ByVal p_cFromDate As String, _
                                      ByVal p_cTodate As String, _
                                      ByVal p_nEntireClient As Integer, _
                                      ByVal p_cClientSelection As String, _
                                      ByVal p_cClientFrom As String, _
                                      ByVal p_cClientTo As String, _
                                      ByVal p_cUdsstr As String, _
                                      ByVal p_cUdscond As String, _
                                      ByVal p_cReportcond As String, _
                                      ByVal p_cLocalOutput As String, _
                                      ByVal p_cServeroutput As String, _
                                     ByVal p_cUserId As String, _
                                     ByVal p_cUserPassword As String, _
                                      ByVal p_cDatabaseString As String) As _
                                      DataTable
        ' Despite its name, this variable carries the text returned by getComRptutiFATCA into
        ' ExecuteDT; it is not used to report errors.
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The literal 1 selects the first stage. The fallback below calls the same method with
            ' 2 and otherwise identical arguments. GlobalMod.gblnSysteMode is passed only by this
            ' report, and the language mode is passed last, as in every builder call in this file.
            cErrmsg = objClientReports.getComRptutiFATCA(GlobalMod.gblnSysteMode, 1, p_cdpid, p_nMenuindex, _
                        p_cFilename, p_cOutputoption, p_cFromDate, _
                       p_cTodate, p_nEntireClient, p_cClientSelection, _
                       p_cClientFrom, p_cClientTo, p_cUdsstr, _
                       p_cUdscond, p_cReportcond, p_cLocalOutput, _
                       p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)
            dtTable = New DataTable
            ' ExecuteDT runs the built text against the given database using the caller's
            ' credentials. Its return value, which may be Nothing, replaces the table created on
            ' the line above.
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            ' The flag starts True and is cleared below when the table is missing or empty. For
            ' example, a result with zero rows sets bFound to False, yet that empty, non-Nothing
            ' table is still returned to the caller.
            bFound = True

            ' Checking for Nothing first keeps the Rows.Count test from throwing when ExecuteDT
            ' returns no table.
            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If

            ' The fallback applies only when the first stage found nothing. A non-empty first
            ' result is returned as it is, whatever the output option.
            If bFound = False Then
                ' The fallback runs only for this one localized output option; for any other
                ' option an empty first result is returned unchanged. Because of Option Compare
                ' Text, a value that differs from the localized string only in letter case still
                ' matches.
                If p_cOutputoption = GetLangString(976479) Then
                    cErrmsg = ""
                    ' The stage number changes to 2 and every other argument is passed exactly as
                    ' in the first call. The table produced here replaces dtTable entirely, so the
                    ' first-stage result is discarded.
                    cErrmsg = objClientReports.getComRptutiFATCA(GlobalMod.gblnSysteMode, 2, p_cdpid, p_nMenuindex, _
                       p_cFilename, p_cOutputoption, p_cFromDate, _
                      p_cTodate, p_nEntireClient, p_cClientSelection, _
                      p_cClientFrom, p_cClientTo, p_cUdsstr, _
                      p_cUdscond, p_cReportcond, p_cLocalOutput, _
                      p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)
                    dtTable = New DataTable
                    dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
                End If
            End If
            ' bFound is not recomputed after the second-stage query, so p_bRecordfound describes
            ' the first stage only. If stage 1 was empty and stage 2 returned rows, the caller
            ' receives a filled table while p_bRecordfound is False.
            p_bRecordfound = bFound
            Return dtTable
        Catch ex As Exception
            ' The exception is reported through GlobalMod.HandleError and not rethrown. If it
            ' happened before the flag assignment, p_bRecordfound keeps the value left by
            ' whichever report ran earlier.
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' User-list report with a single query and no fallback stage. Unlike most reports here, it
    ''' forwards p_lcString and p_CheckState to its builder method in addition to the common
    ''' parameter set.
    ''' </summary>
    Public Function ComRptutiUSERLIST(ByVal p_cdpid As String, _
                                     ByVal p_nMenuindex As Integer, _
                                       ByVal p_cFilename As String, _
                                       ByVal p_cOutputoption As String, _
                                       ByVal p_cFromDate As String, _
                                       ByVal p_cTodate As String, _
                                       ByVal p_nEntireClient As Integer, _
                                       ByVal p_cClientSelection As String, _
                                       ByVal p_cClientFrom As String, _
                                       ByVal p_cClientTo As String, _
                                       ByVal p_cUdsstr As String, _
                                       ByVal p_cUdscond As String, _
                                       ByVal p_cReportcond As String, _
                                       ByVal p_cLocalOutput As String, _
                                       ByVal p_cServeroutput As String, _
                                       ByVal p_lcString As String, _
                                       ByVal p_CheckState As String, _
                                      ByVal p_cUserId As String, _
                                      ByVal p_cUserPassword As String, _
                                       ByVal p_cDatabaseString As String) As _
                                       DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The arguments are positional. p_lcString and p_CheckState sit between
            ' p_cServeroutput and p_cUserId, so inserting or reordering parameters here must
            ' follow the builder method's parameter order.
            cErrmsg = objClientReports.getComRptutiUSERLIST(p_cdpid, p_nMenuindex, _
    p_cFilename, p_cOutputoption, p_cFromDate, _
   p_cTodate, p_nEntireClient, p_cClientSelection, _
   p_cClientFrom, p_cClientTo, p_cUdsstr, _
   p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_lcString, p_CheckState, _
   p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)

            dtTable = New DataTable
            ' This uses the same execute-and-check sequence as the FATCA report. A missing or
            ' empty table clears the found flag, and the table is returned either way.
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If

            ' Set only on the normal path. When the Try block fails earlier, the flag still holds
            ' the result of a previous report call.
            p_bRecordfound = bFound

            Return dtTable
        Catch ex As Exception
            ' The exception is handled and not rethrown, so the caller receives Nothing, which
            ' cannot be told apart from ExecuteDT itself returning Nothing.
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Audit variant of the user-list report. It forwards p_CheckState but has no p_lcString
    ''' parameter, and like ComRptutiUSERLIST it runs a single query with no second stage.
    ''' </summary>
    Public Function ComAuditRptutiUSERLIST(ByVal p_cdpid As String, _
                                    ByVal p_nMenuindex As Integer, _
                                      ByVal p_cFilename As String, _
                                      ByVal p_cOutputoption As String, _
                                      ByVal p_cFromDate As String, _
                                      ByVal p_cTodate As String, _
                                      ByVal p_nEntireClient As Integer, _
                                      ByVal p_cClientSelection As String, _
                                      ByVal p_cClientFrom As String, _
                                      ByVal p_cClientTo As String, _
                                      ByVal p_cUdsstr As String, _
                                      ByVal p_cUdscond As String, _
                                      ByVal p_cReportcond As String, _
                                      ByVal p_cLocalOutput As String, _
                                      ByVal p_cServeroutput As String, _
                                      ByVal p_CheckState As String, _
                                     ByVal p_cUserId As String, _
                                     ByVal p_cUserPassword As String, _
                                      ByVal p_cDatabaseString As String) As _
                                      DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' p_CheckState is placed directly after p_cServeroutput, ahead of the credentials and
            ' database string.
            cErrmsg = objClientReports.getComAuditRptutiUSERLIST(p_cdpid, p_nMenuindex, _
    p_cFilename, p_cOutputoption, p_cFromDate, _
   p_cTodate, p_nEntireClient, p_cClientSelection, _
   p_cClientFrom, p_cClientTo, p_cUdsstr, _
   p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_CheckState, _
   p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)

            dtTable = New DataTable
            ' The table from this query becomes both the shared dtTable and the return value. The
            ' emptiness checks below decide only the flag and never discard the table.
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If

            ' On this path the flag is True only when the table exists and has at least one row.
            p_bRecordfound = bFound

            Return dtTable
        Catch ex As Exception
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Audit variant of the user-group profile report. It has the same parameter list and flow as
    ''' ComAuditRptutiUSERLIST and differs only in the builder method it calls.
    ''' </summary>
    Public Function ComAuditRptutiUSERGroupProfile(ByVal p_cdpid As String, _
                                     ByVal p_nMenuindex As Integer, _
                                       ByVal p_cFilename As String, _
                                       ByVal p_cOutputoption As String, _
                                       ByVal p_cFromDate As String, _
                                       ByVal p_cTodate As String, _
                                       ByVal p_nEntireClient As Integer, _
                                       ByVal p_cClientSelection As String, _
                                       ByVal p_cClientFrom As String, _
                                       ByVal p_cClientTo As String, _
                                       ByVal p_cUdsstr As String, _
                                       ByVal p_cUdscond As String, _
                                       ByVal p_cReportcond As String, _
                                       ByVal p_cLocalOutput As String, _
                                       ByVal p_cServeroutput As String, _
                                        ByVal p_CheckState As String, _
                                      ByVal p_cUserId As String, _
                                      ByVal p_cUserPassword As String, _
                                       ByVal p_cDatabaseString As String) As _
                                       DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The argument layout matches the audit user-list call, with p_CheckState between the
            ' output paths and the credentials.
            cErrmsg = objClientReports.getComAuditRptutiUSERGroupProfile(p_cdpid, p_nMenuindex, _
                        p_cFilename, p_cOutputoption, p_cFromDate, _
                       p_cTodate, p_nEntireClient, p_cClientSelection, _
                       p_cClientFrom, p_cClientTo, p_cUdsstr, _
                       p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_CheckState, _
                       p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)
            dtTable = New DataTable
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If
            ' Reached only when no exception occurred. The table is returned even when this flag
            ' is False.
            p_bRecordfound = bFound

            Return dtTable
        Catch ex As Exception
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Non-audit user-group profile report. When the first query is empty and the output option
    ''' matches, it does not ask the builder for a second stage. Instead it runs a fixed text
    ''' assembled from two localized strings.
    ''' </summary>
    Public Function ComRptutiUSERGroupProfile(ByVal p_cdpid As String, _
                                     ByVal p_nMenuindex As Integer, _
                                       ByVal p_cFilename As String, _
                                       ByVal p_cOutputoption As String, _
                                       ByVal p_cFromDate As String, _
                                       ByVal p_cTodate As String, _
                                       ByVal p_nEntireClient As Integer, _
                                       ByVal p_cClientSelection As String, _
                                       ByVal p_cClientFrom As String, _
                                       ByVal p_cClientTo As String, _
                                       ByVal p_cUdsstr As String, _
                                       ByVal p_cUdscond As String, _
                                       ByVal p_cReportcond As String, _
                                       ByVal p_cLocalOutput As String, _
                                       ByVal p_cServeroutput As String, _
                                      ByVal p_cUserId As String, _
                                      ByVal p_cUserPassword As String, _
                                       ByVal p_cDatabaseString As String) As _
                                       DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The call uses the common parameter set only, with no p_lcString or p_CheckState.
            cErrmsg = objClientReports.getComRptutiUSERGroupProfile(p_cdpid, p_nMenuindex, _
                        p_cFilename, p_cOutputoption, p_cFromDate, _
                       p_cTodate, p_nEntireClient, p_cClientSelection, _
                       p_cClientFrom, p_cClientTo, p_cUdsstr, _
                       p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)
            dtTable = New DataTable
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If
            ' As in the FATCA report, the fallback is considered only after the first table has
            ' been judged missing or empty.
            If bFound = False Then
                ' This is the same localized output-option check as the FATCA fallback. For any
                ' other option, the empty first result is returned as it is.
                If p_cOutputoption = GetLangString(976479) Then
                    cErrmsg = ""

                    ' Clearing the variable first makes the fallback text exactly these two
                    ' localized strings joined in this order, with nothing between them. Swapping
                    ' the two appends changes the text handed to ExecuteDT.
                    cErrmsg += GetLangString(1097983)
                    cErrmsg += GetLangString(1097962)

                    dtTable = New DataTable
                    ' The fallback table replaces dtTable. As with the FATCA report, the found
                    ' flag is not recomputed, so it still reflects the first query.
                    dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
                End If
            End If
            p_bRecordfound = bFound

            Return dtTable
        Catch ex As Exception
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Single-query report with the common parameter set. It makes one builder call and one
    ''' ExecuteDT run, and returns the table whatever its row count.
    ''' </summary>
    Public Function ComRptutiOracleAudit(ByVal p_cdpid As String, _
                                     ByVal p_nMenuindex As Integer, _
                                       ByVal p_cFilename As String, _
                                       ByVal p_cOutputoption As String, _
                                       ByVal p_cFromDate As String, _
                                       ByVal p_cTodate As String, _
                                       ByVal p_nEntireClient As Integer, _
                                       ByVal p_cClientSelection As String, _
                                       ByVal p_cClientFrom As String, _
                                       ByVal p_cClientTo As String, _
                                       ByVal p_cUdsstr As String, _
                                       ByVal p_cUdscond As String, _
                                       ByVal p_cReportcond As String, _
                                       ByVal p_cLocalOutput As String, _
                                       ByVal p_cServeroutput As String, _
                                      ByVal p_cUserId As String, _
                                      ByVal p_cUserPassword As String, _
                                       ByVal p_cDatabaseString As String) As _
                                       DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The builder receives the language mode last, as every builder call in this file
            ' does.
            cErrmsg = objClientReports.getComRptutiOracleAudit(p_cdpid, p_nMenuindex, _
                        p_cFilename, p_cOutputoption, p_cFromDate, _
                       p_cTodate, p_nEntireClient, p_cClientSelection, _
                       p_cClientFrom, p_cClientTo, p_cUdsstr, _
                       p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)
            dtTable = New DataTable
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If
            ' The flag follows the same rule as the other reports: False for a Nothing table or
            ' zero rows, True otherwise.
            p_bRecordfound = bFound

            Return dtTable
        Catch ex As Exception
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Profile audit report with the same single-query shape as ComRptutiOracleAudit. Only the
    ''' builder method differs.
    ''' </summary>
    Public Function ComRptutiProfileAudit(ByVal p_cdpid As String, _
                                      ByVal p_nMenuindex As Integer, _
                                        ByVal p_cFilename As String, _
                                        ByVal p_cOutputoption As String, _
                                        ByVal p_cFromDate As String, _
                                        ByVal p_cTodate As String, _
                                        ByVal p_nEntireClient As Integer, _
                                        ByVal p_cClientSelection As String, _
                                        ByVal p_cClientFrom As String, _
                                        ByVal p_cClientTo As String, _
                                        ByVal p_cUdsstr As String, _
                                        ByVal p_cUdscond As String, _
                                        ByVal p_cReportcond As String, _
                                        ByVal p_cLocalOutput As String, _
                                        ByVal p_cServeroutput As String, _
                                       ByVal p_cUserId As String, _
                                       ByVal p_cUserPassword As String, _
                                        ByVal p_cDatabaseString As String) As _
                                        DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The arguments are passed in the same order as the Oracle audit call.
            cErrmsg = objClientReports.getComRptutiProfileAudit(p_cdpid, p_nMenuindex, _
                        p_cFilename, p_cOutputoption, p_cFromDate, _
                       p_cTodate, p_nEntireClient, p_cClientSelection, _
                       p_cClientFrom, p_cClientTo, p_cUdsstr, _
                       p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)
            dtTable = New DataTable
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If
            ' The flag is set before returning, so a caller can read p_bRecordfound right after
            ' this function returns to decide whether to show the table.
            p_bRecordfound = bFound

            Return dtTable
        Catch ex As Exception
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Logon report. Unlike the Try-wrapped reports, it has no error handler, so any exception from
    ''' the builder or from ExecuteDT reaches the caller. In that case p_bRecordfound stays at its
    ''' previous value.
    ''' </summary>
    Public Function ComRptUtiLogon(ByVal p_cdpid As String, _
                                   ByVal p_nMenuindex As Integer, _
                                         ByVal p_cFilename As String, _
                                         ByVal p_cOutputoption As String, _
                                         ByVal p_cFromDate As String, _
                                         ByVal p_cTodate As String, _
                                         ByVal p_nEntireClient As Integer, _
                                         ByVal p_cClientSelection As String, _
                                         ByVal p_cClientFrom As String, _
                                         ByVal p_cClientTo As String, _
                                         ByVal p_cUdsstr As String, _
                                         ByVal p_cUdscond As String, _
                                         ByVal p_cReportcond As String, _
                                         ByVal p_cLocalOutput As String, _
                                         ByVal p_cServeroutput As String, _
                                        ByVal p_cUserId As String, _
                                        ByVal p_cUserPassword As String, _
                                         ByVal p_cDatabaseString As String) As _
                                         DataTable
        Dim lcString As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False

        ' lcString plays the role that cErrmsg plays in the other reports: it is the builder's
        ' result, which is passed straight to ExecuteDT.
        lcString = objClientReports.getComRptUtiLogon(p_cdpid, p_nMenuindex, _
                p_cFilename, p_cOutputoption, p_cFromDate, _
               p_cTodate, p_nEntireClient, p_cClientSelection, _
               p_cClientFrom, p_cClientTo, p_cUdsstr, _
               p_cUdscond, p_cReportcond, p_cLocalOutput, _
               p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)

        dtTable = New DataTable
        ' If ExecuteDT throws here, dtTable is left holding the empty table created on the line
        ' above.
        dtTable = ExecuteDT(lcString, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
        bFound = True
        If dtTable Is Nothing Then
            bFound = False
        Else
            If dtTable.Rows.Count <= 0 Then
                bFound = False
            End If
        End If
        ' The flag uses the same rule as elsewhere. For example, a table with three rows sets it
        ' True, and a table with zero rows or a Nothing result sets it False.
        p_bRecordfound = bFound
        Return dtTable
    End Function

    ''' <summary>
    ''' Action audit report, built the same way as ComRptUtiLogon. It takes the common parameter
    ''' set, makes a single query and has no Try block, so exceptions propagate to the caller.
    ''' </summary>
    Public Function ComRptActionAudit(ByVal p_cdpid As String, _
                                      ByVal p_nMenuindex As Integer, _
                                        ByVal p_cFilename As String, _
                                        ByVal p_cOutputoption As String, _
                                        ByVal p_cFromDate As String, _
                                        ByVal p_cTodate As String, _
                                        ByVal p_nEntireClient As Integer, _
                                        ByVal p_cClientSelection As String, _
                                        ByVal p_cClientFrom As String, _
                                        ByVal p_cClientTo As String, _
                                        ByVal p_cUdsstr As String, _
                                        ByVal p_cUdscond As String, _
                                        ByVal p_cReportcond As String, _
                                        ByVal p_cLocalOutput As String, _
                                        ByVal p_cServeroutput As String, _
                                       ByVal p_cUserId As String, _
                                       ByVal p_cUserPassword As String, _
                                        ByVal p_cDatabaseString As String) As _
                                        DataTable
        Dim lcString As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False

        ' The builder's text goes directly into ExecuteDT below, with no fallback stage.
        lcString = objClientReports.getComRptActionAudit(p_cdpid, p_nMenuindex, _
                p_cFilename, p_cOutputoption, p_cFromDate, _
               p_cTodate, p_nEntireClient, p_cClientSelection, _
               p_cClientFrom, p_cClientTo, p_cUdsstr, _
               p_cUdscond, p_cReportcond, p_cLocalOutput, _
               p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)

        dtTable = New DataTable
        dtTable = ExecuteDT(lcString, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
        bFound = True
        If dtTable Is Nothing Then
            bFound = False
        Else
            If dtTable.Rows.Count <= 0 Then
                bFound = False
            End If
        End If
        p_bRecordfound = bFound
        ' The table is returned whether or not it has rows, and the flag set just above tells the
        ' caller which case applies.
        Return dtTable
    End Function

    ''' <summary>
    ''' InwardOutAudit report. It forwards p_lcString and p_CheckState in the same positions as the
    ''' user-list report and returns the result of a single query.
    ''' </summary>
    Public Function InwardOutAudit(ByVal p_cdpid As String, _
                                       ByVal p_nMenuindex As Integer, _
                                         ByVal p_cFilename As String, _
                                         ByVal p_cOutputoption As String, _
                                         ByVal p_cFromDate As String, _
                                         ByVal p_cTodate As String, _
                                         ByVal p_nEntireClient As Integer, _
                                         ByVal p_cClientSelection As String, _
                                         ByVal p_cClientFrom As String, _
                                         ByVal p_cClientTo As String, _
                                         ByVal p_cUdsstr As String, _
                                         ByVal p_cUdscond As String, _
                                         ByVal p_cReportcond As String, _
                                         ByVal p_cLocalOutput As String, _
                                         ByVal p_cServeroutput As String, _
                                         ByVal p_lcString As String, _
                                         ByVal p_CheckState As String, _
                                        ByVal p_cUserId As String, _
                                        ByVal p_cUserPassword As String, _
                                         ByVal p_cDatabaseString As String) As DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()

        Try

            ' The extra p_lcString and p_CheckState arguments come after p_cServeroutput, in the
            ' same order as in the function's own parameter list.
            cErrmsg = objClientReports.getInwardOutAudit(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                          p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, _
                                                          p_cReportcond, p_cLocalOutput, p_cServeroutput, p_lcString, p_CheckState, _
                                                          p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)

            dtTable = New DataTable
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If

            ' Set only when the Try block runs to this point. A caught exception leaves the
            ' previous value in place.
            p_bRecordfound = bFound
            Return dtTable
        Catch ex As Exception
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' ClientUpdateAudit report. It has the same parameter list and flow as InwardOutAudit and
    ''' differs only in the builder method it calls.
    ''' </summary>
    Public Function ClientUpdateAudit(ByVal p_cdpid As String, _
                                  ByVal p_nMenuindex As Integer, _
                                    ByVal p_cFilename As String, _
                                    ByVal p_cOutputoption As String, _
                                    ByVal p_cFromDate As String, _
                                    ByVal p_cTodate As String, _
                                    ByVal p_nEntireClient As Integer, _
                                    ByVal p_cClientSelection As String, _
                                    ByVal p_cClientFrom As String, _
                                    ByVal p_cClientTo As String, _
                                    ByVal p_cUdsstr As String, _
                                    ByVal p_cUdscond As String, _
                                    ByVal p_cReportcond As String, _
                                    ByVal p_cLocalOutput As String, _
                                    ByVal p_cServeroutput As String, _
                                     ByVal p_lcString As String, _
                                     ByVal p_CheckState As String, _
                                   ByVal p_cUserId As String, _
                                   ByVal p_cUserPassword As String, _
                                    ByVal p_cDatabaseString As String) As DataTable
        Dim cErrmsg As String = ""
        Dim cFileName As String = ""
        Dim bFound As Boolean = False
        Dim cCrptElements As String()
        Try

            ' The arguments are passed in declaration order, with p_lcString and p_CheckState
            ' after the output paths.
            cErrmsg = objClientReports.getClientUpdateAudit(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                           p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, _
                                                           p_cLocalOutput, p_cServeroutput, p_lcString, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, GlobalMod.gnLangMode)

            dtTable = New DataTable
            dtTable = ExecuteDT(cErrmsg, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cErrormsg, GlobalMod.gnLangMode)
            bFound = True

            If dtTable Is Nothing Then
                bFound = False
            Else
                If dtTable.Rows.Count <= 0 Then
                    bFound = False
                End If
            End If

            ' The flag is True only for a non-Nothing table with at least one row.
            p_bRecordfound = bFound
            Return dtTable
        Catch ex As Exception
            ' The exception is reported and swallowed. The caller then receives Nothing and should
            ' not rely on p_bRecordfound for this call.
            GlobalMod.HandleError(ex, Me)
        End Try
    End Function

End Class
