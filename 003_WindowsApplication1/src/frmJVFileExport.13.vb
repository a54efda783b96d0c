' Builds a cheque-bounce reversal journal text file from the rows flagged in the import grid, and
' records each flagged row in a form-level summary table. The function first counts the flagged
' rows. It then stops if any firm has both flagged and unflagged rows. Next it walks the flagged
' rows, building journal records once per firm name, login time and batch key: it looks up that
' firm's account numbers and appends one record per non-zero amount to a shared buffer. The buffer
' is written in one call to a timestamped file at a path the user supplies, alongside a
' timestamped log file. With Option Compare Text, every = and <> between strings in this file
' ignores case, so a data source of "lsdb" still takes the LSDB branch.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.OleDb
Imports CCMService.Entity
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports TORVEDOR.ZENSATROHostedWS
Imports CCMService.Authentication
Imports CCMService.Common
Imports TORVEDOR.AccountingService
Imports TORVEDOR.MasterService

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns Nothing when it stops early for no selection, a mixed firm, a missing log file or no
    ''' export path, and also after a successful export, since no Return is reached on that path;
    ''' only a failed file write returns False. Any exception, including a non-numeric amount cell,
    ''' is logged by the Catch block and also yields Nothing.
    ''' </summary>
    Function ChequeBounceJVFileExport() As Object
        Dim sw As StreamWriter = Nothing
        Try
            Dim dtresult As DataTable
            Dim ErrMsg As String
            Dim pivotCol As DataColumn
            Dim pivotRow As DataRow
            ' pivotData is a form-level table, recreated on each call, so rows from an earlier
            ' export are dropped. Values are later added by position into these seven columns.
            pivotData = New DataTable
            pivotCol = pivotData.Columns.Add("Firm_Code", GetType(System.Int64))

            pivotCol = pivotData.Columns.Add("Firm_Name", GetType(System.String))
            pivotCol = pivotData.Columns.Add("JVNo", GetType(System.String))
            pivotData.Columns.Add("JVCurrency", GetType(System.Int64))
            pivotCol = pivotData.Columns.Add("JVDate", GetType(System.String))
            pivotCol = pivotData.Columns.Add("JvNarr1", GetType(System.String))
            pivotCol = pivotData.Columns.Add("JvNarr2", GetType(System.String))
            Dim EmptyNrration As String = String.Empty
            Dim skipped As Boolean
            skipped = True
            Dim sql As String
            ' Every field of a journal record is followed by CR LF, so the output puts one field
            ' per line rather than separating fields on a single line.
            Dim StrConcatenate As String = vbCr & vbLf
            Dim sb As New System.Text.StringBuilder
            Dim sb1 As New System.Text.StringBuilder
            Dim Sysdtl As New System.Text.StringBuilder
            Dim ExcepMessageHead As String
            Dim FileName As String
            ExcepMessageHead = "DailyJVImportException_"
            ' The timestamp format gives 14 digits (day, month, year, hour, minute, second), so
            ' two runs in the same second produce the same name, and the second overwrites the
            ' first because the writer opens with append set to False.
            FileName = ExcepMessageHead & Now.ToString("ddMMyyyyHHmmss") & ".txt"
            ' Encoding.Default is the system's ANSI code page, not UTF-8. The writer opens before
            ' any validation, so the early exits below still leave an empty log file, closed in
            ' the Finally block.
            sw = New StreamWriter(clsCCMGlobalVariables.LogPath & "\" & FileName, False, Encoding.Default)
            Dim LocFilename As String
            LocFilename = ""
            ' isSuccess ends as the number of flagged grid rows and serves only as the test for
            ' whether anything is selected.
            isSuccess = 0
            Dim i As Integer
            With GrVwJVFileimp
                For i = 0 To GrVwJVFileimp.RowCount - 1
                    ' The check box test passes for Checked and Unchecked alike, so only the
                    ' Indeterminate state skips the count; otherwise the Flag column alone decides
                    ' which rows count.
                    If Me.chkSelectAL.CheckState = Windows.Forms.CheckState.Checked _
                        Or Me.chkSelectAL.CheckState = Windows.Forms.CheckState.Unchecked Then
                        If GrVwJVFileimp.GetRowCellValue(i, "Flag") = 1 Then
                            isSuccess = isSuccess + 1
                        Else
                            Continue For
                        End If
                    End If
                Next
            End With
            ' Zero flagged rows, including an empty grid, ends the function here with a message,
            ' before any lookup or file work.
            If isSuccess = 0 Then
                XtraMessageBox.Show(Messages.NoRecord, "CCM - " & Me.Text, MessageBoxButtons.OK)
                Exit Function
            End If
            If GrVwJVFileimp.RowCount = 0 Then
                XtraMessageBox.Show(Messages.NoRecord, "CCM - " & Me.Text, MessageBoxButtons.OK)
                Exit Function
            End If

            Dim dt As New DataTable
            Dim dv As New DataView
            Dim dt1 As New DataTable
            Dim dt2 As New DataTable
            dt = TryCast(GrConJVFileimp.DataSource, DataView).Table
            dv = TryCast(GrConJVFileimp.DataSource, DataView)
            ' ToTable with distinct set to True reduces the view to unique firm code, name and
            ' flag combinations; keeping only Flag = 1 leaves one entry per firm that has at least
            ' one selected row.
            dt1 = dv.ToTable(True, "Firm_Code", "Firm_Name", "Flag")
            Dim rowarray() As DataRow
            rowarray = dt1.Select("Flag = 1")
            dt2 = rowarray.CopyToDataTable()
            Dim rowarray1() As DataRow
            Dim i3 As Integer
            Dim i2 As Integer
            For i3 = 0 To dt2.Rows.Count - 1
                ' The lookup runs against the underlying table dt, not the view, so rows hidden by
                ' a view filter still take part. Single quotes in the code are doubled so the
                ' filter expression stays well formed.
                rowarray1 = dt.Select("Firm_Code = '" & dt2.Rows(i3)("Firm_Code").ToString.Trim.Replace("'", "''") & "'")
                If rowarray1.Count > 0 Then
                    For i2 = 0 To rowarray1.Count - 1
                        ' A firm with even one unflagged row stops the whole export. For example,
                        ' firm 101 with two rows flagged 1 and one row flagged 0 produces the
                        ' message naming that third row's lan_id, and nothing is exported.
                        If rowarray1(i2)("Flag") = 0 Then
                            Dim message As String = "Completed party is not allowed. Please exclude " & rowarray1(i2)("lan_id") & " of " & rowarray1(i2)("Firm_Name").ToString.Trim
                            Dim result As DialogResult = XtraMessageBox.Show(message, Me.Text, MessageBoxButtons.OK)
                            Exit Function
                        End If
                    Next
                End If
            Next
            With GrVwJVFileimp
                ' Holds the composite keys already turned into journal records, so grid rows
                ' sharing firm name, login time and batch number produce journal lines only once.
                ' ArrayList.Contains compares with Equals, so this check is case-sensitive despite
                ' Option Compare Text.
                Dim processedKeys As New ArrayList()
                For i1 = 0 To GrVwJVFileimp.RowCount - 1
                    If GrVwJVFileimp.GetRowCellValue(i1, "Flag") = 1 Then
                        ' The key joins the three trimmed values with "~", for example "Firm
                        ' A~10:15~B7"; a row whose key is already listed skips the lookup and
                        ' journal lines but still gets a summary row below.
                        If Not processedKeys.Contains(GrVwJVFileimp.GetRowCellValue(i1, "Firm_Name").ToString.Trim + "~" + GrVwJVFileimp.GetRowCellValue(i1, "LoginTime").ToString.Trim + "~" + GrVwJVFileimp.GetRowCellValue(i1, "BtchNo").ToString.Trim) Then
                            sql = ""
                            sql = sql & "SELECT NVLBK.Bank_Acct_No, NVLBK.Bank_SubAcct_No, NVLBK.sanction_no, NVLBK.Conforder_No, NVLBK.start_Date, NVLBK.maturityDate, NVLBK.amount, NVLBK.Int_payble, NVLBK.sh_cap_amount, NVLBK.equity_amount FROM NSDL_VALIDATE_LAN_BANK_ACCOUNT NVLBK "
                            ' The firm code in the filter is taken from the leFirm editor's value,
                            ' with quotes doubled, and only account rows with Active = 1 are read.
                            sql = sql & (" where NVLBK.FIRM_CODE = '" & Replace(Convert.ToString(leFirm.EditValue), "'", "''") & "' and nvlbk.Active=1")
                            If clsCCMGlobalVariables.strDataSource = "LSDB" Then
                                ' A random number is appended as a trailing SQL comment, so the
                                ' query text differs on each call without changing its result; the
                                ' text is then logged, encrypted and logged again before being
                                ' sent.
                                clsCCMGlobalVariables.strRandomNo = CStr(Rnd())
                                sql = sql & " --" & clsCCMGlobalVariables.strRandomNo
                                Logger.WriteLog(LogCategory.DEBUG, "LSDB Decrypted:" + sql)
                                sql = CommonCryptoEngine.EncryptSql(sql, "ENCRYPTION_KEY_PLACEHOLDER")
                                Logger.WriteLog(LogCategory.DEBUG, "LSDB Decrypted:" + sql)
                            End If
                            ' Only the first returned row is used; its values stay in form-level
                            ' fields and feed the account field of each journal record built for
                            ' this key.
                            dtresult = objDB.GetDataTable(sql, ora_Accounting, ora_Prefix, ora_Schema(0), ErrMsg, clsCCMGlobalVariables.strDataSource)
                            ' With no matching row, the account fields are cleared to empty text.
                            If dtresult.Rows.Count > 0 Then
                                strConfOrderNo = dtresult.Rows(0)("Conforder_No").ToString.Trim
                                strstdt = dtresult.Rows(0)("start_Date").ToString.Trim
                                strEQ_Amt = dtresult.Rows(0)("equity_amount").ToString.Trim
                                strSh_Cap_Amt = dtresult.Rows(0)("sh_cap_amount").ToString.Trim
                                strInt_paybleAMT = dtresult.Rows(0)("Int_payble").ToString.Trim
                                strPrice = dtresult.Rows(0)("amount").ToString.Trim
                                strmatdt = dtresult.Rows(0)("maturityDate").ToString.Trim
                                paybank = dtresult.Rows(0)("Bank_Acct_No").ToString.Trim

                            Else
                                strConfOrderNo = String.Empty
                                strstdt = String.Empty
                                strEQ_Amt = String.Empty
                                strSh_Cap_Amt = String.Empty
                                strInt_paybleAMT = String.Empty
                                strPrice = String.Empty
                                strmatdt = String.Empty
                                paybank = String.Empty
                            End If
                            ' Runs once per unique key, before any of that key's records are
                            ' appended.
                            Call GenerateJVnumber()
                            ' A non-zero OldProv adds a pair of records: a credit of OldProv to
                            ' the OldProvAcct account, then a debit of TotAmount to the looked-up
                            ' bank account.
                            If GrVwJVFileimp.GetRowCellValue(i1, "OldProv") <> 0 Then
                                ' Each record has 20 fields in a fixed order: currency, date, "1",
                                ' 0, a blank, firm code, "0", account, amount, C or D, four
                                ' narration lines, 17, then five zeros; a blank line follows. The
                                ' layout is repeated in full in each of the six record blocks
                                ' below, so a format change must be made in all of them.
                                Sysdtl.Append(sb.Append(strcurrency & StrConcatenate))
                                ' This takes the culture's short date, without any time text.
                                sb.Append(Date.Today.ToShortDateString.Trim & StrConcatenate)
                                sb.Append("1" & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(" " & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Firm_code").ToString.Trim & StrConcatenate)
                                sb.Append("0" & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "OldProvAcct").ToString.Trim & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "OldProv").ToString.Trim & StrConcatenate)
                                sb.Append("C" & StrConcatenate)
                                sb.Append(ctxtNaration1.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration2.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration3.Text.Trim & StrConcatenate)
                                ' The fourth narration joins "Rev CHQ Bnc. ", the firm name, a
                                ' tilde and the fourth narration box, e.g. "Rev CHQ Bnc. Firm
                                ' A~batch 7".
                                sb.Append("Rev CHQ Bnc. " & .GetRowCellValue(i1, "Firm_Name").ToString.Trim & "~" & ctxtNaration4.Text.Trim & StrConcatenate)
                                sb.Append(17 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                ' This extra CR LF, after the last field's own CR LF, leaves an
                                ' empty line that ends the record.
                                sb.Append(vbCrLf)

                                Sysdtl.Append(sb.Append(strcurrency & StrConcatenate))
                                sb.Append(Date.Today.ToShortDateString.Trim & StrConcatenate)
                                sb.Append("1" & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(" " & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Firm_code").ToString.Trim & StrConcatenate)
                                sb.Append("0" & StrConcatenate)
                                sb.Append(paybank.ToString.Trim & StrConcatenate)
                                ' The debit side carries TotAmount rather than OldProv, so the two
                                ' records of the pair take their amounts from separate grid
                                ' columns.
                                sb.Append(.GetRowCellValue(i1, "TotAmount").ToString.Trim & StrConcatenate)
                                sb.Append("D" & StrConcatenate)
                                sb.Append(ctxtNaration1.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration2.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration3.Text.Trim & StrConcatenate)
                                sb.Append("Rev CHQ Bnc. " & .GetRowCellValue(i1, "Firm_Name").ToString.Trim & "~" & ctxtNaration4.Text.Trim & StrConcatenate)
                                sb.Append(17 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(vbCrLf)
                            End If
                            ' CDbl parses the cell text with the current culture; an empty or
                            ' non-numeric cell throws, which ends the whole export through the
                            ' Catch block with nothing written.
                            If CDbl(.GetRowCellValue(i1, "TotDisbursal").ToString.Trim) <> 0 Then
                                Sysdtl.Append(sb.Append(strcurrency & StrConcatenate))
                                sb.Append(Date.Today.ToShortDateString.Trim & StrConcatenate)
                                sb.Append("1" & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(" " & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Firm_code").ToString.Trim & StrConcatenate)
                                sb.Append("0" & StrConcatenate)
                                sb.Append(strPrice.Trim & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "TotDisbursal").ToString.Trim & StrConcatenate)
                                sb.Append("D" & StrConcatenate)
                                ' Unlike the OldProv pair, the first narration here starts with a
                                ' label and the amount, e.g. "Disbursal 5000 " followed by the
                                ' first narration box.
                                sb.Append("Disbursal " & .GetRowCellValue(i1, "TotDisbursal").ToString.Trim & " " & ctxtNaration1.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration2.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration3.Text.Trim & StrConcatenate)
                                sb.Append("Rev CHQ Bnc. " & .GetRowCellValue(i1, "Firm_Name").ToString.Trim & "~" & ctxtNaration4.Text.Trim & StrConcatenate)
                                sb.Append(17 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(vbCrLf)
                            End If
                            ' Interest is debited to the interest-payable account read by the
                            ' lookup; with no lookup row, that account field is written as an
                            ' empty line.
                            If CDbl(.GetRowCellValue(i1, "Interest").ToString.Trim) <> 0 Then
                                Sysdtl.Append(sb.Append(strcurrency & StrConcatenate))
                                sb.Append(Date.Today.ToShortDateString.Trim & StrConcatenate)
                                sb.Append("1" & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(" " & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Firm_code").ToString.Trim & StrConcatenate)
                                sb.Append("0" & StrConcatenate)
                                sb.Append(strInt_paybleAMT.Trim & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Interest").ToString.Trim & StrConcatenate)
                                sb.Append("D" & StrConcatenate)
                                sb.Append("Interest " & .GetRowCellValue(i1, "Interest").ToString.Trim & " " & ctxtNaration1.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration2.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration3.Text.Trim & StrConcatenate)
                                sb.Append("Rev CHQ Bnc. " & .GetRowCellValue(i1, "Firm_Name").ToString.Trim & "~" & ctxtNaration4.Text.Trim & StrConcatenate)
                                sb.Append(17 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(vbCrLf)
                            End If
                            ' SecDeposit is posted against the value of the sh_cap_amount column
                            ' from the lookup.
                            If CDbl(.GetRowCellValue(i1, "SecDeposit").ToString.Trim) <> 0 Then
                                Sysdtl.Append(sb.Append(strcurrency & StrConcatenate))
                                sb.Append(Date.Today.ToShortDateString.Trim & StrConcatenate)
                                sb.Append("1" & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(" " & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Firm_code").ToString.Trim & StrConcatenate)
                                sb.Append("0" & StrConcatenate)
                                sb.Append(strSh_Cap_Amt.Trim & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "SecDeposit").ToString.Trim & StrConcatenate)
                                sb.Append("D" & StrConcatenate)
                                sb.Append("Sec Deposit " & .GetRowCellValue(i1, "SecDeposit").ToString.Trim & " " & ctxtNaration1.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration2.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration3.Text.Trim & StrConcatenate)
                                sb.Append("Rev CHQ Bnc. " & .GetRowCellValue(i1, "Firm_Name").ToString.Trim & "~" & ctxtNaration4.Text.Trim & StrConcatenate)
                                sb.Append(17 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(vbCrLf)
                            End If
                            ' EQIssue is posted against the equity_amount column. The four amount
                            ' tests are independent, so one key can yield anywhere from zero to
                            ' six records.
                            If CDbl(.GetRowCellValue(i1, "EQIssue").ToString.Trim) <> 0 Then
                                Sysdtl.Append(sb.Append(strcurrency & StrConcatenate))
                                sb.Append(Date.Today.ToShortDateString.Trim & StrConcatenate)
                                sb.Append("1" & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(" " & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "Firm_code").ToString.Trim & StrConcatenate)
                                sb.Append("0" & StrConcatenate)
                                sb.Append(strEQ_Amt.Trim & StrConcatenate)
                                sb.Append(.GetRowCellValue(i1, "EQIssue").ToString.Trim & StrConcatenate)
                                sb.Append("D" & StrConcatenate)
                                sb.Append("EQ Issue " & .GetRowCellValue(i1, "EQIssue").ToString.Trim & " " & ctxtNaration1.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration2.Text.Trim & StrConcatenate)
                                sb.Append(ctxtNaration3.Text.Trim & StrConcatenate)
                                sb.Append("Rev CHQ Bnc. " & .GetRowCellValue(i1, "Firm_Name").ToString.Trim & "~" & ctxtNaration4.Text.Trim & StrConcatenate)
                                sb.Append(17 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(0 & StrConcatenate)
                                sb.Append(vbCrLf)
                            End If
                        End If
                        ' Added for every flagged row, including repeats of an already processed
                        ' key. Values fill columns by position: firm code, firm name, strcurrency,
                        ' Currency, strcurrency, lan_id, batch number; a Firm_Code or Currency
                        ' value that cannot convert to Int64 throws.
                        pivotRow = pivotData.Rows.Add(GrVwJVFileimp.GetRowCellValue(i1, "Firm_Code"),
                            GrVwJVFileimp.GetRowCellValue(i1, "Firm_Name"), strcurrency, GrVwJVFileimp.GetRowCellValue(i1, "Currency"), strcurrency, GrVwJVFileimp.GetRowCellValue(i1, "lan_id"), GrVwJVFileimp.GetRowCellValue(i1, "BtchNo").ToString.Trim)
                        ' The key is added only after its records are built, so within one call
                        ' each key's records are appended at most once.
                        processedKeys.Add(GrVwJVFileimp.GetRowCellValue(i1, "Firm_Name").ToString.Trim + "~" + GrVwJVFileimp.GetRowCellValue(i1, "LoginTime").ToString.Trim + "~" + GrVwJVFileimp.GetRowCellValue(i1, "BtchNo").ToString.Trim)
                    End If
                Next
                With GrVwJVFileimp
                    Dim non_available As Integer = GrVwJVFileimp.FocusedRowHandle
                    ' Because of Exit For, only the first flagged row enters this branch. The
                    ' whole of sb is written once, and the log writer is closed here before the
                    ' file check.
                    For i = 0 To GrVwJVFileimp.RowCount - 1
                        If GrVwJVFileimp.GetRowCellValue(i, "Flag") = 1 Then
                            strsactionNo = ""
                            ' The log receives only this one message, written when at least one
                            ' flagged row exists; closing here flushes it so the existence check
                            ' below finds the file.
                            sw.WriteLine(Messages.cancelled)
                            sw.Close()
                            ' If the log file cannot be found, the export stops before the journal
                            ' file is created.
                            If Not clsCCMFileFunctions.fileexist(clsCCMGlobalVariables.LogPath, FileName) Then
                                Exit Function
                            End If
                            ' The journal file uses the same 14-digit timestamp pattern as the
                            ' log, taken a moment later, so the two names may differ by a second.
                            LocFilename = "ChequeBounceJV_" & Now.ToString("ddMMyyyyHHmmss")
                            strJVFileName = LocFilename & ".txt"
                            ' A Nothing result means no export path was given, and no file is
                            ' written.
                            Dim ExportPath As String = GetJVExportPath(LocFilename)
                            If ExportPath Is Nothing Then
                                Exit Function
                            End If
                            strJVFilePath = ExportPath
                            ' The whole buffer, holding every record for every key, is written in
                            ' a single call.
                            If Not WriteJVExportFile(strJVFilePath, sb.ToString()) Then
                                Return False
                            End If
                            ' The message joins the file's base name and the full export path
                            ' between two message texts.
                            Dim ExportMessage As String = Messages.impExceptionfilemsg & LocFilename & Messages.lanPosFileName2 & ExportPath
                            Dim ExportResult As DialogResult = XtraMessageBox.Show(Me, ExportMessage, "CCM - " & Me.Text)
                            Exit For
                        End If
                    Next
                End With
            End With
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so the caller sees only the function's
            ' return value.
            CommonFrms.WriteExceptionLog(ex, Me)
        Finally
            ' Closes the log writer on every exit path; when it was already closed above, calling
            ' Close again has no effect.
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Function

End Class
