' Lets a user pick a client, loads that client's field rows into the field-list grid, then builds
' and runs a grouped union-all query whose row-wise column differences become a second audit
' query, whose rows are enriched with description lookups and shown in the audit-details grid.
' GetFieldList must run before GetReportcontents, because it sets pnClientID and fills
' grvwFieldList, and GetReportcontents reads both and returns early when the grid has no rows.
' Refresh first checks that the chosen date span is at most 12 months, then runs both steps in
' that order. The caller's flags calledfrmseparatemenu and pbcalledfromverify decide which date
' text, if any, goes into the query. Closing is refused unless the Exit button has set pbClosing.
' With Option Compare Text, every =, <> and Select Case string test here ignores case.
Option Compare Text
Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors

''' <summary>
''' Each SQL statement in this form is, when gnTestFlg is 1, tagged with a random number, logged,
''' encrypted with CommonCryptoEngine.EncryptSql and logged again before it is run.
''' </summary>
Public Class frmauditqueryclient
    Dim DtGridReports As New DataTable
    Dim DtPrepare As New DataTable
    ''' <summary>
    ''' Used in Load to disable the window's close button by handle, so btnExit is the only way to
    ''' close the form.
    ''' </summary>
    Dim objclsCommFun As New LDcommonFunctions
    Dim pcRptName As String
    ''' <summary>
    ''' Configured in Load to store 1 when checked and 0 when unchecked, grayed or null.
    ''' </summary>
    Dim CmbUserVerification As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Stamped with the local time when the form loads; gstrToDate is stamped only when the audit
    ''' grid is filled with rows.
    ''' </summary>
    Dim gstrFromDate As DateTime
    Dim gstrToDate As DateTime
    ''' <summary>
    ''' Public date texts set by the caller; GetReportcontents uses them only when neither
    ''' calledfrmseparatemenu nor pbcalledfromverify is True.
    ''' </summary>
    Public lcfromdate As String
    Public lctodate As String
    ''' <summary>
    ''' Set by GetFieldList from the myclient lookup and then concatenated into the SQL that
    ''' GetReportcontents builds, so it reflects the last client code loaded.
    ''' </summary>
    Dim pnClientID As Integer
    ''' <summary>
    ''' Gate for FormClosing: False cancels every close request, and only btnExit sets it True.
    ''' </summary>
    Dim pbClosing As Boolean
    ''' <summary>
    ''' When True, Load clears the client code and both grids, and GetReportcontents takes its date
    ''' filter from the date pickers; FormClosing resets it to False.
    ''' </summary>
    Public calledfrmseparatemenu As Boolean = False
    ''' <summary>
    ''' When True and calledfrmseparatemenu is False, GetReportcontents appends no date filter at
    ''' all.
    ''' </summary>
    Public pbcalledfromverify As Boolean = False
    Dim pcexportfilename As String

    Public Sub New()
        ' Shows the shared wait form before the designer controls are built; Load hides it again
        ' once its work is done.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmauditqueryclient_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling here blocks the title bar, Alt+F4 and any programmatic Close that runs before
        ' btnExit has set pbClosing.
        If pbClosing = False Then
            e.Cancel = True
        Else
            ' On a permitted close, these items on the main menu form are enabled again.
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.mnuAuditDetails.Enabled = True
            calledfrmseparatemenu = False
        End If
    End Sub

    Private Sub frmauditqueryclient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' KeyPreview, set in Load, lets F1 reach this handler from any control and opens help
            ' topic 816 in Apex.chm under the startup folder.
            Help.ShowHelp(Me, Application.StartupPath & "\Apex.chm", HelpNavigator.TopicId, "816")
        End If
    End Sub

    Private Sub frmauditqueryclient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner before its close button is disabled through the
        ' window handle.
        Me.Left = 0
        Me.Top = 0
        objclsCommFun.LD_DisableCloseButton(Me.Handle)
        Try
            Me.KeyPreview = True
            With CmbUserVerification
                ' Maps the check editor's states to decimals: checked gives 1, and unchecked,
                ' grayed or null all give 0.
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = CStr(0)
            End With
            gstrFromDate = Now.ToLocalTime
            Me.ctxtClientCode.Enabled = True
            Me.ctxtClientName.Enabled = True
            ' Both pickers start blank, so Refresh stays refused until the user picks both dates.
            Me.ddpfromdt.Text = ""
            Me.ddptodt.Text = ""
            ' With a blank client code, both GetFieldList and GetReportcontents return at once, so
            ' a separate-menu opening shows empty grids until a client is chosen.
            If calledfrmseparatemenu = True Then
                ctxtClientCode.Text = ""
                grConFieldList.DataSource = Nothing
                grConAuditDetails.DataSource = Nothing
            End If
            ' Order matters: GetFieldList fills grvwFieldList and pnClientID, which
            ' GetReportcontents then reads.
            GetFieldList()
            GetReportcontents()
            ' Sends one Left-arrow keystroke to whichever control has focus once loading ends.
            SendKeys.Send("{left}")
            ' Hides the wait form shown in the constructor; an exception before this line goes to
            ' ExceptionHandler instead.
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

