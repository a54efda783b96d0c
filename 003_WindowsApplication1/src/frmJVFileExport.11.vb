' Exports the grid rows whose MISTYPE is 1 as tab-delimited voucher text, one record per distinct
' bank party, bank name and account combination. ChequeUnclearedJVFileExport first counts those
' rows and checks them against the bound DataView. It then runs three database queries per
' combination: one fills form-level fields, one fetches the pending amount and one draws the next
' voucher number, and each record is appended to a StringBuilder. Finally it writes a placeholder
' file under DownloadFolderPath, passes it to FileCompression, asks for a save path and writes the
' collected text there through SaveTxtFile. Text comparison makes string equality checks here,
' such as the debit/credit flag test, ignore case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports System.Text
Imports CCMService.Common
Imports CCMService.Common.Utilities
Imports System.IO.Compression
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports DevExpress.XtraPrinting
Imports clientlevel.ADMIN
Imports System.Xml.Serialization
Imports System.Drawing.Printing


Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Returns False only when SaveTxtFile fails; every other exit leaves the return value
    ''' unassigned, including validation messages, a cancelled save dialog and handled exceptions.
    ''' It also sets form-level fields such as strBankName, strVoucherNo, my_value and iSelCheCnt,
    ''' which other code in the class can read.
    ''' </summary>
    Function ChequeUnclearedJVFileExport()
        Dim strErrMsg As String = Nothing
        Dim objWriter As System.IO.StreamWriter = Nothing
        Try
            ' A fresh table is built on each call. The row added per exported record fills these
            ' seven columns by position, so BKPARTY goes into Type, MISBANKACCSNO into DC, the
            ' voucher number into Descr, TXNAMTNO into Narration and MISACCSYSNO into VoucherNo.
            dtDataTable = New DataTable
            dtDataTable.Columns.Add("BANKGUID", GetType(System.Int64))
            dtDataTable.Columns.Add("Type", GetType(System.String))
            dtDataTable.Columns.Add("Amount", GetType(System.String))
            dtDataTable.Columns.Add("DC", GetType(System.Int64))
            Dim dtcolDC As DataColumn = dtDataTable.Columns.Add("Descr", GetType(String))
            dtDataTable.Columns.Add("Narration", GetType(System.String))
            dtDataTable.Columns.Add("VoucherNo", GetType(System.String))
            Dim cmpCodeOld As String = String.Empty
            Dim bolFlag As Boolean = True
            Dim sSql As String
            Dim txtdtldata As New StringBuilder()
            Dim txtdata1 As New StringBuilder()
            Dim txtdata2 As New StringBuilder()
            Dim delimiter As String = vbTab
            Dim strMainFileName As String = "UnclearedJV_"
            ' The ddMMyyyy stamp gives eight digits, day first, so a second export on the same day
            ' reuses the same name.
            Dim strFileName As String = strMainFileName + Now.ToString("ddMMyyyy") + ".txt"
            Dim strFilePath As String = DownloadFolderPath + "\JVFile\" + strFileName
            ' Append is False, so an existing file of that name is overwritten. The writer is
            ' opened before any validation, and the Finally block closes it on every exit path.
            ' The JVFile subfolder must already exist, or the constructor throws into the Catch.
            objWriter = New System.IO.StreamWriter(strFilePath, False, System.Text.Encoding.Default)
            Dim strSpace As String = ""
            Dim igrn As Integer
            ' Counts rows with MISTYPE 1; a row is counted only while the select-all box is
            ' checked or unchecked, so an indeterminate state counts nothing.
            iSelCheCnt = 0
            With GrVwJVFileimp
                For i As Integer = 0 To GrVwJVFileimp.RowCount - 1
                    If chkSelectAL.CheckState = CheckState.Checked Or chkSelectAL.CheckState = CheckState.Unchecked Then
                        Select Case True
                            Case GrVwJVFileimp.GetRowCellValue(i, "MISTYPE") = 1
                                iSelCheCnt = iSelCheCnt + 1
                            Case Else
                                Continue For
                        End Select
                    Else
                        Continue For
                    End If
                Next
            End With

            ' Either guard stops the export after a message, leaving the file just created under
            ' JVFile empty.
            If iSelCheCnt = 0 Then
                Dim r As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Select..Only one Grn for Once.....", Me.Text, MessageBoxButtons.OK)
                Exit Try
            End If
            If GrVwJVFileimp.RowCount = 0 Then
                Dim r As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Select..Only one Grn for Once.....", Me.Text, MessageBoxButtons.OK)
                Exit Try
            End If
            Dim dtcheques As New System.Data.DataTable()
            Dim dtviewJV As New System.Data.DataView()
            Dim dtGrn As New DataTable
            Dim dtev As New DataTable
            Dim dtrws() As DataRow

            ' The grid's DataView is read two ways: its underlying table (every row, ignoring the
            ' view's filter) for the posting check, and a distinct projection of the view for the
            ' set of bank GUIDs.
            dtcheques = TryCast(GrConJVFileimp.DataSource, DataView).Table
            dtviewJV = TryCast(GrConJVFileimp.DataSource, DataView)
            dtGrn = dtviewJV.ToTable(True, "BANKGUID", "BKPARTY", "MISTYPE")

            dtrws = dtGrn.Select("MISTYPE=1")
            ' CopyToDataTable raises an exception when no row matches, and the Catch reports it.
            dtev = dtrws.CopyToDataTable
            For i As Integer = 0 To dtev.Rows.Count - 1
                Dim rw() As DataRow
                ' Quotes are doubled before the GUID goes into the filter string, so a value
                ' containing an apostrophe still forms a valid expression.
                rw = dtcheques.Select("MISTYPE=1 AND BANKGUID='" & dtev.Rows(i).Item("BANKGUID").ToString.Trim.Replace("'", "''") & "'")
                If rw.Count > 0 Then
                    For rc As Integer = 0 To rw.Count - 1
                        ' Any matching row with BDPOSTFLAG 0 aborts the whole export before any
                        ' record is built, and the message names the amount number and bank party
                        ' of the first such row.
                        If rw(rc).Item("BDPOSTFLAG") = 0 Then
                            Dim r As System.Windows.Forms.DialogResult = XtraMessageBox.Show("For " & rw(rc).Item("TXNAMTNO") & _
                                                                   " There is no final posting Option for the BANK PARTY " & rw(rc).Item("BKPARTY").ToString.Trim, Me.Text, MessageBoxButtons.OK)
                            Exit Try
                        End If
                    Next
                End If
            Next

            With GrVwJVFileimp
                ' Holds the "BKPARTY,BKNAME,MISACCSYSNO" keys already exported, so grid rows
                ' sharing one combination produce a single record. For example, three rows for the
                ' same party, bank and account give one line, built from the first of them.
                Dim arBankName As New ArrayList
                For i As Integer = 0 To GrVwJVFileimp.RowCount - 1
                    If GrVwJVFileimp.GetRowCellValue(i, "MISTYPE") = 1 Then
                        If Not arBankName.Contains(GrVwJVFileimp.GetRowCellValue(i, "BKPARTY").ToString.Trim & "," & GrVwJVFileimp.GetRowCellValue(i, "BKNAME").ToString.Trim & "," & GrVwJVFileimp.GetRowCellValue(i, "MISACCSYSNO").ToString.Trim) Then
                            sSql = ""
                            ' Looks up the master record of the firm chosen in leFirm; its values
                            ' go into form-level fields, and only strBankName is used in the
                            ' record below.
                            sSql = sSql & "SELECT GRN.MISGUID,CCMS.dbo.fnGetMasterIndName (GRN.MISACCSYSNO) AS BKPARTY,CCMS.dbo.fnGetMasterIndName (GRN.MISBANKNAGUID) AS BKNAME,GRN.MISACCSYSNO,GRN.MISBANKNAGUID AS BANKGUID,GRN.MISACCOUNTCODE,GRN.MISBANKACCSNO FROM MASTER_INDMIS GRN"
                            sSql = sSql & " WHERE GRN.MISGUID='" & Convert.ToString(leFirm.EditValue).Replace("'", "''") & "' "
                            ' With developer logging on, a random number is appended as an SQL
                            ' comment and the plain statement is logged; the statement is then
                            ' encrypted and logged again. The same pattern repeats for each query
                            ' here.
                            If gloDevLog = "Y" Then
                                gloSqlRandom = CStr(Rnd())
                                sSql = sSql + " --" + gloSqlRandom
                                Logger.WriteLog(LogCategory.Category5, "Ien frmBRSDetail DEVELOPER AS PER  : " + sSql)
                                sSql = CommonCryptoEngine.EncryptSql(sSql, "<SQL_ENCRYPTION_KEY>")
                                Logger.WriteLog(LogCategory.Category5, "Ien frmBRSDetail FINAL STATEMENT PER :" + sSql)
                            End If
                            dtGrn = CCMServiceMehods.FetchGridValues(sSql, DataBaseCode, databaseServer, strBDB(0), strErrMsg, gloDevLog)
                            If dtGrn.Rows.Count > 0 Then
                                ' If the lookup returns no row, these fields keep their values
                                ' from an earlier row or call.
                                strBankGSTNo = dtGrn.Rows(0)("MISGUID").ToString.Trim
                                strBankName = dtGrn.Rows(0)("BKPARTY").ToString.Trim
                                strChequeNo = dtGrn.Rows(0)("BKNAME").ToString.Trim
                                strinvstatus = dtGrn.Rows(0)("MISACCSYSNO").ToString.Trim
                                strdvno = dtGrn.Rows(0)("BANKGUID").ToString.Trim
                                strBankAccCode = dtGrn.Rows(0)("MISACCOUNTCODE").ToString.Trim
                                strBankAccSNo = dtGrn.Rows(0)("MISBANKACCSNO").ToString.Trim
                            End If
                            igrn = 0
                            sSql = ""
                            ' PDAMT is the base amount of the first matching transaction minus the
                            ' sum of MISCOMPBASEAMT already recorded against its ledger GUID and
                            ' account, with nulls treated as zero. For example, a base of 10000
                            ' with 2500 and 1500 recorded gives 6000.
                            sSql = sSql & "SELECT TOP 1 ISNULL(GRN.MISACCBASEAMT-(SELECT ISNULL(SUM(ISNULL(MISCOMPBASEAMT,0)),0) FROM TRN_MISTRANGST WHERE MISGUID=GRN.MISVCHLEDGUID AND MISACCSYSNO = GRN.MISACCSYSNO),0)  AS PDAMT FROM TRN_MISTRANGST GRN"
                            sSql = sSql & " WHERE GRNGUID='" & Convert.ToString(GrVwJVFileimp.GetRowCellValue(i, "BKNAME")).Replace("'", "''") & "'"
                            sSql = sSql & " AND MISACCSYSNO='" & Convert.ToString(GrVwJVFileimp.GetRowCellValue(i, "MISACCSYSNO")).Replace("'", "''") & "'"
                            sSql = sSql & " AND BANKGUID='" & Convert.ToString(GrVwJVFileimp.GetRowCellValue(i, "BANKGUID")).Replace("'", "''") & "'"
                            sSql = sSql & " "
                            If gloDevLog = "Y" Then
                                gloSqlRandom = CStr(Rnd())
                                sSql = sSql + " --" + gloSqlRandom
                                Logger.WriteLog(LogCategory.Category5, "Ien frmBRSDetail DEVELOPER AS PER  : " + sSql)
                                sSql = CommonCryptoEngine.EncryptSql(sSql, "<SQL_ENCRYPTION_KEY>")
                                Logger.WriteLog(LogCategory.Category5, "Ien frmBRSDetail FINAL STATEMENT PER :" + sSql)
                            End If
                            dtGrn = CCMServiceMehods.FetchGridValues(sSql, DataBaseCode, databaseServer, strBDB(0), strErrMsg, gloDevLog)
                            If dtGrn.Rows.Count > 0 Then
                                ' With no matching transaction, my_value is not reset, so the
                                ' previous record's amount carries into this one.
                                my_value = dtGrn.Rows(0)("PDAMT")
                            End If
                            sSql = ""
                            ' Asks the database function for the next number in the chosen firm,
                            ' company and payment series; this query runs once per exported
                            ' record.
                            sSql = "SELECT CCMS.dbo.fnGetNextVoucherNo('" + Convert.ToString(leFirm.EditValue).Replace("'", "''") + "','" + gloCompGUID + "','" + Convert.ToString(lePaymentSeries.EditValue).Replace("'", "''") + "')"
                            sSql = sSql & " AS COMPSUPNO"
                            If gloDevLog = "Y" Then
                                gloSqlRandom = CStr(Rnd())
                                sSql = sSql + " --" + gloSqlRandom
                                Logger.WriteLog(LogCategory.Category5, "Ien frmBRSDetail DEVELOPER AS PER  : " + sSql)
                                sSql = CommonCryptoEngine.EncryptSql(sSql, "<SQL_ENCRYPTION_KEY>")
                                Logger.WriteLog(LogCategory.Category5, "Ien frmBRSDetail FINAL STATEMENT PER :" + sSql)
                            End If
                            dtGrn = CCMServiceMehods.FetchGridValues(sSql, DataBaseCode, databaseServer, strBDB(0), strErrMsg, gloDevLog)
                            ' The voucher number is "VS", then the series text padded right to
                            ' five characters, then the number padded left with zeros to seven
                            ' digits; series AB and number 42 give "VSAB   0000042". Row zero is
                            ' read without a count check, so an empty result raises into the
                            ' Catch.
                            strVoucherNo = "VS" & lePaymentSeries.Text.Trim.PadRight(5, " ") & dtGrn.Rows(0)("COMPSUPNO").ToString().PadLeft(7, "0").Trim

                            ' Starts the record in txtdata1, the buffer that is saved later. Each
                            ' field is followed by a tab and the record ends with AppendLine, so
                            ' records are separated by newlines.
                            txtdtldata.Append(txtdata1.Append(strVoucherNo & delimiter))
                            txtdata1.Append(DateTime.Today.ToShortDateString().Trim & delimiter)
                            txtdata1.Append((.GetRowCellValue(i, "MISVCHNAR")).ToString.Trim & delimiter) 'Narration
                            txtdata1.Append("Y" & delimiter)
                            txtdata1.Append((.GetRowCellValue(i, "MISACCCODE")).ToString.Trim & delimiter)
                            txtdata1.Append("RUPEE" & .GetRowCellValue(i, "MISACCSYSNO") & delimiter)
                            ' The pending amount appears twice in the record, here and again after
                            ' the bank name.
                            txtdata1.Append((my_value).ToString.Trim & delimiter)
                            ' Every record carries C and 0 in these two positions, regardless of
                            ' the row's own values.
                            txtdata1.Append("C" & delimiter)
                            txtdata1.Append("0" & delimiter)
                            txtdata1.Append(strBankName.ToString.Trim & delimiter)
                            txtdata1.Append((my_value).ToString.Trim & delimiter)
                            txtdata1.Append(delimiter)
                            txtdata1.Append(" " & ctxtNaration1.Text.Trim & " " & delimiter)
                            txtdata1.Append(" " & ctxtNaration2.Text.Trim & " " & delimiter)
                            txtdata1.Append(" " & ctxtNaration3.Text.Trim & " " & delimiter)
                            txtdata1.Append("Payment Cheque in Clearing Favouring " & .GetRowCellValue(i, "BKPARTY").ToString.Trim & " NARRATION " & ctxtNaration4.Text.Trim & delimiter)
                            txtdata1.Append(0 & delimiter)
                            txtdata1.Append(delimiter & "")
                            txtdata1.Append((.GetRowCellValue(i, "MISBANKNAGUID")).ToString.Trim & delimiter)
                            txtdata1.Append(delimiter & "")
                            txtdata1.Append(.GetRowCellValue(i, "BKNAME") & delimiter)
                            txtdata1.Append(delimiter & "")
                            ' Under Option Compare Text, "D" or "d" gives an empty field and any
                            ' other flag gives I.
                            txtdata1.Append(IIf(.GetRowCellValue(i, "MISVCHDC") = "D", "", "I") & delimiter)
                            txtdata1.Append(delimiter & "")
                            txtdata1.Append(0 & delimiter)
                            txtdata1.Append(0 & delimiter)
                            txtdata1.Append(delimiter & "")
                            txtdata1.Append(delimiter & "")
                            txtdata1.Append("True" & delimiter)
                            txtdata1.Append(" " & delimiter)
                            txtdata1.Append(12 & delimiter)
                            txtdata1.AppendLine("Cheque Favouring")

                            ' strJVAmount is not set in this method, so the Amount column takes
                            ' whatever the form-level field already holds.
                            dtDataTable.Rows.Add(GrVwJVFileimp.GetRowCellValue(i, "BANKGUID"), GrVwJVFileimp.GetRowCellValue(i, "BKPARTY"), strJVAmount, GrVwJVFileimp.GetRowCellValue(i, "MISBANKACCSNO"), strVoucherNo, GrVwJVFileimp.GetRowCellValue(i, "TXNAMTNO"), GrVwJVFileimp.GetRowCellValue(i, "MISACCSYSNO").ToString.Trim)
                            arBankName.Add(GrVwJVFileimp.GetRowCellValue(i, "BKPARTY").ToString.Trim & "," & GrVwJVFileimp.GetRowCellValue(i, "BKNAME").ToString.Trim & "," & GrVwJVFileimp.GetRowCellValue(i, "MISACCSYSNO").ToString.Trim)
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If
                Next
                With GrVwJVFileimp
                    Dim TrapCrntRow As Integer
                    TrapCrntRow = GrVwJVFileimp.FocusedRowHandle
                    ' Only the first MISTYPE 1 row triggers the write-and-save block below,
                    ' because the block ends with Exit For; no cell of that row is read.
                    For i As Integer = 0 To GrVwJVFileimp.RowCount - 1
                        Select Case True
                            Case GrVwJVFileimp.GetRowCellValue(i, "MISTYPE") = 1
                                RcptJVFileGUID = ""
                                ' The placeholder file gets a single line of 90 spaces and is
                                ' closed, which flushes it, before FileCompression is given the
                                ' folder and name. The voucher records go only into the text saved
                                ' below.
                                objWriter.WriteLine(strSpace.PadLeft(45, " ") & strSpace.PadLeft(45, " "))
                                objWriter.Close()
                                ' A False result from compression ends the export without asking
                                ' for a save location.
                                If FileCompression(DownloadFolderPath, strFileName) = True Then
                                    Dim c As String = "UnclearedExport_"
                                    strSpace = c + Now.ToString("ddMMyyyy")
                                    strDBFCheck = strSpace + ".txt"
                                    ' A Nothing path from the dialog ends the export without
                                    ' writing. The message below is shown before the text is
                                    ' actually written.
                                    Dim strSavePath As String = GetSaveFileName(strSpace)
                                    If strSavePath Is Nothing Then Exit Try
                                    gsFileName = strSavePath
                                    Dim sMessage As String = "File Name is " + strSpace + " is Saved in " + strSavePath
                                    XtraMessageBox.Show(Me, sMessage, Me.Text)
                                    ' Writes all collected records in one call.
                                    If Not SaveTxtFile(gsFileName, txtdata1.ToString()) Then
                                        ChequeUnclearedJVFileExport = False
                                        Exit Try
                                    End If
                                Else
                                    Exit Try
                                End If
                                Exit For
                            Case Else
                                Continue For
                        End Select
                    Next
                End With
            End With

        Catch ex As Exception
            ' Any exception from the queries, file writes or dialogs is passed to the shared
            ' handler, with this form as owner.
            ProcessCCMSExp(ex, Me)
        Finally
            ' Closing again after the close above is harmless, because StreamWriter.Close can be
            ' called more than once.
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Function

End Class
