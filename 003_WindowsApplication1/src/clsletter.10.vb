' Builds and runs the SQL for two letter reports on the shared report state of clsletter. Each
' method adds a client filter, a report condition and a td_slipdt date range to fixed join
' clauses, and fetches the rows through clsDataAccess.GetDataTable. When gc_perfunopt equals
' gc_yes, the query text first gets a random suffix and is encrypted. LDSegment_Letter puts two
' result tables into the shared c_ds, and c_ds must already reference a DataSet before it is
' called. NSDLClosure_Letter returns a single table. Both methods report their outcome through
' p_bRecordfound.
Option Compare Text

#Region "Namespaces"
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports TORVEDOR
#End Region

Partial Public Class clsletter

#Region "Class Level Variable Declaration "
    ''' <summary>
    ''' Receives tables in query order: the main result first, then the table built on
    ''' gc_custcolnty.
    ''' </summary>
    Dim c_ds As DataSet
    Dim c_dtReports As DataTable
    Dim c_dtNSDLReports As DataTable

    Dim c_cErrormsg As String
    ''' <summary>
    ''' Set True after the main fetch and False when that fetch gives Nothing or no rows; copied
    ''' into p_bRecordfound.
    ''' </summary>
    Dim c_bRecordfound As Boolean

    ''' <summary>
    ''' Outcome flag for the caller to read after either method returns; it is also set False when
    ''' an exception is caught.
    ''' </summary>
    Public Property p_bRecordfound As Boolean
#End Region


