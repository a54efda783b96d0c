' Exports the grid's selected bank-reconciliation rows of voucher type JUVN as journal-voucher
' entries. It first checks that rows are selected and that no row of a selected recon has drcr_i
' 0. Then, for each distinct narration, account and amount, it queries closing-balance tables for
' company codes, the voucher amount and a job counter, and appends two 21-field entries to one
' StringBuilder. A file opened at the start in file_loc gets a single line, is closed and passed
' to FileDownload. After that a batch folder is created and UpdateJVDtls receives the batch number
' and the accumulated entry text. Under Option Compare Text every string comparison here ignores
' case, so "n" matches "N" and "juvn" matches "JUVN".
Option Compare Text

Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class frmJVFileExport
    Inherits XtraForm

    ''' <summary>
    ''' Exit Function hands back Nothing, and a failed UpdateJVDtls hands back False. A normal run
    ''' and a logged exception also end with Nothing, so callers cannot read success from the return
    ''' value alone.
    ''' </summary>
    Function BankRecoJVFileExport() As Object
        Dim strOutput As String
        Dim streamWriter2 As StreamWriter = Nothing
        Try

            ' dtJVFileexp is rebuilt on every call, so rows from an earlier export are dropped
            ' before this run adds its own.
            dtJVFileexp = New DataTable()
            dtJVFileexp.Columns.Add("BankrecoID", GetType(Int64))
            Dim clm_vocherno As DataColumn = dtJVFileexp.Columns.Add("vocherno", GetType(String))
            Dim clm_vochertype As DataColumn = dtJVFileexp.Columns.Add("vochersType", GetType(String))
            Dim clm_vochercode As DataColumn = dtJVFileexp.Columns.Add("vocherseries", GetType(Int64))
            Dim clm_vocheramount As DataColumn = dtJVFileexp.Columns.Add("VocherAmount", GetType(String))
            Dim clm_bookdate As DataColumn = dtJVFileexp.Columns.Add("bookingdate", GetType(String))
            Dim clm_narration As DataColumn = dtJVFileexp.Columns.Add("Narration", GetType(String))

            Dim headeridentifier As String = String.Empty
            Dim checking As Boolean = True
            Dim dttm As String = "jvfile"
            Dim export As New StringBuilder
            Dim tab As New StringBuilder
            Dim sheet1 As New StringBuilder
            Dim vocherseries As String
            Dim Paths As String = "/home/ZENSATRO/JVFileexport"

            ' Path.GetFileName keeps only the last path segment, so the file is created as
            ' file_loc, a backslash, then JVFileexport, eight date digits in MMddyyyy order and
            ' .txt.
            Dim Filename = Paths + Now.ToString("MMddyyyy") + ".txt"
            ' Passing False overwrites any file of that name, and Encoding.Default uses the system
            ' code page. Because the writer opens here, the file is created or emptied even when a
            ' later check exits early.
            streamWriter2 = New StreamWriter(file_loc + "\" + Path.GetFileName(Filename), False, System.Text.Encoding.Default)
            Dim file_location As String = ""
            ' SelectedRowCount is form state and is reset here, so it reflects only this run's
            ' count of grid rows whose ISSelect is 1.
            SelectedRowCount = 0

            Dim view As GridView = GrVwJVFileimp
            For j As Integer = 0 To GrVwJVFileimp.RowCount - 1
                If chkSelectAL.CheckState = CheckState.Checked Or chkSelectAL.CheckState = CheckState.Unchecked Then

                    If GrVwJVFileimp.GetRowCellValue(j, "ISSelect") = 1 Then
                        SelectedRowCount += 1
                    End If

                End If

            Next
            view = Nothing
            If SelectedRowCount = 0 Then
                XtraMessageBox.Show("No recon is selected for generation", "Alert - " + Me.Text, MessageBoxButtons.OK)

                Exit Function

            End If

            If GrVwJVFileimp.RowCount = 0 Then

                Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show("No recon is selected for generation", "Alert - " + Me.Text, MessageBoxButtons.OK)

                Exit Function

            End If

            Dim dtReport1 As New DataTable
            Dim DTVReport1 As New DataView
            Dim dttable As New DataTable
            Dim RowsN1 As DataRow()
            Dim dtemp As New DataTable

            ' TryCast yields Nothing when the grid's DataSource is not a DataView. Reading .Table
            ' then throws, and the Catch below logs the exception.
            dtReport1 = TryCast(GrConJVFileimp.DataSource, DataView).Table
            DTVReport1 = TryCast(GrConJVFileimp.DataSource, DataView)

            ' Passing True to ToTable keeps distinct combinations of the three columns. A recon
            ' with many rows sharing one NarrationNo is therefore checked once here, then fully
            ' below.
            dttable = DTVReport1.ToTable(True, "BankrecoID", "NarrationNo", "ISSelect")
            RowsN1 = dttable.Select("ISSelect = 1")

            ' CopyToDataTable throws when the Select found no selected row, and the exception goes
            ' to the Catch.
            dtemp = RowsN1.CopyToDataTable()

            For i = 0 To dtemp.Rows.Count - 1
                ' Every row of the underlying table with this BankrecoID is checked, including
                ' rows not shown in the grid.
                Dim RowsN As DataRow() = dtReport1.Select("BankrecoID = " & dtemp.Rows(i)("BankrecoID").ToString().Trim())
                If RowsN.Count > 0 Then
                    For a As Integer = 0 To RowsN.Count - 1
                        ' A single row with drcr_i 0 in any selected recon stops the whole export
                        ' before any query runs, and the message names that row's account and
                        ' narration.
                        If RowsN(a)("drcr_i") = 0 Then
                            Dim Result As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Select the Bank charges scrolls to Enter the amount " & RowsN(a)("acc_desc") & " " & RowsN(a)("NarrationNo").ToString().Trim(), Me.Text, MessageBoxButtons.OK)
                            Exit Function
                        End If
                    Next
                End If
            Next

            Dim juvn_Print As GridView = GrVwJVFileimp
            Dim dtdistinct As New ArrayList()

            ' The loop runs over grid row handles in display order, so entries are appended in the
            ' order the user sees them.
            For i = 0 To GrVwJVFileimp.RowCount - 1
                If GrVwJVFileimp.GetRowCellValue(i, "ISSelect") = 1 Then
                    ' Only JUVN rows produce entries. Other voucher types are passed over without
                    ' a message.
                    Select Case GrVwJVFileimp.GetRowCellValue(i, "Vtyp_Code").ToString().Trim()
                        Case "JUVN"
                            ' The key joins narration, account and amount with "|", as in
                            ' "N1|4001|250". A second selected row with the same three values adds
                            ' no entries.
                            If Not dtdistinct.Contains(GrVwJVFileimp.GetRowCellValue(i, "NarrationNo").ToString().Trim() + "|" + GrVwJVFileimp.GetRowCellValue(i, "acc_code").ToString().Trim() + "|" + GrVwJVFileimp.GetRowCellValue(i, "amt_i").ToString().Trim()) Then
                                Dim Lst As String
                                Dim dtList As DataTable

                                Lst = ""
                                ' Aggregates group the firm's rows by client, company and
                                ' currency, and the other codes take their minimum. Only the first
                                ' returned group is used.
                                Lst &= "Select cl_code,compn_code,cur_code,min(brn_code) brn_code,min(div_code) div_code,min(dept_code) dept_code, min(Proj_code) Proj_code,min(Acct_code) Acct_code,min(Counter_code) Counter_code "
                                Lst &= "  from DCL_Closing_Bal_Tbl_1 where com_Code = '" & JVSqlText(leFirm.EditValue) & "'"

                                ' When AddbillParams2 is "N", the query text is extended, logged,
                                ' and encrypted with CommonCryptoEngine.EncryptSql before
                                ' ObjFun.GetDataTable receives it. AddbillParams2 is passed along
                                ' as well. The same pattern repeats for each query below.
                                If AddbillParams2 = "N" Then

                                    objRandom1 = CStr(Rnd())
                                    Lst = Lst + " union all " + objRandom1
                                    Logger.WriteLog(LogCategory.Information, "Query is :" + Lst)
                                    Lst = CommonCryptoEngine.EncryptSql(Lst, "<SQL_ENCRYPTION_KEY>")
                                    Logger.WriteLog(LogCategory.Information, "Encrypted Query is :" + Lst)

                                End If

                                dtList = ObjFun.GetDataTable(Lst, paramsString, achead, paramsArray(0), strOutput, AddbillParams2)
                                ' With no row, this grid row is skipped.
                                If dtList.Rows.Count > 0 Then
                                    ' These are form fields, so the values from the last exported
                                    ' row remain after the method returns. Of them, only
                                    ' Compn_code is written into the entries.
                                    cl_code = dtList.Rows(0)("cl_code").ToString().Trim()
                                    Compn_code = dtList.Rows(0)("compn_code").ToString().Trim()
                                    cur_code = dtList.Rows(0)("cur_code").ToString().Trim()
                                    Brn_code = dtList.Rows(0)("brn_code").ToString().Trim()
                                    Div_code = dtList.Rows(0)("div_code").ToString().Trim()
                                    Dept_code = dtList.Rows(0)("dept_code").ToString().Trim()
                                    Proj_code = dtList.Rows(0)("Proj_code").ToString().Trim()
                                Else
                                    Continue For
                                End If

                                Dim j As Integer = 0

                                Lst = ""
                                ' rownum = 1 makes Oracle return at most one amount for the
                                ' account, amount and recon. to_number converts the stored balance
                                ' to a number.
                                Lst &= "Select to_number(DCL_Closing_Bal_Amt) VocherAmount from DCL_Closing_Bal_Tbl_1 where 1 = 1"
                                Lst &= " and Sub_acct_code= '" & JVSqlText(GrVwJVFileimp.GetRowCellValue(i, "acc_code")) & "'"
                                Lst &= " and amt_i= '" & JVSqlText(GrVwJVFileimp.GetRowCellValue(i, "amt_i")) & "'"
                                Lst &= " and BankrecoID= '" & JVSqlText(GrVwJVFileimp.GetRowCellValue(i, "BankrecoID")) & "'"
                                Lst &= " and rownum = 1"

                                If AddbillParams2 = "N" Then

                                    objRandom1 = CStr(Rnd())
                                    Lst = Lst + " union all " + objRandom1
                                    Logger.WriteLog(LogCategory.Information, "Query is :" + Lst)
                                    Lst = CommonCryptoEngine.EncryptSql(Lst, "<SQL_ENCRYPTION_KEY>")
                                    Logger.WriteLog(LogCategory.Information, "Encrypted Query is :" + Lst)

                                End If

                                dtList = ObjFun.GetDataTable(Lst, paramsString, achead, paramsArray(0), strOutput, AddbillParams2)
                                ' Likewise the row is skipped when nothing matches. CDbl
                                ' throws on a DBNull amount.
                                If dtList.Rows.Count = 0 Then Continue For
                                ' vamount is a form field and holds the amount for both entries of
                                ' this row. Its ToString below follows the current culture.
                                vamount = CDbl(dtList.Rows(0)("VocherAmount"))
                                Lst = ""

                                ' NVL turns a null job_done_i into 0. If no row matches the firm,
                                ' seriescode and series, Rows(0) below throws and the Catch ends
                                ' the export.
                                Lst = "Select NVL(job_done_i, 0) job_done_i from DCL_Closing_Bal_Tbl where (com_Code, YEAR_CODE, series_code) in (('" + JVSqlText(leFirm.EditValue) + "', '" + JVSqlText(seriescode) + "', '" + JVSqlText(leJVSeries.EditValue) + "'))"
                                Lst &= " and rownum = 1"

                                If AddbillParams2 = "N" Then

                                    objRandom1 = CStr(Rnd())
                                    Lst = Lst + " union all " + objRandom1
                                    Logger.WriteLog(LogCategory.Information, "Query is :" + Lst)
                                    Lst = CommonCryptoEngine.EncryptSql(Lst, "<SQL_ENCRYPTION_KEY>")
                                    Logger.WriteLog(LogCategory.Information, "Encrypted Query is :" + Lst)

                                End If

                                dtList = ObjFun.GetDataTable(Lst, paramsString, achead, paramsArray(0), strOutput, AddbillParams2)

                                ' With tcjvSeriescode "AB" and job_done_i 42, the result is "CDAB
                                ' 0000042": the code is padded to five characters with spaces and
                                ' the counter to seven digits with zeros.
                                vocherseries = "CD" + tcjvSeriescode.Trim().PadRight(5, " "c) + dtList.Rows(0)("job_done_i").ToString().PadLeft(7, "0"c).Trim()
                                ' Fields are separated by the literal text in dttm. Each entry
                                ' ends with "N" and no separator, so the next entry's voucher
                                ' series follows it directly.
                                sheet1.Append(export.Append(vocherseries + dttm))
                                ' The short date follows the current culture, as with dd/MM/yyyy.
                                export.Append(Date.Today.ToShortDateString().Trim() + dttm)
                                export.Append("BOTH" + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append("83" + dttm)
                                export.Append(juvn_Print.GetRowCellValue(i, "NarrationNo").ToString().Trim() + dttm)
                                export.Append("0" + dttm)
                                ' The first entry carries the company code from the first query,
                                ' and the second entry carries the row's Sub_acct_code. Both use
                                ' the same amount and narration fields.
                                export.Append(Compn_code.ToString().Trim() + dttm)
                                export.Append(vamount.ToString().Trim() + dttm)
                                export.Append("N/A" + dttm)
                                export.Append(ctxtNaration1.Text.Trim() + dttm)
                                export.Append(ctxtNaration2.Text.Trim() + dttm)
                                export.Append(ctxtNaration3.Text.Trim() + dttm)
                                ' The fourth narration field combines the JV number from
                                ' NarrationNo with the text of ctxtNaration4.
                                export.Append("inclusive of Tax of JV No:" + juvn_Print.GetRowCellValue(i, "NarrationNo").ToString().Trim() + " towards " + ctxtNaration4.Text.Trim() + dttm)
                                export.Append(CStr(25) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append("N")

                                ' The second entry repeats the first field for field, except for
                                ' the account in the eighth field and "NA" in the tenth.
                                sheet1.Append(export.Append(vocherseries + dttm))
                                export.Append(Date.Today.ToShortDateString().Trim() + dttm)
                                export.Append("BOTH" + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append("83" + dttm)
                                export.Append(juvn_Print.GetRowCellValue(i, "NarrationNo").ToString().Trim() + dttm)
                                export.Append("0" + dttm)
                                export.Append(juvn_Print.GetRowCellValue(i, "Sub_acct_code").ToString().Trim() + dttm)
                                export.Append(vamount.ToString().Trim() + dttm)
                                export.Append("NA" + dttm)
                                export.Append(ctxtNaration1.Text.Trim() + dttm)
                                export.Append(ctxtNaration2.Text.Trim() + dttm)
                                export.Append(ctxtNaration3.Text.Trim() + dttm)
                                export.Append("inclusive of Tax of JV No:" + juvn_Print.GetRowCellValue(i, "NarrationNo").ToString().Trim() + " towards " + ctxtNaration4.Text.Trim() + dttm)
                                export.Append(CStr(25) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append(CStr(0) + dttm)
                                export.Append("N")

                                ' Values are added by position, in the column order of dtJVFileexp
                                ' set up at the start.
                                Dim row1 As DataRow = dtJVFileexp.Rows.Add(GrVwJVFileimp.GetRowCellValue(i, "BankrecoID"), GrVwJVFileimp.GetRowCellValue(i, "NarrationNo"), VocherType, GrVwJVFileimp.GetRowCellValue(i, "Vtyp_Code"), vocherseries, GrVwJVFileimp.GetRowCellValue(i, "acc_desc"), GrVwJVFileimp.GetRowCellValue(i, "amt_i").ToString().Trim())

                                ' The key is recorded only after both entries are appended. A row
                                ' skipped by Continue For stays unmarked, so a later row with the
                                ' same key is tried again.
                                dtdistinct.Add(GrVwJVFileimp.GetRowCellValue(i, "NarrationNo").ToString().Trim() + "|" + GrVwJVFileimp.GetRowCellValue(i, "acc_code").ToString().Trim() + "|" + GrVwJVFileimp.GetRowCellValue(i, "amt_i").ToString().Trim())

                            End If

                    End Select

                End If

            Next
            Dim view1 As GridView = GrVwJVFileimp
            Dim focusRow As Integer = GrVwJVFileimp.FocusedRowHandle
            ' Only the first selected JUVN row reaches the body, because of the Exit For. The file
            ' is then written, uploaded and batched once per run, however many rows are selected.
            ' With no such row the file is never uploaded.
            For i = 0 To GrVwJVFileimp.RowCount - 1
                If GrVwJVFileimp.GetRowCellValue(i, "ISSelect") = 1 Then
                    Select Case GrVwJVFileimp.GetRowCellValue(i, "Vtyp_Code").ToString().Trim()
                        Case "JUVN"

                            strExportText = ""
                            ' The file receives only this one line. Close flushes it to disk
                            ' before FileDownload reads it by folder and file name.
                            streamWriter2.WriteLine("JV File Export")
                            streamWriter2.Close()
                            ' When FileDownload returns False the method stops, and no batch
                            ' folder is created.
                            If Not FileDownload(file_loc, Path.GetFileName(Filename)) Then
                                Exit Function
                            End If

                            Dim dttm1 As String = "/home/ZENSATRO/Ledger/TallyFIle_"
                            ' The batch path is the fixed prefix plus eight date digits, and
                            ' S_path adds ".txt". Both are form state for code outside this
                            ' method.
                            file_location = dttm1 & Now.ToString("MMddyyyy")
                            S_path = file_location & ".txt"

                            ' A Nothing result from CreateBatchFolder ends the method without
                            ' calling UpdateJVDtls.
                            Dim batchNo As String = CreateBatchFolder(file_location)
                            If batchNo Is Nothing Then
                                Exit Function
                            End If
                            strBatchID = batchNo

                            Dim strResult As String = "Batch created successfully" + file_location + " with batch no " + batchNo
                            Dim result2 As System.Windows.Forms.DialogResult = XtraMessageBox.Show(Me, strResult, "Alert - " + Me.Text)

                            ' The full accumulated text, covering entries for every exported row
                            ' and not only this one, is stored against the new batch number.
                            If Not UpdateJVDtls(strBatchID, export.ToString()) Then
                                Return False
                            End If

                            Exit For

                    End Select

                End If
            Next
            view1 = Nothing
            juvn_Print = Nothing

        Catch ex As Exception
            ' Any exception from the queries, grid reads or file work is logged with this form,
            ' and the method then returns Nothing.
            CCMLogException(ex, Me)
        Finally
            ' Dispose runs on every exit path, including early returns, and also follows the
            ' earlier Close.
            If streamWriter2 IsNot Nothing Then streamWriter2.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns "" for Nothing or DBNull and doubles each single quote, so "a'b" becomes "a''b"
    ''' inside the quoted SQL literals above.
    ''' </summary>
    Private Shared Function JVSqlText(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function
End Class