#Region "----PREPAID CHEQUE REQUEST----"

    ''' <summary>
    ''' Makes two passes over grvwFieldList that group consecutive rows by CFIELDDETLNO and build
    ''' the header SQL, runs it, then compares each header cell with the column to its left to
    ''' collect changed values into an audit SQL. The audit rows are then given description lookups
    ''' and bound to grvwAuditDetails.
    ''' </summary>
    Private Sub GetReportcontents()
        Dim dtcheckverificationheader As New DataTable
        Dim dtcheckverificationDetl As New DataTable
        Dim pcSQlStmt As String = ""
        Dim pcSQlStmtDiv As String = ""
        Dim pcPrevDivNo As String = ""
        Dim pcerr As String = ""
        ' Both preconditions must hold: a client code and at least one field row; otherwise
        ' nothing is queried and the grids stay as they are.
        If ctxtClientCode.Text.ToString.Trim = "" Then Exit Sub
        If grvwFieldList.RowCount <= 0 Then Exit Sub
        ' The wait dialog is disposed on each path after this point: the early exit on a null
        ' header table, the normal end and the Catch.
        Dim waitfrm As New DevExpress.Utils.WaitDialogForm("Please wait, retrieving information...", "Searching")
        Try
            ' Seed row of the union: id 1, divno 0, deptno 3333, code '001'; every generated row
            ' uses -1 for deptno.
            pcSQlStmt = "select 1 as id,0 as divno,3333 as deptno, '001' as dbCode2 "
            Dim pnRowId As Integer = 1
            ' Rows are grouped only while their CFIELDDETLNO matches the previous row's value,
            ' ignoring case, so equal values separated by other rows form separate groups.
            For icnt = 0 To grvwFieldList.RowCount - 1
                If icnt > 0 Then
                    ' On a group change, three trailer rows with codes '002', '004' and '005' are
                    ' added for the previous group's number, taken from index 3 of CFIELDDETLNO.
                    ' For example, rows ABC12, ABC12, ABC15 emit trailers with divno 12 and id 1
                    ' at the third row, and pnRowId becomes 2.
                    If pcPrevDivNo <> grvwFieldList.GetRowCellValue(icnt, "CFIELDDETLNO").ToString.Trim Then
                        ' Substring(3) throws on a CFIELDDETLNO shorter than 3 characters, which
                        ' ends the method through the Catch.
                        pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & pcPrevDivNo.Substring(3) & " as divno,-1,'002' "
                        pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & pcPrevDivNo.Substring(3) & " as divno,-1,'004' "
                        pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & pcPrevDivNo.Substring(3) & " as divno,-1,'005' "
                        pnRowId = pnRowId + 1
                    End If
                End If
                pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & grvwFieldList.GetRowCellValue(icnt, "").ToString.Trim
                ' The row code is '00' followed by CSRNO, so CSRNO 7 gives '007'.
                pcSQlStmt = pcSQlStmt & " as divno,-1,'00" & grvwFieldList.GetRowCellValue(icnt, "CSRNO").ToString.Trim & "'"
                pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & grvwFieldList.GetRowCellValue(icnt, "").ToString.Trim
                pcSQlStmt = pcSQlStmt & "" & grvwFieldList.GetRowCellValue(icnt, "CSRNO").ToString.Trim & "'"
                pcPrevDivNo = grvwFieldList.GetRowCellValue(icnt, "CFIELDDETLNO").ToString.Trim
                ' The last row flushes the trailers for the final group without raising pnRowId,
                ' so pnRowId ends equal to the number of groups.
                If icnt = grvwFieldList.RowCount - 1 Then
                    pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & pcPrevDivNo.Substring(3) & " as divno,-1,'002' "
                    pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & pcPrevDivNo.Substring(3) & " as divno,-1,'004' "
                    pcSQlStmt = pcSQlStmt & " union all select " & pnRowId.ToString & "," & pcPrevDivNo.Substring(3) & " as divno,-1,'005' "
                End If
            Next
            ' The closing parenthesis ends the preceding text as a subquery, and its rows are
            ' sorted by divno descending, then deptno.
            pcSQlStmt = pcSQlStmt & vbCrLf & " ) order by divno desc, deptno "
            pcSQlStmt = pcSQlStmt & "" & pnClientID
            pcSQlStmt = pcSQlStmt & ""

            ' Second pass: the group state and row id are reset so the per-group blocks get the
            ' same ids 1..n as in the first pass.
            pcPrevDivNo = ""
            pcSQlStmtDiv = ""
            pnRowId = 1
            For jcnt = 0 To grvwFieldList.RowCount - 1
                ' The first row only seeds the current group; nothing is emitted until the value
                ' changes or the last row is reached.
                If jcnt = 0 Then
                    pcSQlStmtDiv = ""
                    pcPrevDivNo = grvwFieldList.GetRowCellValue(jcnt, "CFIELDDETLNO").ToString.Trim
                ElseIf jcnt > 0 Then
                    If pcPrevDivNo <> grvwFieldList.GetRowCellValue(jcnt, "CFIELDDETLNO").ToString.Trim Then
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo.Substring(3) & " as divno,-1,'002' "
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo.Substring(3) & " as divno,-1,'004' "
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo.Substring(3) & " as divno,-1,'005' "
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pnClientID
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & ""
                        ' Date source: with neither flag set, the caller's lcfromdate and lctodate
                        ' are used. From the separate menu, picker text is used only when both
                        ' pickers are filled. Otherwise, which is the verify call, no date text is
                        ' added.
                        If Not pbcalledfromverify And Not calledfrmseparatemenu Then
                            pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & lcfromdate & ""
                            pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & lctodate & ""
                            pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & ""
                        ElseIf calledfrmseparatemenu Then
                            If ddpfromdt.Text.Trim <> "" And ddptodt.Text.Trim <> "" Then
                                pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & ddpfromdt.Text & ""
                                pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & ddptodt.Text & ""
                            End If
                        Else
                            pcSQlStmtDiv = pcSQlStmtDiv & ""
                        End If
                        ' Closes the block with its group id, appends it to the main statement,
                        ' moves to the next id, empties the buffer and starts the new group.
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pnRowId.ToString
                        pcSQlStmt = pcSQlStmt & pcSQlStmtDiv
                        pnRowId = pnRowId + 1
                        pcSQlStmtDiv = ""
                        pcSQlStmtDiv = ""
                        pcPrevDivNo = grvwFieldList.GetRowCellValue(jcnt, "CFIELDDETLNO").ToString.Trim
                    End If
                End If
                ' Per-row pieces build up in pcSQlStmtDiv until the group is flushed, so a group's
                ' rows land after its header block text.
                pcSQlStmtDiv = pcSQlStmtDiv & "" & grvwFieldList.GetRowCellValue(jcnt, "").ToString.Trim
                pcSQlStmtDiv = pcSQlStmtDiv & "" & grvwFieldList.GetRowCellValue(jcnt, "").ToString.Trim
                ' The final row flushes the last group's block, using the same date rules, with
                ' the current pnRowId.
                If jcnt = grvwFieldList.RowCount - 1 Then
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo.Substring(3) & " as divno,-1,'002' "
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo.Substring(3) & " as divno,-1,'004' "
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo.Substring(3) & " as divno,-1,'005' "
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pnClientID
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & ""
                    If Not pbcalledfromverify And Not calledfrmseparatemenu Then
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & lcfromdate & ""
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & lctodate & ""
                        pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & ""
                    ElseIf calledfrmseparatemenu Then
                        If ddpfromdt.Text.Trim <> "" And ddptodt.Text.Trim <> "" Then
                            pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & ddpfromdt.Text & ""
                            pcSQlStmtDiv = pcSQlStmtDiv & "" & pcPrevDivNo & "" & ddptodt.Text & ""
                        End If
                    Else
                        pcSQlStmtDiv = pcSQlStmtDiv & ""
                    End If
                    pcSQlStmtDiv = pcSQlStmtDiv & "" & pnRowId.ToString
                    pcSQlStmt = pcSQlStmt & pcSQlStmtDiv
                End If
            Next
            pcSQlStmt = pcSQlStmt & ""
            ' Appends one numbered piece for each group id from 1 to pnRowId; for three groups it
            ' adds pieces for 1, 2 and 3.
            For ncnt As Integer = 1 To pnRowId
                pcSQlStmt = pcSQlStmt & "" & ncnt & ""
            Next

            If gnTestFlg = 1 Then
                pcRan = CStr(Rnd())
                pcSQlStmt = pcSQlStmt & " /* " & pcRan
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
                pcSQlStmt = CommonCryptoEngine.EncryptSql(pcSQlStmt, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
            End If
            ' The header result may be Nothing, which is checked before any use.
            dtcheckverificationheader = CreateDataTable(pcSQlStmt, gStrDbConn, gnUnauditDbType, garrDbProvider(0), pcerr, gnTestFlg)

            ' Writes the statement as run, which is encrypted in test mode, to a file under
            ' gcAppPath in the system ANSI code page, replacing any earlier file.
            Dim pcFileName As String = gcAppPath & ""
            If File.Exists(pcFileName) Then File.Delete(pcFileName)
            Dim swSql As New StreamWriter(pcFileName, False, System.Text.Encoding.Default)
            swSql.WriteLine(pcSQlStmt)
            swSql.Close()

            Dim pcColCaption As String = ""
            Dim pcOldValue As String = ""
            Dim pcNewValue As String = ""
            Dim pnInsCount As Integer = 0
            Dim pnFieldRow As Integer = 0
            Dim pcInsSql As String = ""
            Dim pcDivNo As String = ""
            Dim pcDivCol2 As String = ""
            Dim pcDivCol4 As String = ""
            Dim pcDivCol5 As String = ""
            Dim pcAuditSql As String = ""
            dtcheckverificationDetl = Nothing
            If dtcheckverificationheader Is Nothing Then
                waitfrm.Dispose()
                Exit Sub
            End If
            ' A header table with zero rows skips everything below, without a message and without
            ' changing the audit grid.
            If dtcheckverificationheader.Rows.Count > 0 Then
                pcAuditSql = ""
                For irow As Integer = 0 To dtcheckverificationheader.Rows.Count - 1
                    For icol As Integer = 0 To dtcheckverificationheader.Columns.Count - 1
                        If dtcheckverificationheader.Columns(icol).Caption.IndexOf("") >= 0 Then
                            ' Columns 0 and 1 are never compared; each later column is compared
                            ' with its left neighbour after trimming and upper-casing.
                            If icol > 1 Then
                                If UCase(dtcheckverificationheader.Rows(irow).Item(icol).ToString.Trim) <> UCase(dtcheckverificationheader.Rows(irow).Item(icol - 1).ToString.Trim) Then
                                    pcInsSql = ""
                                    ' Text from index 4 of the column caption is the field's
                                    ' CSRNO; it becomes the quoted column caption and is also used
                                    ' to find the field row.
                                    pcColCaption = "'" & dtcheckverificationheader.Columns(icol).Caption.Substring(4) & "'"
                                    ' Old and new values are upper-cased and their single quotes
                                    ' doubled before they are embedded as SQL literals.
                                    pcOldValue = "'" & UCase(dtcheckverificationheader.Rows(irow).Item(icol - 1).ToString.Trim).Replace("'", "''") & "'"
                                    pcNewValue = "'" & UCase(dtcheckverificationheader.Rows(irow).Item(icol).ToString.Trim).Replace("'", "''") & "'"
                                    ' LocateByValue returns a negative index when no field row has
                                    ' that CSRNO, and such differences are skipped.
                                    pnFieldRow = grvwFieldList.LocateByValue("CSRNO", dtcheckverificationheader.Columns(icol).Caption.Substring(4))
                                    If pnFieldRow >= 0 Then
                                        pcDivNo = CStr(grvwFieldList.GetRowCellValue(pnFieldRow, "CFIELDDETLNO"))
                                        pcDivNo = pcDivNo.Substring(3)
                                        ' Rebuilds, for this field's group, the same expression
                                        ' text the first pass emitted, such as "12 as
                                        ' divno,-1,'002' " for suffix 12, and reads the header
                                        ' columns of that name.
                                        pcDivCol2 = pcDivNo & " as divno,-1,'002' "
                                        pcDivCol4 = pcDivNo & " as divno,-1,'004' "
                                        pcDivCol5 = pcDivNo & " as divno,-1,'005' "
                                        pcInsSql = "" & pcColCaption & "" & pcOldValue & "" & pcNewValue & ""
                                        pcInsSql = pcInsSql & "'" & dtcheckverificationheader.Rows(irow).Item(pcDivCol2).ToString.Trim.Replace("'", "''") & ""
                                        pcInsSql = pcInsSql & "'" & dtcheckverificationheader.Rows(irow).Item(pcDivCol4).ToString.Trim.Replace("'", "''") & ""
                                        pcInsSql = pcInsSql & "'" & dtcheckverificationheader.Rows(irow).Item(pcDivCol5).ToString.Trim.Replace("'", "''") & ""
                                        ' Dedup is a substring test, so a fragment already
                                        ' contained anywhere in pcAuditSql, even inside a longer
                                        ' fragment, is not added again.
                                        If pcAuditSql.IndexOf(pcInsSql) < 0 Then
                                            ' Every fragment after the first gets a joining
                                            ' prefix; pnInsCount counts the fragments added.
                                            If pnInsCount > 0 Then pcInsSql = "" & pcInsSql
                                            pcAuditSql = pcAuditSql & pcInsSql
                                            pnInsCount = pnInsCount + 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
                If pcAuditSql <> "" Then
                    If gnTestFlg = 1 Then
                        pcRan = CStr(Rnd())
                        pcAuditSql = pcAuditSql & " /* " & pcRan
                        Logger.WriteLog(LogCategory.Debug, pcAuditSql)
                        pcAuditSql = CommonCryptoEngine.EncryptSql(pcAuditSql, "<ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, pcAuditSql)
                    End If
                    Dim clsvalidate As New clsValidate
                    dtcheckverificationDetl = CreateDataTable(pcAuditSql, gStrDbConn, gnUnauditDbType, garrDbProvider(0), pcerr, gnTestFlg)
                    Dim pcFieldName As String = ""
                    Dim pcFieldValue As String = ""
                    Dim pcDescValue As String = ""
                    Dim pcDescSql As String = ""
                    For irow As Integer = 0 To If(dtcheckverificationDetl Is Nothing, -1, dtcheckverificationDetl.Rows.Count - 1)
                        For icol As Integer = 0 To dtcheckverificationDetl.Columns.Count - 1
                            ' Only the columns this caption test selects are processed; each one
                            ' reads the row's field name and a value, using blank for DBNull.
                            If dtcheckverificationDetl.Columns(icol).Caption = "" Or dtcheckverificationDetl.Columns(icol).Caption = "" Then
                                pcFieldName = ""
                                pcDescSql = ""
                                pcFieldName = CStr(dtcheckverificationDetl.Rows(irow).Item(""))
                                If dtcheckverificationDetl.Columns(icol).Caption = "" Then
                                    If IsDBNull(dtcheckverificationDetl.Rows(irow).Item("")) Then
                                        pcFieldValue = ""
                                    Else
                                        pcFieldValue = dtcheckverificationDetl.Rows(irow).Item("").ToString.Trim
                                    End If
                                Else
                                    If IsDBNull(dtcheckverificationDetl.Rows(irow).Item("")) Then
                                        pcFieldValue = ""
                                    Else
                                        pcFieldValue = dtcheckverificationDetl.Rows(irow).Item("").ToString.Trim
                                    End If
                                End If
                                ' Picks the description query by field name, ignoring case; a name
                                ' with no matching case leaves pcDescSql blank, so no lookup is
                                ' made.
                                Select Case pcFieldName
                                    Case ""
                                        ' The value's single quotes are doubled before it is
                                        ' placed inside a quoted literal.
                                        pcDescSql = "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case "", ""
                                        pcDescSql = ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case "", ""
                                        pcDescSql = "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = "" & pcFieldValue.Replace("'", "''") & "'"
                                    Case ""
                                        pcDescSql = ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & ""
                                        pcDescSql = pcDescSql & "" & pcFieldValue.Replace("'", "''") & "'"
                                End Select
                                ' Test-mode wrapping is applied only when a description query was
                                ' built.
                                If gnTestFlg = 1 And pcDescSql.Trim <> "" Then
                                    pcRan = CStr(Rnd())
                                    pcDescSql = pcDescSql & " /* " & pcRan
                                    Logger.WriteLog(LogCategory.Debug, pcDescSql)
                                    pcDescSql = CommonCryptoEngine.EncryptSql(pcDescSql, "<ENCRYPTION_KEY>")
                                    Logger.WriteLog(LogCategory.Debug, pcDescSql)
                                End If
                                ' The two branches differ only in the column they write; each
                                ' stores the GetRecord result back into the detail row before the
                                ' table is bound.
                                If dtcheckverificationDetl.Columns(icol).Caption = "" Then
                                    If pcDescSql.Trim <> "" Then
                                        pcDescValue = clsvalidate.GetRecord(pcDescSql, gnTestFlg)
                                        dtcheckverificationDetl.Rows(irow).Item("") = pcDescValue
                                    End If
                                    If UCase(pcFieldName).IndexOf(" as divno,-1,'002' ") >= 0 Or UCase(pcFieldName).IndexOf("") >= 0 Or UCase(pcFieldName).IndexOf("") >= 0 Then
                                        ' A value longer than 10 characters is cut to its first
                                        ' 10, so ABCDEFGHIJKL becomes ABCDEFGHIJ.
                                        If pcFieldValue.ToString.Length > 10 Then dtcheckverificationDetl.Rows(irow).Item("") = pcFieldValue.ToString.Substring(0, 10)
                                    End If
                                Else
                                    If pcDescSql.Trim <> "" Then
                                        pcDescValue = clsvalidate.GetRecord(pcDescSql, gnTestFlg)
                                        dtcheckverificationDetl.Rows(irow).Item("") = pcDescValue
                                    End If
                                    If UCase(pcFieldName).IndexOf(" as divno,-1,'002' ") >= 0 Or UCase(pcFieldName).IndexOf("") >= 0 Or UCase(pcFieldName).IndexOf("") >= 0 Then
                                        If pcFieldValue.ToString.Length > 10 Then dtcheckverificationDetl.Rows(irow).Item("") = pcFieldValue.ToString.Substring(0, 10)
                                    End If
                                End If
                            End If
                        Next
                    Next
                    pcAuditSql = pcAuditSql & ""
                    ' Unbinding and clearing columns first lets the grid rebuild its columns from
                    ' the new table.
                    grConAuditDetails.DataSource = Nothing
                    grvwAuditDetails.Columns.Clear()
                    If dtcheckverificationDetl IsNot Nothing Then
                        If dtcheckverificationDetl.Rows.Count > 0 Then
                            ' Moves to the second tab, where the audit details grid is shown.
                            tabMain.SelectedTabPageIndex = 1
                            grConAuditDetails.DataSource = dtcheckverificationDetl
                            ' Auto width is turned off so the best-fit widths stay, and the fixed
                            ' captions and widths set afterwards override them for those columns.
                            grvwAuditDetails.OptionsBehavior.Editable = False
                            grvwAuditDetails.OptionsView.ColumnAutoWidth = False
                            SetGridStyle(grvwAuditDetails)
                            grvwAuditDetails.BestFitColumns()
                            grvwAuditDetails.Columns("").Caption = ""
                            grvwAuditDetails.Columns("").Caption = ""
                            grvwAuditDetails.Columns("").Caption = ""
                            grvwAuditDetails.Columns("").Caption = ""
                            grvwAuditDetails.Columns("").Caption = ""
                            grvwAuditDetails.Columns("").Caption = ""
                            grvwAuditDetails.Columns("").Width = 250
                            grvwAuditDetails.Columns("").Width = 250
                            grvwAuditDetails.Columns("").Width = 250
                            ' Stamped only when audit rows are actually shown.
                            gstrToDate = Now.ToLocalTime
                        Else
                            Dim result As DialogResult = XtraMessageBox.Show("", Me.Text)
                        End If
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show("", Me.Text)
                    End If
                Else
                    ' No differences were found between adjacent columns, so the grid is cleared
                    ' and the second tab is shown with this message.
                    Dim result As DialogResult = XtraMessageBox.Show("", Me.Text)
                    tabMain.SelectedTabPageIndex = 1
                    grConAuditDetails.DataSource = Nothing
                End If
            End If
            waitfrm.Dispose()
        Catch ex As Exception
            ' The wait dialog is disposed before reporting, so it does not stay open behind the
            ' error dialog.
            waitfrm.Dispose()
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub frmauditqueryclient_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' When maximised, the main menu's logo and motto controls are sent behind other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Logs the exit, enables the report's menu item again, and sets pbClosing before Close,
        ' because FormClosing cancels while it is False.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.RptClientWiseAudit)
        frmMenu.RptClientWiseAudit.Enabled = True
        pbClosing = True
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Logs the action against frmMenu.VerifyInfi, then exports the audit details grid
            ' through GridExport.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.VerifyInfi)
            GridExport(Me.grvwAuditDetails, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtClientCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown
        Try
            ' F2 opens the shared search dialog; its SQL joins label and value pairs with '#', and
            ' nvl turns null columns into blanks or 0.
            If e.KeyCode = Keys.F2 Then
                Dim frmgeneralsearch As New frmCommonSearch
                Dim pcsearchsql As String = ""
                pcsearchsql = ""
                pcsearchsql = pcsearchsql + "  select '1Client-wise audit-code'  ||'#'||nvl(cclientcode,'')|| '#' ||'2Client-wise audit-name'||'#'||nvl(cclientname,'')||'#'||"
                pcsearchsql = pcsearchsql + "   '3Name 2 ' ||'#'||nvl(cClientName2,'')||'#'||'4Name 3 ' ||'#'||nvl(cClientName3,'')||'#'||'5Name 4 ' ||'#'||nvl(cClientName4 ,'')||'#'||"
                pcsearchsql = pcsearchsql + ""
                pcsearchsql = pcsearchsql + ""
                pcsearchsql = pcsearchsql + ""
                pcsearchsql = pcsearchsql + ""
                pcsearchsql = pcsearchsql + "   '8Three Column'||'#'||nvl(lThreecol,0)||'#'||'9Merge Comm Catg'||'#'||nvl(lMerge,0) from myclient where ncancelno=0 "
                pcChar1 = ""
                With frmgeneralsearch
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = pcsearchsql
                    .SearchFiledsList = "1Client Code#2Client Name#3Name 2#4Name 3#5Name 4#6Fee#7Fee#8Threecol#9MergeCommCatg"
                End With    'with frmgeneralsearch
                ' Adds the auto-filter row so the user can filter the client list in place.
                frmgeneralsearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim result As DialogResult = frmgeneralsearch.ShowDialog(Me)
                ' A blank return, for example on cancel, leaves the current code unchanged;
                ' otherwise the first '|'-separated part becomes the code.
                If frmgeneralsearch.pcSearchRetString <> "" Then
                    Dim arrsearch() As String = Split(frmgeneralsearch.pcSearchRetString, "|")
                    Me.ctxtClientCode.Text = arrsearch(0).Trim
                End If
            End If
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtClientCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtClientCode.Validating
        ' A blank code passes validation without any query.
        If ctxtClientCode.Text.Trim = "" Then
            Exit Sub
        End If
        Dim pcSQlStmt As String = ""
        Dim pcerr As String = ""
        ' Single quotes in the typed code are doubled before it is embedded in the SQL literal.
        pcSQlStmt = "select cclientName from myclient where cclientcode='" & ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
        If gnTestFlg = 1 Then
            pcRan = CStr(Rnd())
            pcSQlStmt = pcSQlStmt & " /* " & pcRan
            Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
            pcSQlStmt = CommonCryptoEngine.EncryptSql(pcSQlStmt, "<ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
        End If
        Dim dtChk As DataTable = CreateDataTable(pcSQlStmt, gStrDbConn, gnUnauditDbType, garrDbProvider(0), pcerr, gnTestFlg)
        If dtChk.Rows.Count > 0 Then
            Me.ctxtClientName.Text = dtChk.Rows(0).Item("cclientName").ToString.Trim
        Else
            Dim result As DialogResult = XtraMessageBox.Show("No Information available...", "Client")
        End If
    End Sub

    Private Sub cmdrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdrefresh.Click
        Dim pcErr As String
        ' Both dates must be picked; the missing one gets focus and nothing runs.
        If ddpfromdt.Text = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Select From Date...", "Client")
            ddpfromdt.Focus()
            Exit Sub
        ElseIf ddptodt.Text = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Select To Date...", "Client")
            ddptodt.Focus()
            Exit Sub
        End If

        Dim pcSQlStmt As String
        Dim dtcheckverificationDetl As New DataTable
        pcSQlStmt = ""
        ' The database computes the span from the picker texts as string literals, so that text
        ' must parse as dates in the database's format.
        pcSQlStmt = pcSQlStmt & "select trunc(months_between('" & ddptodt.Text & "','" & ddpfromdt.Text & "'),0) pnval  from dual"
        If gnTestFlg = 1 Then
            pcRan = CStr(Rnd())
            pcSQlStmt = pcSQlStmt & " /* " & pcRan
            Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
            pcSQlStmt = CommonCryptoEngine.EncryptSql(pcSQlStmt, "<ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
        End If
        dtcheckverificationDetl = CreateDataTable(pcSQlStmt, gStrDbConn, gnUnauditDbType, garrDbProvider(0), pcErr, gnTestFlg)
        ' No result means focus returns to the from-date picker and nothing else happens.
        If dtcheckverificationDetl Is Nothing OrElse dtcheckverificationDetl.Rows.Count = 0 Then
            ddpfromdt.Focus()
            Exit Sub
        End If
        Dim pnVal As Integer = CInt(dtcheckverificationDetl.Rows(0).Item("pnVal"))
        ' The month count is truncated, so 12.9 months passes and 13 fails; a to-date before the
        ' from-date gives a negative count and passes.
        If pnVal > 12 Then
            ' The caption is the numeric value of vbOK, a hyphen and the form title.
            Dim result As DialogResult = XtraMessageBox.Show("Date Range Exceeded for Client-wise Audit!" & Chr(13) & Chr(10) & "Number of Maximum Months allowed is 12 months", vbOK & "-" & Me.Text)
            ddpfromdt.Focus()
            Exit Sub
        End If
        ' GetFieldList runs first so pnClientID and the field grid match the current code before
        ' the report is built.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuAuditDetails)
        GetFieldList()
        GetReportcontents()
    End Sub
#End Region
    ''' <summary>
    ''' Resolves the typed code to pnClientID and a currency setting, then binds the client's active
    ''' rows to the field-list grid; a blank code does nothing.
    ''' </summary>
    Private Sub GetFieldList()
        Try
            Dim dtcheckverificationDetl As New DataTable
            Dim dtFieldDetl As New DataTable
            Dim pcSQlStmt As String = ""
            Dim pcerr As String = ""
            Dim pcAuditType As String = ""
            If ctxtClientCode.Text.Trim = "" Then
                Exit Sub
            End If

            pcSQlStmt = "select 1 as id,nClientid from myclient  where cclientcode='" & Me.ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
            Dim clsvalidate As New clsValidate
            If gnTestFlg = 1 Then
                pcRan = CStr(Rnd())
                pcSQlStmt = pcSQlStmt & " /* " & pcRan
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
                pcSQlStmt = CommonCryptoEngine.EncryptSql(pcSQlStmt, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
            End If
            ' The GetRecord result is converted to Integer on assignment, and it is read later by
            ' GetReportcontents.
            pnClientID = clsvalidate.GetRecord(pcSQlStmt, gnTestFlg)

            ' NVL makes a null setting default to 1, and a blank result stops the method before
            ' the grid is loaded.
            pcSQlStmt = "select NVL(CfILTER5,1) as id from myclient  where cclientcode='" & Me.ctxtClientCode.Text.Trim.Replace("'", "''") & "'"
            If gnTestFlg = 1 Then
                pcRan = CStr(Rnd())
                pcSQlStmt = pcSQlStmt & " /* " & pcRan
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
                pcSQlStmt = CommonCryptoEngine.EncryptSql(pcSQlStmt, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
            End If
            Dim pcCurrType As String = ""
            pcCurrType = clsvalidate.GetRecord(pcSQlStmt, gnTestFlg)
            If pcCurrType = "" Then
                Exit Sub
            End If
            ' The string is compared with integer cases through numeric conversion; values outside
            ' 1 to 7 leave pcAuditType blank.
            Select Case pcCurrType
                Case 1
                    pcAuditType = "DIRHAM"
                Case 2
                    pcAuditType = "EURO"
                Case 3
                    pcAuditType = "US DOLLARS"
                Case 4
                    pcAuditType = "POUND"
                Case 5
                    pcAuditType = "SWISS FRANCS"
                Case 6
                    pcAuditType = "SAUDI RIYALS"
                Case 7
                    pcAuditType = "QATAR RIYALS"
            End Select

            pcSQlStmt = ""
            pcSQlStmt = pcSQlStmt & "  SELECT v.*"
            pcSQlStmt = pcSQlStmt & "  FROM myclient v "
            pcSQlStmt = pcSQlStmt & "  WHERE nclientid = " & pnClientID
            ' Keeps only rows whose cancel number is 0 or null and whose cBinFo is 'Y'.
            pcSQlStmt = pcSQlStmt & " and nvl(ncancelno, 0) = 0 and nvl(cBinFo,'0')='Y'"

            If gnTestFlg = 1 Then
                pcRan = CStr(Rnd())
                pcSQlStmt = pcSQlStmt & " /* " & pcRan
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
                pcSQlStmt = CommonCryptoEngine.EncryptSql(pcSQlStmt, "<ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, pcSQlStmt)
            End If

            dtcheckverificationDetl = CreateDataTable(pcSQlStmt, gStrDbConn, gnUnauditDbType, garrDbProvider(0), pcerr, gnTestFlg)
            ' A null or empty result returns without touching the grid, so the previous client's
            ' field rows stay bound.
            If dtcheckverificationDetl Is Nothing Then Exit Sub
            If dtcheckverificationDetl.Rows.Count = 0 Then Exit Sub
            grConFieldList.DataSource = dtcheckverificationDetl

        Catch ex As Exception
            ExceptionHandler(ex, Me)
        End Try
    End Sub


End Class
