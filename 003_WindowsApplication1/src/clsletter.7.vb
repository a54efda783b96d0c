' Builds a long query text out of fragments returned by gctext, runs it through
' clsCCMService.SearchDatatable and returns the resulting DataTable. A filter string is assembled
' first from the client-range or user-defined selection plus the report condition, then appended
' to two similar query blocks that share the same date range. Under Option Compare Text every
' string "=" test here, including the selection and output-option checks, ignores letter case.
' When the search returns nothing or no rows, a message is shown and, for one output option, a
' second query replaces the result. The outcome is stored in mbBlnstatus and copied to
' p_bRecordfound.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class clsletter
#Region "Member Variables"
    ''' <summary>
    ''' Holds the table returned by the most recent search; it is replaced by each search and by the
    ''' fallback query.
    ''' </summary>
    Private moDataTable As DataTable
    Private mcccdpid As String
    ''' <summary>
    ''' True only when the main query returned at least one row.
    ''' </summary>
    Private mbBlnstatus As Boolean
#End Region
    Function Modification_Address(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcQuery As String = ""
        Dim lcconditionstr As String = ""
        Try
            ' The client filter is built only when p_nEntireClient is 0; any other value leaves
            ' lcconditionstr empty before the report condition is added.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = gctext(969817) Then
                    Dim lcCustSelection As String = ""
                    Select Case lcCustSelection
                        Case Else
                            If (p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "") Then
                                ' Single quotes are doubled so the value stays inside its quoted
                                ' literal, e.g. O'Neil becomes O''Neil; both bounds must be
                                ' non-blank or no range is added.
                                lcconditionstr = lcconditionstr & gctext(969834) & Replace(p_cClientFrom, "'", "''") & gctext(969909)
                                lcconditionstr = lcconditionstr & gctext(969922) & Replace(p_cClientTo, "'", "''") & gctext(969985)
                            End If
                    End Select
                ElseIf p_cClientSelection = gctext(34742) Then
                    ' This selection wraps the same bounds in a different pair of fragments from
                    ' the block above.
                    If (p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "") Then
                        lcconditionstr = lcconditionstr & gctext(969994) & Replace(p_cClientFrom, "'", "''") & gctext(969909)
                        lcconditionstr = lcconditionstr & gctext(970067) & Replace(p_cClientTo, "'", "''") & gctext(969985)
                    End If
                ElseIf p_cClientSelection = gctext(970130) Then
                    If p_cUdsstr.Trim <> "" Then
                        ' The nested IIf picks the connector: a blank p_cUdscond gives one
                        ' fragment, a match with gctext(970137) gives a second, and any other
                        ' value gives a third.
                        lcconditionstr = lcconditionstr & IIf(p_cUdscond.Trim = "", gctext(808360), IIf(p_cUdscond.Trim = gctext(970137), gctext(970144), gctext(970205)))
                        ' The trimmed p_cUdsstr is appended as given, with no quote doubling.
                        lcconditionstr = lcconditionstr & gctext(970276) & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' The report condition is always appended, even when no client filter was built, after
            ' swapping one fragment for another.
            lcconditionstr = lcconditionstr & p_cReportcond.Replace(gctext(970285), gctext(5403))
            lcQuery = ""
            ' The prefix is rebuilt only while gbquery_prefix_loaded is False; otherwise the
            ' existing gcquery_prefix is reused.
            If Not gbquery_prefix_loaded Then
                gcquery_prefix = ""
                gcquery_prefix = gctext(1075246)
                gcquery_prefix += gctext(1075456)
            End If
            lcQuery += gcquery_prefix
            lcQuery += gctext(1075692)
            lcQuery += gctext(1076050)
            lcQuery += gctext(1076484)
            lcQuery += gctext(1076736)
            lcQuery += gctext(1076988)
            lcQuery += gctext(1077240)
            lcQuery += gctext(1077484)
            lcQuery += gctext(1077712)
            lcQuery += gctext(1078166)
            lcQuery += gctext(1078442)
            lcQuery += gctext(1078718)
            lcQuery += gctext(1078994)
            lcQuery += gctext(1079262)
            lcQuery += gctext(1079514)
            lcQuery += gctext(1079990)
            lcQuery += gctext(1080198)
            lcQuery += gctext(1080358)
            lcQuery += gctext(1073627)
            lcQuery += gctext(1080518)
            lcQuery += gctext(1080650)
            lcQuery += gctext(1080854)
            ' The date bounds get the same quote doubling as the client bounds.
            lcQuery = lcQuery & gctext(1081056) & Replace(p_cFromDate, "'", "''") & gctext(970527)
            lcQuery = lcQuery & gctext(1081242) & Replace(p_cTodate, "'", "''") & gctext(970722)
            lcQuery += gctext(1081426)

            ' The first block ends with the shared filter, so its date range and conditions match
            ' those of the second block.
            lcQuery += lcconditionstr
            lcQuery += gctext(1081533)
            ' The second block starts with the same prefix and repeats most fragments of the
            ' first, with a few swapped or added ones.
            lcQuery += gcquery_prefix
            lcQuery += gctext(1081554)
            lcQuery += gctext(1081912)
            lcQuery += gctext(1076484)
            lcQuery += gctext(1076736)
            lcQuery += gctext(1076988)
            lcQuery += gctext(1077240)
            lcQuery += gctext(1077484)

            lcQuery += gctext(1077712)
            lcQuery += gctext(1078166)
            lcQuery += gctext(1078442)
            lcQuery += gctext(1078718)
            lcQuery += gctext(1078994)
            lcQuery += gctext(1079262)
            lcQuery += gctext(1079514)
            lcQuery += gctext(1079990)
            lcQuery += gctext(1082346)
            lcQuery += gctext(1073627)
            lcQuery += gctext(1082510)
            lcQuery += gctext(1080518)
            lcQuery += gctext(1080650)
            lcQuery += gctext(1080854)
            lcQuery = lcQuery & gctext(1081056) & Replace(p_cFromDate, "'", "''") & gctext(970527)
            lcQuery = lcQuery & gctext(1081242) & Replace(p_cTodate, "'", "''") & gctext(970722)
            lcQuery += gctext(1081426)
            lcQuery += lcconditionstr
            ' For this output option, a random value from Rnd is appended as text, and the query
            ' is logged before and after EncryptSql.
            If gcoutput_option = gctext(38015) Then
                lcrndprefix = Rnd()
                lcQuery = lcQuery + gctext(38018) + lcrndprefix
                Logger.WriteLog(LogCategory.All, gctext(38023) & lcQuery)
                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, gctext(38056))
                Logger.WriteLog(LogCategory.All, gctext(38089) & lcQuery)
            End If
            moDataTable = New DataTable()
            moDataTable = clsCCMService.SearchDatatable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, mcccdpid, gcoutput_option)
            mbBlnstatus = True
            ' A missing table and an empty one are handled alike: a message is shown and the
            ' status becomes False.
            If moDataTable Is Nothing Then
                Dim _res As DialogResult = XtraMessageBox.Show(gctext(976419), gctext(976456))
                mbBlnstatus = False
            ElseIf moDataTable.Rows.Count <= 0 Then
                XtraMessageBox.Show(gctext(976419), gctext(976456))
                mbBlnstatus = False
            End If
            If Not mbBlnstatus Then
                ' The fallback runs only for this output option, and its result replaces
                ' moDataTable.
                If p_cOutputoption = gctext(976479) Then
                    lcQuery = gctext(976492)
                    lcQuery += gctext(1073852)

                    lcQuery += gctext(1073979)
                    lcQuery += gctext(1074121)
                    lcQuery += gctext(1074244)
                    lcQuery += gctext(1074390)
                    lcQuery += gctext(1074520)
                    lcQuery += gctext(1074629)
                    lcQuery += gctext(1075035)
                    lcQuery += gctext(1075179)
                    If gcoutput_option = gctext(38015) Then
                        lcrndprefix = Rnd()
                        lcQuery = lcQuery + gctext(38018) + lcrndprefix
                        Logger.WriteLog(LogCategory.All, gctext(38023) & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, gctext(38056))
                        Logger.WriteLog(LogCategory.All, gctext(38089) & lcQuery)
                    End If
                    moDataTable = New DataTable()
                    moDataTable = clsCCMService.SearchDatatable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, mcccdpid, gcoutput_option)
                End If

            End If
            ' The status stays False after a fallback, so callers see no record found even if the
            ' fallback returned rows.
            p_bRecordfound = mbBlnstatus
            Return moDataTable

        Catch Exp As Exception
            ' Any exception is logged, both flags are cleared and Nothing is returned instead of a
            ' table.
            WriteErrorlog(Exp, Nothing)
            mbBlnstatus = False
            p_bRecordfound = False
            Return Nothing
        End Try

    End Function
End Class