#Region "NSDL Letter"

    Function LDSegment_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                           ByVal p_cTodate As String, ByVal p_nEntireClient As Integer,
                           ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                           ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
                           ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataSet

        Dim l_cSQLstring As String = ""
        Dim l_cCondstr As String = ""

        Try
            ' A client filter is added only when the whole client base is not selected; zero means
            ' it is restricted.
            If p_nEntireClient = 0 Then
                Select Case p_cClientSelection
                    Case gc_Range
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            ' Both bounds must be non-blank, otherwise no client filter is added.
                            ' For example, A001 and A050 give " and cmd_cltcd between 'A001' and
                            ' 'A050'", and any embedded quotes are doubled.
                            l_cCondstr &= " and cmd_cltcd between '" & Replace(p_cClientFrom, "'", "''") & "'" : l_cCondstr &= " and '" & Replace(p_cClientTo, "'", "''") & "'"
                        End If

                    Case gc_Selected
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            ' Takes exactly two codes, so A001 and A050 give " and cmd_cltcd in
                            ' ('A001','A050')".
                            l_cCondstr &= " and cmd_cltcd in ('" & Replace(p_cClientFrom, "'", "''") & "'" : l_cCondstr &= ",'" & Replace(p_cClientTo, "'", "''") & "')"
                        End If

                    Case gc_udf
                        If p_cUdsstr.Trim <> "" Then
                            ' A blank p_cUdscond opens a bracket with " and (". Otherwise the
                            ' joiner is " and " when it matches gc_AND and " or " for any other
                            ' value.
                            l_cCondstr &= IIf(p_cUdscond.Trim = "", " and (", IIf(p_cUdscond.Trim = gc_AND, " and ", " or "))
                            l_cCondstr &= " " & p_cUdsstr.Trim
                        End If
                End Select
            End If

            ' String.Replace is case-sensitive, so only a lowercase "where" is removed from the
            ' report condition.
            l_cCondstr &= p_cReportcond.Replace("where", "")
            ' This bracket and the ones after the date range have to pair with brackets opened in
            ' the prefix or in " and (" above. Changing either side changes how the conditions are
            ' grouped.
            l_cCondstr &= ")"

            ' The dates are inserted as quoted literals, so the database compares td_slipdt
            ' against them in whatever form the caller passes.
            l_cCondstr &= " where (td_slipdt>='" & Replace(p_cFromDate, "'", "''") & "'"
            l_cCondstr &= " and td_slipdt <= '" & Replace(p_cTodate, "'", "''") & "')"
            l_cCondstr &= ")"
            l_cSQLstring = ""
            ' When ClsWise is False, glngGrid is overwritten with the CL type filter. When it is
            ' True, whatever glngGrid already holds becomes the query prefix.
            If ClsWise = False Then
                glngGrid = ""
                glngGrid = " and UPPER(cmm_cdtype)"
                glngGrid &= " = "
                glngGrid &= "('CL')"
            End If

            ' Rows are joined by matching the concatenation of cmm_cdtype and cmm_cltcd to both
            ' cmd_rptid and cbd_rptid.
            l_cSQLstring &= glngGrid & " and cmm_cdtype||cmm_cltcd = cmd_rptid  "
            l_cSQLstring &= " and cmm_cdtype||cmm_cltcd = cbd_rptid   "
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""

            l_cSQLstring &= l_cCondstr
            l_cSQLstring &= ""

            ' A fresh Rnd() value in [0,1) is stored in gc_kitno and appended, for example " and
            ' 0.7055475", so the text differs on each call. The query is logged before and after
            ' encryption, and the same flag is passed on to GetDataTable.
            If gc_perfunopt = gc_yes Then
                gc_kitno = Rnd()
                l_cSQLstring &= " and " & gc_kitno
                Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
                l_cSQLstring = CommonCryptoEngine.EncryptSql(l_cSQLstring, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
            End If
            c_dtReports = New DataTable
            c_dtReports = clsDataAccess.GetDataTable(l_cSQLstring, p_cUserId, p_cUserPassword, p_cDatabaseString, c_cErrormsg, gc_perfunopt)
            ' The flag is set optimistically and cleared below if the fetch is empty.
            c_bRecordfound = True
            ' An empty table is still added to c_ds; only Nothing is skipped.
            If c_dtReports IsNot Nothing Then c_ds.Tables.Add(c_dtReports)
            ' Both Nothing and zero rows show gc_norecindb and return early, so the second query
            ' is never run.
            If c_dtReports Is Nothing Then
                Dim Ldres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_norecindb, gc_Messages)
                c_bRecordfound = False
                p_bRecordfound = c_bRecordfound
                Return c_ds
            ElseIf c_dtReports.Rows.Count <= 0 Then
                Dim Ldres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_norecindb, gc_Messages)
                c_bRecordfound = False
                p_bRecordfound = c_bRecordfound
                Return c_ds
            End If
            p_bRecordfound = c_bRecordfound
            l_cSQLstring = ""
            ' The second query reuses the same joins and condition string, but it starts from
            ' gc_custcolnty instead of glngGrid.
            l_cSQLstring &= gc_custcolnty
            l_cSQLstring &= " and cmm_cdtype||cmm_cltcd = cmd_rptid "
            l_cSQLstring &= " and cmm_cdtype||cmm_cltcd = cbd_rptid "
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""

            l_cSQLstring &= l_cCondstr
            l_cSQLstring &= ""

            c_dtNSDLReports = New DataTable

            If gc_perfunopt = gc_yes Then
                gc_kitno = Rnd()
                l_cSQLstring &= " and " & gc_kitno
                Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
                l_cSQLstring = CommonCryptoEngine.EncryptSql(l_cSQLstring, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
            End If
            c_dtNSDLReports = clsDataAccess.GetDataTable(l_cSQLstring, p_cUserId, p_cUserPassword, p_cDatabaseString, c_cErrormsg, gc_perfunopt)

            ' If this fetch returns Nothing, Tables.Add throws, and the Catch then reports no
            ' records.
            c_ds.Tables.Add(c_dtNSDLReports)


            p_bRecordfound = c_bRecordfound
            Return c_ds
        Catch ex As Exception
            ' The return value is c_ds with whatever tables were added before the failure.
            ShowErrorMessage(ex, Nothing)
            p_bRecordfound = False
            Return c_ds
        End Try
    End Function

    ''' <summary>
    ''' Uses the same filter building as LDSegment_Letter but without the final extra bracket, and
    ''' it returns a single table instead of filling c_ds.
    ''' </summary>
    Function NSDLClosure_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                         ByVal p_cTodate As String, ByVal p_nEntireClient As Integer,
                         ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                         ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
                         ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim l_cSQLstring As String = ""
        Dim l_cCondstr As String = ""
        Try
            If p_nEntireClient = 0 Then
                Select Case p_cClientSelection
                    Case gc_Range
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            l_cCondstr &= " and cmd_cltcd between '" & Replace(p_cClientFrom, "'", "''") & "'" : l_cCondstr &= " and '" & Replace(p_cClientTo, "'", "''") & "'"
                        End If

                    Case gc_Selected
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            l_cCondstr &= " and cmd_cltcd in ('" & Replace(p_cClientFrom, "'", "''") & "'" : l_cCondstr &= ",'" & Replace(p_cClientTo, "'", "''") & "')"
                        End If

                    Case gc_udf
                        If p_cUdsstr.Trim <> "" Then
                            l_cCondstr &= IIf(p_cUdscond.Trim = "", " and (", IIf(p_cUdscond.Trim = gc_AND, " and ", " or "))
                            l_cCondstr &= " " & p_cUdsstr.Trim
                        End If
                End Select
            End If

            l_cCondstr &= p_cReportcond.Replace("where", "")
            l_cCondstr &= ")"

            l_cCondstr &= " where (td_slipdt>='" & Replace(p_cFromDate, "'", "''") & "'"
            l_cCondstr &= " and td_slipdt <= '" & Replace(p_cTodate, "'", "''") & "')"
            l_cSQLstring = ""

            ' IndexOf > 0 ignores a match at position 0. The global ClsWise stays False for later
            ' calls.
            If glngGrid.IndexOf("pan_gir1_dit1") > 0 Then ClsWise = False

            If ClsWise = False Then
                glngGrid = ""
                glngGrid = " and UPPER(cmm_cdtype)"
                glngGrid &= " = "
                glngGrid &= "('CL')"
            End If

            l_cSQLstring &= glngGrid & " and cmm_cdtype||cmm_cltcd = cmd_rptid "
            l_cSQLstring &= " and cmm_cdtype||cmm_cltcd = cbd_rptid "
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= ""
            l_cSQLstring &= l_cCondstr
            l_cSQLstring &= ""

            If gc_perfunopt = gc_yes Then
                gc_kitno = Rnd()
                l_cSQLstring &= " and " & gc_kitno
                Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
                l_cSQLstring = CommonCryptoEngine.EncryptSql(l_cSQLstring, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
            End If
            c_dtReports = New DataTable

            c_dtReports = clsDataAccess.GetDataTable(l_cSQLstring, p_cUserId, p_cUserPassword, p_cDatabaseString, c_cErrormsg, gc_perfunopt)
            c_bRecordfound = True
            If c_dtReports Is Nothing Then
                Dim Ldres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_norecindb, gc_Messages)
                c_bRecordfound = False
            ElseIf c_dtReports.Rows.Count <= 0 Then
                Dim Ldres As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_norecindb, gc_Messages)
                c_bRecordfound = False
            End If
            ' When the main query finds nothing, xls output gets a table from concatenated column
            ' fragments with no filter. Other output options return the empty table or Nothing.
            If c_bRecordfound = False Then


                ' Option Compare Text makes this comparison case-insensitive.
                If p_cOutputoption = gc_rep_xls Then
                    l_cSQLstring = gc_custcolnty
                    l_cSQLstring &= gc_pandetail
                    l_cSQLstring &= gc_billnocolumnty
                    l_cSQLstring &= gc_branddetailcolty
                    l_cSQLstring &= gc_Montlydetailcolty
                    l_cSQLstring &= gc_yearlydetailcolty
                    l_cSQLstring &= gc_unbildetailcolty
                    l_cSQLstring &= gc_cashdetailcolty
                    l_cSQLstring &= gc_prevbaldetailcolty
                    l_cSQLstring &= gc_totaldetailcolty

                    c_dtReports = New DataTable
                    If gc_perfunopt = gc_yes Then
                        gc_kitno = Rnd()
                        l_cSQLstring &= " and " & gc_kitno
                        Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
                        l_cSQLstring = CommonCryptoEngine.EncryptSql(l_cSQLstring, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.Debug, " : " & l_cSQLstring)
                    End If
                    c_dtReports = clsDataAccess.GetDataTable(l_cSQLstring, p_cUserId, p_cUserPassword, p_cDatabaseString, c_cErrormsg, gc_perfunopt)

                End If
            End If
            ' The flag stays False even when the xls fallback returns rows.
            p_bRecordfound = c_bRecordfound
            Return c_dtReports
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
            p_bRecordfound = False
            ' Callers must handle Nothing here, whereas LDSegment_Letter returns c_ds in its
            ' Catch.
            Return Nothing
        End Try
    End Function

#End Region


End Class
