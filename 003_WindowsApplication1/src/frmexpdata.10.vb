Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Entity
Imports Renci.SshNet

Partial Public Class frmexpdata
	Inherits XtraForm

	''' <summary>
	''' Reads the form-level SelectSql, ExportType and TotalRecords, which must be set before this
	''' runs. Every branch that returns early uses Exit Sub, so the grid data source is cleared only
	''' when an export arm runs to its end.
	''' </summary>
	Private Sub ExportData()
		Dim flg As Boolean = False
		Logger.WriteLog(LogCategory.Debug, "Export Data")

		' Precondition: Thr holds the worker thread. It is aborted and released here, so a new
		' thread has to be assigned before ExportData runs again, because Abort is called on it
		' unconditionally.
		Thr.Abort()  ' Stop the thread
		Thr = Nothing
		' Used only by the Split-based parse, where index 1 is the file name and index 2 is the
		' count.
		Dim arrTblName() As String
		' intStartValue is the 1-based position of the first pipe. The later values are distances
		' from the previous pipe, not absolute positions, so each Mid start is the sum of the
		' values before it.
		Dim intStartValue As Integer
		Dim intSecondStartValue As Integer
		Dim intThirdStartValue As Integer
		Dim intFourthStartValue As Integer
		Dim intRecCount As Integer = 0
		Dim strSearchName As String = ""
		Dim strGenerateUniqueName As String = ""
		Dim strSignFile As String = ""
		Dim strPoaFile As String = ""
		Dim strUID As String = ""
		PicEdit.Visible = False
		Logger.WriteLog(LogCategory.Debug, "Sign Write Variable initialization")

		' A status beginning with "UU" (any case) carries pipe-separated fields after a message.
		' Any other status is only shown to the user, and the labels are blanked further down.
		If UCase(Mid(SelectSql, 1, 2)) = "UU" Then
			If InStr(SelectSql, "|") > 0 Then
				' Shows the text between the two-character prefix and the first pipe. For example,
				' "UUDone|a.tab|12" has its first pipe at 7, so Mid(s, 3, 4) gives "Done".
				XtraMessageBox.Show(Me, Trim(Mid(SelectSql, 3, InStr(SelectSql, "|") - 3)), "" + Text)
				If ExportType = "SFTP->CERTIFICATE" Then
					' For "UUmsg|file.tab|25", strSearchName becomes "file.tab" and the count
					' becomes 25. A status with fewer than three fields makes arrTblName(2) throw,
					' and a non-numeric count becomes 0 through Val.
					arrTblName = Split(SelectSql, "|")
					strSearchName = arrTblName(1)
					strUID = arrTblName(2)
					intRecCount = CInt(Val(strUID))
				ElseIf ExportType = "EXPORT TO EXCEL" Then
					' Four fields: message|table|unique name|count. For "UUok|T1|U2|7", the pipes
					' are at 5, 8 and 11, so intSecondStartValue is 3 and intThirdStartValue is 3.
					intStartValue = InStr(SelectSql, "|")
					intSecondStartValue = InStr(intStartValue + 1, SelectSql, "|") - intStartValue
					intThirdStartValue = InStr(intStartValue + intSecondStartValue + 1, SelectSql, "|") - (intStartValue + intSecondStartValue)

					' For the example above, Mid(s, 6, 2) is "T1", Mid(s, 9, 2) is "U2", and the
					' rest, starting at 12, is "7". If a pipe is missing, InStr returns 0, the
					' length turns negative, and Mid throws ArgumentException.
					TableName = Trim(Mid(SelectSql, intStartValue + 1, intSecondStartValue - 1))
					strGenerateUniqueName = Trim(Mid(SelectSql, intStartValue + intSecondStartValue + 1, intThirdStartValue - 1))
					' Val reads only the leading digits, so a trailing note after the count is
					' ignored, and a count with no leading digits becomes 0.
					intRecCount = CInt(Val(Trim(Mid(SelectSql, intStartValue + intSecondStartValue + intThirdStartValue + 1))))
				ElseIf ExportType = "CKYC Export" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or
					ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or
					ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or
					ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Or ExportType = "" Then
					Logger.WriteLog(LogCategory.Debug, "")
					' Two fields: the file name is between the first and second pipe, and
					' everything after the second pipe is read as the count.
					intStartValue = InStr(SelectSql, "|")
					intSecondStartValue = InStr(intStartValue + 1, SelectSql, "|") - intStartValue
					strSearchName = Trim(Mid(SelectSql, intStartValue + 1, intSecondStartValue - 1))
					intRecCount = CInt(Val(Trim(Mid(SelectSql, intStartValue + intSecondStartValue + 1))))
					Logger.WriteLog(LogCategory.Debug, strSearchName)
				ElseIf ExportType = "" Then
					' Four fields: name|POA file|count|sign file. The count is converted with CInt
					' and no Val, so a non-numeric count throws InvalidCastException instead of
					' becoming 0.
					intStartValue = InStr(SelectSql, "|")
					intSecondStartValue = InStr(intStartValue + 1, SelectSql, "|") - intStartValue
					intThirdStartValue = InStr(intStartValue + intSecondStartValue + 1, SelectSql, "|") - (intStartValue + intSecondStartValue)
					intFourthStartValue = InStr(intStartValue + intSecondStartValue + intThirdStartValue + 1, SelectSql, "|") - (intStartValue + intSecondStartValue + intThirdStartValue)

					strSearchName = Trim(Mid(SelectSql, intStartValue + 1, intSecondStartValue - 1))
					strPoaFile = Trim(Mid(SelectSql, intStartValue + intSecondStartValue + 1, intThirdStartValue - 1))
					intRecCount = CInt(Trim(Mid(SelectSql, intStartValue + intSecondStartValue + intThirdStartValue + 1, intFourthStartValue - 1)))
					' The length passed here is longer than what remains, and Mid then just
					' returns everything up to the end of the string.
					strSignFile = Trim(Mid(SelectSql, intStartValue + intSecondStartValue + intThirdStartValue + intFourthStartValue + 1, SelectSql.ToString.Length - 1))
				ElseIf ExportType = "" Or ExportType = "" Or ExportType = "" Then
					' Only the second field is kept, in strUID. intRecCount stays 0, so this
					' status passes the zero-count check further down only if its ExportType is
					' excluded from that check.
					intStartValue = InStr(SelectSql, "|")
					intSecondStartValue = InStr(intStartValue + 1, SelectSql, "|") - intStartValue
					intThirdStartValue = InStr(intStartValue + intSecondStartValue + 1, SelectSql, "|") - (intStartValue + intSecondStartValue)
					strUID = Trim(Mid(SelectSql, intStartValue + intSecondStartValue + 1, intThirdStartValue - 1))
				Else
					Logger.WriteLog(LogCategory.Debug, "")
					' Default layout: message|TableName|count. The count is taken from the same
					' field that fills strUID.
					intStartValue = InStr(SelectSql, "|")
					intSecondStartValue = InStr(intStartValue + 1, SelectSql, "|") - intStartValue
					intThirdStartValue = InStr(intStartValue + intSecondStartValue + 1, SelectSql, "|") - (intStartValue + intSecondStartValue)

					strUID = Trim(Mid(SelectSql, intStartValue + intSecondStartValue + 1, intThirdStartValue - 1))
					TableName = Trim(Mid(SelectSql, intStartValue + 1, intSecondStartValue - 1))
					intRecCount = CInt(Val(Trim(strUID)))
				End If
			Else
				' A "UU" status without a pipe has no fields. It is shown whole and intRecCount
				' stays 0.
				XtraMessageBox.Show(Me, CStr(SelectSql), "" + Text)
			End If
		Else
			Dim result As DialogResult = XtraMessageBox.Show(Me, Trim(SelectSql), "" + Text)
		End If

		' The ExportType values listed here skip the empty-result stop. Any other type that parsed
		' a count of 0 shows a message, blanks both labels and does no export.
		If ExportType <> "" And ExportType <> "" And ExportType <> "" And ExportType <> "" And ExportType <> "" And ExportType <> "" And ExportType <> "" Then
			If intRecCount = 0 Then
				Dim result As DialogResult = XtraMessageBox.Show(Me, "", "" + Text)
				lblSrec.Text = ""
				lblUrec.Text = ""
				Exit Sub
			End If
		End If

		Dim msg As String
		Dim strPath As String = Nothing
		Dim strFile As Object

		' A status without the "UU" prefix only blanks the labels. No export arm runs and the grid
		' keeps its data.
		If UCase(Mid(SelectSql, 1, 2)) <> "UU" Then
			lblSrec.Text = ""
			lblUrec.Text = ""
		Else
			' The percentages use floating-point division. With TotalRecords 200 and a count of
			' 50, the labels read "25% Done" and "75% Done". A TotalRecords of 0 gives a
			' non-finite Double rather than an exception.
			lblSrec.Text = Trim(CStr(intRecCount * 100 / TotalRecords)) + "% Done"
			lblUrec.Text = Trim(CStr((TotalRecords - intRecCount) * 100 / TotalRecords)) + "% Done"
			With ChartBar
				' The chart must already have a series with at least three points. They hold the
				' total, the exported count and the remainder, and RefreshData redraws them.
				.Series(0).Points(0).Values(0) = TotalRecords
				.Series(0).Points(1).Values(0) = intRecCount
				.Series(0).Points(2).Values(0) = TotalRecords - intRecCount
				.RefreshData()
			End With

			' Select Case runs the first matching arm only, and the match is case-insensitive
			' under Option Compare Text.
			Select Case ExportType
				Case "Cert From CA to BO"
					' The dialog result is discarded. The export stops only if the chosen FileName
					' or SafeFileName comes back empty.
					With frmMenu
						.Cmdlg.Title = "Export Data"
						.Cmdlg.InitialDirectory = ExportPath
						.Cmdlg.FileName = TableName
						.Cmdlg.CheckFileExists = False
						.Cmdlg.CheckPathExists = True
						Dim tmp As DialogResult = .Cmdlg.ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + TableName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					flg = False
					' The copy is skipped when the source and the target are the same path.
					' Otherwise the delete that follows a successful copy would remove the
					' exported file itself.
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim flgstatus As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						flg = True
						' The source is deleted only when Encrypt_Decrypt reports success, so a
						' failed copy leaves the source in place for another attempt.
						If flgstatus Then
							Dim blnDeleted As Boolean = DeleteSourceFile(SourceFile)
						End If
					End If
					msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
					' For the listed roles, with FtpPort 22, 23 or 998, the files to copy come
					' from a per-row database query. Otherwise every file returned by
					' ScanFolderFiles is copied.
					If (UserSettings(16) = "ADMINISTRATOR" Or UserSettings(16) = "" Or UserSettings(16) = "" Or UserSettings(16) = "") And (FtpPort = 23 Or FtpPort = 998 Or FtpPort = 22) And FtpServer.ToUpper.Contains("") Then
						Dim dtData As New DataTable
						Dim strError As String = Nothing
						For intRow As Integer = 0 To grVwMain.RowCount - 1
							' Single quotes in the cell value are doubled before it is placed
							' inside the SQL literal, so the value cannot close the quoted string
							' early.
							Dim strSql As String = "" + grVwMain.GetRowCellValue(intRow, "").ToString.Trim.Replace("'", "''") + ""
							If SqlEncryptFlag = "" Then
								' A fresh Rnd token is appended before EncryptSql, so two
								' encryptions of the same query text differ.
								RandomToken = CStr(Rnd())
								strSql = strSql + "" + RandomToken
								Logger.WriteLog(LogCategory.Debug, "" + strSql)
								strSql = CommonCryptoEngine.EncryptSql(strSql, "SQL_ENCRYPTION_KEY")
								Logger.WriteLog(LogCategory.Debug, "" + strSql)
							End If
							dtData = GetServiceData(strSql, DbServer, DbUser, DbParams(0), strError, SqlEncryptFlag)
							' A missing table or an empty one triggers exactly one retry, with a
							' rebuilt query and a new token. The result of the retry is used as it
							' is.
							If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
								Dim strRetrySql As String = "" + grVwMain.GetRowCellValue(intRow, "").ToString.Trim.Replace("'", "''") + ""
								If SqlEncryptFlag = "" Then
									RandomToken = CStr(Rnd())
									strRetrySql = strRetrySql + "" + RandomToken
									Logger.WriteLog(LogCategory.Debug, "" + strRetrySql)
									strRetrySql = CommonCryptoEngine.EncryptSql(strRetrySql, "SQL_ENCRYPTION_KEY")
									Logger.WriteLog(LogCategory.Debug, "" + strRetrySql)
								End If
								dtData = GetServiceData(strRetrySql, DbServer, DbUser, DbParams(0), strError, SqlEncryptFlag)
							End If
							' A retry that fails as well gives no table, so this row has nothing to copy.
							If dtData Is Nothing Then Continue For
							For intIndex As Integer = 0 To dtData.Rows.Count - 1
								Dim strDate As String
								If dtData.Rows.Count > 0 Then
									' The first ten characters of the column value name the source
									' file. A value shorter than ten characters makes Substring
									' throw.
									strDate = dtData.Rows(intIndex)("").ToString.Substring(0, 10)
									SourceFile = "" + Trim(strDate) + ""
									Logger.WriteLog(LogCategory.Debug, "" & SourceFile)
								Else
									strDate = grVwMain.GetRowCellValue(intIndex, "").ToString.Substring(0, 10)
									SourceFile = "" + Trim(strDate) + ""
									Logger.WriteLog(LogCategory.Debug, "" & SourceFile)
								End If
								Logger.WriteLog(LogCategory.Debug, "" + strDate)
								Logger.WriteLog(LogCategory.Debug, "" & SourceFile)
								' TargetFile is overwritten just below, so each pass takes the
								' directory of the previous target. It stays the same folder as
								' long as SourceFile holds no path separator.
								strPath = Path.GetDirectoryName(CStr(TargetFile))
								TargetFile = strPath + "\" + SourceFile
								Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
								If blnCopied Then DeleteSourceFile(SourceFile)
							Next
						Next
					Else
						' Cuts the file name off the chosen path, leaving the folder with its
						' trailing separator. For example, "C:\Exp\cert.tab" (15 characters) minus
						' "cert.tab" (8) gives Mid(1, 7) = "C:\Exp\".
						strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
						SourceFile = SourcePath + ""
						TargetFile = strPath + ""
						Dim arrFiles As ArrayList = ScanFolderFiles("", "", "")
						' Each scanned file goes from SourcePath into the chosen folder under the
						' same name, and its source is deleted only after a successful copy.
						For intIndex As Integer = 0 To arrFiles.Count - 1
							strFile = arrFiles(intIndex).ToString
							SourceFile = SourcePath + strFile
							TargetFile = strPath + strFile
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
							If blnCopied Then DeleteSourceFile(SourceFile)
						Next
						' Puts SourceFile back to the main table file after the loop has reused
						' it.
						SourceFile = SourcePath + TableName
					End If
					Dim pathChoice As DialogResult = XtraMessageBox.Show(Me, "File Exported Successfully in path = " + strPath, "" + Text)

				Case "Export Batch BO to HO", "Import Batch Depositor to BO"
					With frmMenu
						.Cmdlg.Title = "Export Data"
						' Batch exports start the dialog in CertExportPath rather than ExportPath.
						.Cmdlg.InitialDirectory = CertExportPath
						.Cmdlg.FileName = TableName
						.Cmdlg.CheckFileExists = False
						.Cmdlg.CheckPathExists = True
						Dim tmp As DialogResult = .Cmdlg.ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + TableName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					' Both branches copy and sign the target, stage a copy in a sibling "_BO"
					' folder, and archive it. Only the server branch also uploads the archive
					' through ExportUploadFtp.
					If ExportToServer Then
						If UCase(SourceFile) <> UCase(TargetFile) Then
							flg = True
							Dim flgstatus As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
							If flgstatus Then DeleteSourceFile(SourceFile)
						End If
						Dim objdirectory As String = Path.GetDirectoryName(CStr(TargetFile))
						' The staging folder sits next to the target's folder. For a target
						' "D:\Out\B1.tab", objdirectory is "D:\Out" and the staging root is
						' "D:\Out_BO\".
						Dim strFilePathModified As String = Path.GetDirectoryName(CStr(TargetFile)) + "_BO\"
						' Under this CompressFlag value, the target gets a ".bakup" copy and a
						' signature before it is staged. The message text differs only by its
						' trailing literal.
						If CompressFlag = "" Then
							' File.Copy overwrites an existing ".bakup" file, so a second export
							' to the same target replaces it.
							File.Copy(CStr(TargetFile), CStr(TargetFile & ".bakup"), True)
							FileSignWrite(CStr(TargetFile))
							msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile + ""
						Else
							msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile
						End If
						' Blocks the UI thread for five seconds before the target folder is
						' scanned, and the form does not respond during that time.
						System.Threading.Thread.Sleep(5000)

						Dim CompressedData As String = ""
						' Only the first file matching TableName + ".tab" is used. If none is
						' found, the copy and signing above have already happened when the export
						' stops.
						Dim curfiles() As String = Directory.GetFiles(objdirectory, TableName + ".tab")

						For Each CurFile As String In curfiles
							CompressedData = Path.GetFileName(CurFile)
							Exit For
						Next

						If CompressedData = "" Then
							XtraMessageBox.Show("File Not Present The In Exports Folder.", Text)
							Logger.WriteLog(LogCategory.Debug, "Exit")
							Exit Sub
						End If
						' The archive source is a folder named after the file, and the archive
						' sits next to it with ".laz" added. For "B1.tab" these are "…_BO\\B1.tab"
						' and "…_BO\\B1.tab.laz".
						Dim strArchiveSource As String = strFilePathModified + "\" + CompressedData
						Dim strFileNames As String = CompressedData + ".laz"
						Dim strArchivePath As String = strFilePathModified + "\" + CompressedData + ".laz"
						Dim strCopyFrom As String = objdirectory + "\" + CompressedData
						If Not Directory.Exists(strFilePathModified + "\" + CompressedData) Then
							Dim objdirectories As DirectoryInfo = Directory.CreateDirectory(strFilePathModified + "\" + CompressedData)
						End If
						Dim strCopyTo As String = strFilePathModified + "\" + CompressedData + "\" + CompressedData
						' Overwrites any copy left in the staging folder by an earlier run.
						File.Copy(strCopyFrom, strCopyTo, True)
						Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
						strPath = strFilePathModified + "\" + CompressedData + "\"
						' strBatchNo is the last five characters of the name before ".tab", cut
						' from TableName. For "BATCH00012.tab", the stripped name has 10
						' characters, so Substring(5, 5) = "00012". A name shorter than five
						' characters makes Substring throw.
						Dim strBatchName As String = Replace(TableName, ".tab", "")
						Dim strBatchNo As String = TableName.Substring(strBatchName.Length - 5, 5)
						Dim strPattern As String = "" + strBatchNo.PadLeft(5, "0"c)
						' Batch files matching the batch-number pattern are copied into the
						' staging folder. Their sources are not deleted here.
						Dim arrBatchFiles As ArrayList = ScanFolderFiles(strPattern, "", "")
						For intIndex As Integer = 0 To arrBatchFiles.Count - 1
							strFile = arrBatchFiles(intIndex).ToString
							SourceFile = SourcePath + strFile
							TargetFile = strPath + strFile
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						Next
						' Compresses the staging folder into the ".laz" file. The Boolean result
						' is not checked before the archive name, its path and the batch number go
						' to ExportUploadFtp.
						Dim objArchive As New Archive
						Dim blnEncrypted As Boolean = objArchive.AddToArchive(strArchivePath, strArchiveSource, CompressionLevel.Optimal, False)
						ExportUploadFtp(strFileNames, strArchivePath, strBatchNo)
					Else
						' This branch is the same as the server branch up to the staging step,
						' except that it does not upload.
						If UCase(SourceFile) <> UCase(TargetFile) Then
							flg = True
							Dim flgstatus As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
							If flgstatus Then DeleteSourceFile(SourceFile)
						End If
						If CompressFlag = "" Then
							File.Copy(CStr(TargetFile), CStr(TargetFile & ".bakup"), True)
							FileSignWrite(CStr(TargetFile))
							msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile + ""
						Else
							msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile
						End If
						System.Threading.Thread.Sleep(5000)

						Dim CompressedData As String = ""
						Dim objdirectory As String = Path.GetDirectoryName(CStr(TargetFile))
						Dim strFilePathModified As String = Path.GetDirectoryName(CStr(TargetFile)) + "_BO\"
						Dim curfiles() As String = Directory.GetFiles(objdirectory, TableName + ".tab")

						For Each CurFile As String In curfiles
							CompressedData = Path.GetFileName(CurFile)
							Exit For
						Next

						' The missing-file stop applies only under this CompressFlag value. Under
						' the same value, the staged name is then replaced by the chosen target's
						' own file name.
						If CompressedData = "" And CompressFlag = "" Then
							Dim result As DialogResult = XtraMessageBox.Show("File Not Present The In Exports Folder.", Text)
							Exit Sub
						End If
						If CompressFlag = "" Then CompressedData = Path.GetFileName(CStr(TargetFile))
						' The staging root is created first. The folder named after the file is
						' created inside it next.
						If Not Directory.Exists(strFilePathModified) Then
							Dim objdirectories As DirectoryInfo = Directory.CreateDirectory(strFilePathModified)
						End If
						Dim strArchiveSource As String = strFilePathModified + "\" + CompressedData
						Dim strFileNames As String = CompressedData + ".laz"
						Dim strArchivePath As String = strFilePathModified + "\" + CompressedData + ".laz"
						Dim strCopyFrom As String = objdirectory + "\" + CompressedData
						If Not Directory.Exists(strFilePathModified + "\" + CompressedData) Then
							Dim objdirectories As DirectoryInfo = Directory.CreateDirectory(strFilePathModified + "\" + CompressedData)
						End If
						Dim strCopyTo As String = strFilePathModified + "\" + CompressedData + "\" + CompressedData
						File.Copy(strCopyFrom, strCopyTo, True)
						XtraMessageBox.Show(Me, msg, "" + Text)
						' From here on, failures are logged and shown, because the success message
						' has already been shown.
						Try
							strPath = strFilePathModified + "\" + CompressedData + "\"
							Dim strBatchName As String = Replace(TableName, ".tab", "")
							Dim strBatchNo As String = TableName.Substring(strBatchName.Length - 5, 5)
							Dim strPattern As String = "" + strBatchNo.PadLeft(5, "0"c)
							' For these roles, the file names are built per grid row from the
							' batch number and the 1-based row number. Row numbers of four or more
							' digits match no branch, so strFile keeps its earlier value.
							If UserSettings(16) = "" Or UserSettings(16) = "" Then
								For intRow As Integer = 0 To grVwMain.RowCount - 1
									Dim strRowNo As String = CStr(intRow + 1)
									If strRowNo.Length = 1 Then
										strFile = "" + strBatchNo.PadLeft(5, "0"c) + "" + strRowNo + ""
									ElseIf strRowNo.Length = 2 Then
										strFile = "" + strBatchNo.PadLeft(5, "0"c) + "" + strRowNo + ""
									ElseIf strRowNo.Length = 3 Then
										strFile = "" + strBatchNo.PadLeft(5, "0"c) + "" + strRowNo + ""
									End If
									SourceFile = SourcePath + strFile
									TargetFile = strPath + strFile
									Logger.WriteLog(LogCategory.Debug, "Exit" & SourceFile)
									Logger.WriteLog(LogCategory.Debug, "" & TargetFile)
									' Files are only copied into the staging folder. Their sources
									' are kept.
									Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
								Next
							Else
								' Other roles take the batch files from a folder scan on the
								' batch-number pattern.
								Dim arrBatchFiles As ArrayList = ScanFolderFiles(strPattern, "", "")
								For intIndex As Integer = 0 To arrBatchFiles.Count - 1
									strFile = arrBatchFiles(intIndex).ToString
									SourceFile = SourcePath + strFile
									TargetFile = strPath + strFile
									Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
								Next
							End If
							Dim objArchive As New Archive
							Dim blnEncrypted As Boolean = objArchive.AddToArchive(strArchivePath, strArchiveSource, CompressionLevel.Optimal, False)
						Catch ex As Exception
							Logger.WriteLog(LogCategory.Debug, "Error In Export Data At Export Compressed Files" + ex.Message + ex.StackTrace)
							XtraMessageBox.Show(Me, ex.Message, "" + Text)
						End Try
					End If
					' Runs after both the server and the local branch, so the grid shows the new
					' state either way.
					RefreshExportGrid()

				Case "SFTP->CERTIFICATE", ""
					With frmMenu
						.Cmdlg.Title = ""
						.Cmdlg.InitialDirectory = ExportPath
						.Cmdlg.FileName = strSearchName
						.Cmdlg.CheckFileExists = False
						.Cmdlg.CheckPathExists = True
						Dim tmp As DialogResult = .Cmdlg.ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					TargetFile = frmMenu.Cmdlg.FileName
					Dim strTempFolder As String = ""
					Dim strArchiveFile As String = ""
					' Both folders are derived from the path the user chose, before TargetFile may
					' be redirected below.
					Dim strTargetFolder As String = Path.GetDirectoryName(CStr(TargetFile))
					Dim strBoFolder As String = Path.GetDirectoryName(CStr(TargetFile)) + ""
					Try
						If strFile = "" Then Exit Sub
						flg = False
						' Only a local export stages files in a temp folder. TargetFile is pointed
						' into that folder, so the copy below lands there and not at the chosen
						' path.
						If Not ExportToServer Then
							If EncryptFileFlag = "" Then
								If Not Directory.Exists(strBoFolder) Then
									Dim objdirectories As DirectoryInfo = Directory.CreateDirectory(strBoFolder)
								End If
								strTempFolder = Path.GetDirectoryName(strBoFolder) + "" + strSearchName.Replace("", "")
								strArchiveFile = Path.GetDirectoryName(strBoFolder) + "" + strSearchName.Replace("", "") + ".laz"
							Else
								strTempFolder = Path.GetDirectoryName(CStr(TargetFile)) + "\" + strSearchName.Replace("", "")
								strArchiveFile = Path.GetDirectoryName(CStr(TargetFile)) + "\" + strSearchName.Replace("", "") + ".laz"
							End If
							' The old temp folder is removed together with any files it still
							' holds.
							If Directory.Exists(strTempFolder) Then Directory.Delete(strTempFolder, True)
							Dim objTempDirectory As DirectoryInfo = Directory.CreateDirectory(strTempFolder)
							' From here on, TargetFile is the staged copy inside the temp folder.
							TargetFile = strTempFolder + "\" + strSearchName
						End If
						If UCase(SourceFile) <> UCase(TargetFile) Then
							Dim flgstatus As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
							flg = True
							If flgstatus Then DeleteSourceFile(SourceFile)
						End If
						' Under this EncryptFileFlag value, the staged file is encrypted beside
						' itself, then copied to a ".bakup" file in the chosen folder and deleted.
						' File.Copy here does not overwrite, so an existing ".bakup" raises an
						' error, which is caught below.
						If EncryptFileFlag = "" Then
							System.Threading.Thread.Sleep(5000)
							Dim strEncrypted As String = File_Encryption_Decryption.Cryptography.EncryptFile(CStr(TargetFile), Path.GetDirectoryName(CStr(TargetFile)) + "\")
							msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile + ""
							File.Copy(CStr(TargetFile), strTargetFolder + "\" + strSearchName + ".bakup")
							File.Delete(CStr(TargetFile))
						Else
							msg = "Data Exported Successfully in path = " + strSearchName + "" + TargetFile
							XtraMessageBox.Show(Me, msg, "" + Text)
						End If
					Catch ex As Exception
						' Any failure in the block above only shows a message box. The steps below
						' still run.
						Dim result As MsgBoxResult = MsgBox(ex.Message, MsgBoxStyle.OkOnly)
					End Try
					If ExportType = "" Then
						' strPath is cut from the current TargetFile, which points into the temp
						' folder when the redirect above ran.
						strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
						' The POA file and the sign file are copied only when their check boxes
						' are ticked. Each is deleted from SourcePath only after a successful
						' copy.
						If nchkpoaModified.Checked Then
							SourceFile = SourcePath + strPoaFile
							TargetFile = strPath + strPoaFile
							If UCase(SourceFile) <> UCase(TargetFile) Then
								Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
								flg = True
								If blnCopied Then DeleteSourceFile(SourceFile)
							End If
						End If
						If nchksignmodified.Checked Then
							SourceFile = SourcePath + strSignFile
							TargetFile = strPath + strSignFile
							If UCase(SourceFile) <> UCase(TargetFile) Then
								Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
								If blnCopied Then DeleteSourceFile(SourceFile)
							End If
						End If
						' Every scanned sign file is copied first. The sources are then deleted in
						' a second pass, whatever each copy returned.
						If nchksignmodified.CheckState = CheckState.Checked Then
							strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
							SourceFile = SourcePath + ""
							TargetFile = strPath + ""
							Dim arrSignFiles As ArrayList = ScanFolderFiles("", "", "")
							Logger.WriteLog(LogCategory.Debug, "" + arrSignFiles.Count.ToString)
							For intIndex As Integer = 0 To arrSignFiles.Count - 1
								strFile = arrSignFiles(intIndex).ToString
								SourceFile = SourcePath + strFile
								Logger.WriteLog(LogCategory.Debug, "Exit" & SourceFile)
								TargetFile = strPath + strFile
								Logger.WriteLog(LogCategory.Debug, "" & TargetFile)
								If UCase(SourceFile) <> UCase(TargetFile) Then
									Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
								End If
							Next
							For intIndex As Integer = 0 To arrSignFiles.Count - 1
								strFile = arrSignFiles(intIndex).ToString
								SourceFile = SourcePath + strFile
								DeleteSourceFile(SourceFile)
							Next
							Dim result As DialogResult = XtraMessageBox.Show(Me, "File Exported Successfully in path = " + strPath, "" + Text)
						End If
					Else
						If Not ExportToServer Then
							Dim objMaxValue As Object = Nothing
							' Characters 9 to 16 of the name without ".tab" form the lookup key.
							' For "CERTFILE12345678.tab" that is "12345678". A name shorter than
							' 16 characters makes Substring throw.
							Dim strSql As String = "" + strSearchName.ToString.Replace(".tab", "").Substring(8, 8) + ""
							If SqlEncryptFlag = 1 Then
								RandomToken = CStr(Rnd())
								strSql = strSql + "" + RandomToken
								Logger.WriteLog(LogCategory.Debug, "" + strSql)
								strSql = CommonCryptoEngine.EncryptSql(strSql, "SQL_ENCRYPTION_KEY")
							End If
							' objMaxValue stays Nothing unless the query returns a row. The first
							' row's first named column is trimmed into it.
							Dim dtMax As DataTable = Get_Db_Data(strSql, SqlEncryptFlag)
							If dtMax IsNot Nothing Then
								If dtMax.Rows.Count > 0 Then objMaxValue = Trim(CStr(dtMax.Rows(0)("")))
							End If
							strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
							SourceFile = SourcePath + ""
							TargetFile = strPath + ""
							' strFileKey is everything from the ninth character on. strFilePrefix
							' joins the eight-character key with the padded maximum value.
							Dim strFileKey As String = strSearchName.ToString.Replace(".tab", "").Substring(8)
							Dim strFilePrefix As String = CStr(strSearchName.ToString.Replace(".tab", "").Substring(8, 8) + "" + objMaxValue.PadLeft(8, ""))
							Logger.WriteLog(LogCategory.Debug, strFilePrefix)
							' With the listed role, port and server, the files are downloaded over
							' SFTP. Otherwise they are copied from SourcePath through a folder
							' scan.
							If (UserSettings(16) = "ADMINISTRATOR" Or UserSettings(16) = "" Or UserSettings(16) = "" Or UserSettings(16) = "") And (FtpPort = 23 Or FtpPort = 998 Or FtpPort = 22) And FtpServer.ToUpper.Contains("") Then
								' The host is FtpServer without its first seven characters. Using
								' disposes the client once every download in the block has
								' finished.
								Using objSftp As New SftpClient(FtpServer.Substring(7), Convert.ToInt32(FtpPort), FtpUser.Trim, FtpPassword.Trim)
								objSftp.Connect()
								If UserSettings(16) = "ADMINISTRATOR" Then
									Dim strListSql As String = ""
									If SqlEncryptFlag = 1 Then
										RandomToken = CStr(Rnd())
										strListSql = strListSql + "" + RandomToken
										Logger.WriteLog(LogCategory.Debug, "" + strListSql)
										strListSql = CommonCryptoEngine.EncryptSql(strListSql, "SQL_ENCRYPTION_KEY")
									End If
									' In this role, the database lists the remote file names, and
									' each one is saved under the same name in strPath.
									Dim dtFiles As DataTable = Get_Db_Data(strListSql, SqlEncryptFlag)
									For intRow As Integer = 0 To dtFiles.Rows.Count - 1
										SourceFile = dtFiles.Rows(intRow)("").ToString
										Logger.WriteLog(LogCategory.Debug, "" & SourceFile)
										TargetFile = strPath + SourceFile
										Logger.WriteLog(LogCategory.Debug, "" & TargetFile)
										' A listed name that would resolve outside strPath, for
										' example one with ".." or a rooted path, is skipped.
										' File.Create is never reached for it.
										If IsInsideFolder(strPath, CStr(TargetFile)) Then
											Using fileStream As Stream = File.Create(CStr(TargetFile))
												objSftp.DownloadFile(CStr(SourceFile), fileStream)
											End Using
										End If
									Next
								ElseIf UserSettings(16) = "" Then
									Dim strListSql As String = ""
									If SqlEncryptFlag = 1 Then
										RandomToken = CStr(Rnd())
										strListSql = strListSql + "" + RandomToken
										Logger.WriteLog(LogCategory.Debug, "" + strListSql)
										strListSql = CommonCryptoEngine.EncryptSql(strListSql, "SQL_ENCRYPTION_KEY")
									End If
									Dim dtFiles As DataTable = Get_Db_Data(strListSql, SqlEncryptFlag)
									For intRow As Integer = 0 To dtFiles.Rows.Count - 1
										SourceFile = dtFiles.Rows(intRow)("").ToString
										Logger.WriteLog(LogCategory.Debug, "" & SourceFile)
										TargetFile = strPath + SourceFile
										Logger.WriteLog(LogCategory.Debug, "" & TargetFile)
										If IsInsideFolder(strPath, CStr(TargetFile)) Then
											Using fileStream As Stream = File.Create(CStr(TargetFile))
												objSftp.DownloadFile(CStr(SourceFile), fileStream)
											End Using
										End If
									Next
								Else
									' Other roles build each remote name from strFilePrefix and
									' the 1-based grid row number.
									For intRow As Integer = 0 To grVwMain.RowCount - 1
										Dim strRowNo As String = CStr(intRow + 1)
										SourceFile = strFilePrefix + "" + strRowNo + ""
										Logger.WriteLog(LogCategory.Debug, "" & SourceFile)
										TargetFile = strPath + SourceFile
										Logger.WriteLog(LogCategory.Debug, "" & TargetFile)
										If IsInsideFolder(strPath, CStr(TargetFile)) Then
											Using fileStream As Stream = File.Create(CStr(TargetFile))
												objSftp.DownloadFile(CStr(SourceFile), fileStream)
											End Using
										End If
									Next
								End If
								End Using
							Else
								' The scan key is the first nine characters of strFileKey followed
								' by its last eight. For "123456789XYZ87654321" this gives
								' "12345678987654321". A key shorter than nine characters makes
								' Substring throw.
								Dim strFromKey As String = strFileKey.Substring(0, 9)
								Dim strToKey As String = strFileKey.Substring(strFileKey.Length - 8, 8)
								strFromKey += strToKey
								Dim arrFiles As ArrayList = ScanFolderFiles(strFromKey, "", "")
								Logger.WriteLog(LogCategory.Debug, "")
								For intIndex As Integer = 0 To arrFiles.Count - 1
									strFile = arrFiles(intIndex).ToString
									SourceFile = SourcePath + strFile
									TargetFile = strPath + strFile
									If UCase(SourceFile) <> UCase(TargetFile) Then
										Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
									End If
								Next
								Logger.WriteLog(LogCategory.Debug, "")
								' Sources are deleted in a separate pass after all copies,
								' whatever each copy returned.
								For intIndex As Integer = 0 To arrFiles.Count - 1
									strFile = arrFiles(intIndex).ToString
									SourceFile = SourcePath + strFile
									DeleteSourceFile(SourceFile)
								Next
							End If
							' Every file in the temp folder is archived into the ".laz" file,
							' which is created fresh and overwritten if it exists. The temp folder
							' is then deleted with its contents.
							Dim lstFiles As New List(Of String)
							For Each strEntry As String In Directory.GetFiles(strTempFolder)
								lstFiles.Add(strEntry)
							Next
							Dim objArchive As New Archive
							Dim blnArchived As Boolean = objArchive.AddToArchive(strArchiveFile, lstFiles, Archive.ArchiveAction.Create, Archive.OverWrite.Always, CompressionLevel.Optimal)
							Dim result As DialogResult = XtraMessageBox.Show(Me, "" + strArchiveFile, "" + Text)
							Directory.Delete(strTempFolder, True)
						End If
					End If
					' The grid is refreshed once the SFTP, temp-folder and archive steps have
					' finished.
					RefreshExportGrid()

				Case ""
					With frmMenu
						.Cmdlg.Title = ""
						.Cmdlg.InitialDirectory = ExportPath
						.Cmdlg.FileName = TableName
						.Cmdlg.CheckFileExists = False
						.Cmdlg.CheckPathExists = True
						Dim tmp As DialogResult = .Cmdlg.ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + TableName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					' The main file is copied to the chosen path. After that, every scanned file
					' is copied into the same folder, and each source is deleted only after its
					' own successful copy.
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + TableName + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
					strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
					SourceFile = SourcePath + ""
					TargetFile = strPath + ""
					Dim arrFiles As ArrayList = ScanFolderFiles("", "", "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						TargetFile = strPath + strFile
						If UCase(SourceFile) <> UCase(TargetFile) Then
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
							If blnCopied Then DeleteSourceFile(SourceFile)
						End If
					Next
					XtraMessageBox.Show(Me, "File Exported Successfully in path = " + strPath, "" + Text)

				Case "CKYC Export", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""
					Logger.WriteLog(LogCategory.Debug, "Inside Export Data")
					' The dialog title is the export type itself, and the suggested name is the
					' parsed file name.
					With frmMenu.Cmdlg
						.Title = ExportType
						.InitialDirectory = ExportPath
						.FileName = strSearchName
						.CheckFileExists = False
						.CheckPathExists = True
						Dim tmp As DialogResult = .ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					Logger.WriteLog(LogCategory.Debug, CStr(SourceFile))
					TargetFile = frmMenu.Cmdlg.FileName
					Logger.WriteLog(LogCategory.Debug, CStr(TargetFile))
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Logger.WriteLog(LogCategory.Debug, "")
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						Logger.WriteLog(LogCategory.Debug, "")
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					' When exporting to a server, the CKYC file is produced by ExportCkycFile, and
					' the documents are uploaded one by one. Otherwise the documents are written
					' locally from database bytes.
					If ExportToServer Then
						Dim strCkycIds As String = ""
						If ExportType = "CKYC Export" Then
							If cmbckycoption.Text = "" Then
								' The combo text picks the first argument passed to
								' ExportCkycFile. The returned string is not used.
								Dim strResult As String = ExportCkycFile("", CStr(TargetFile))
							Else
								ExportCkycFile("", CStr(TargetFile))
							End If
							' Without "select all", only rows whose check column equals 1
							' contribute their ids. The first id and later ids are joined with
							' different literal pieces. With "select all", the id list stays
							' empty.
							If Not chkSelectAll.Checked Then
								For intRow As Integer = 0 To grVwMain.RowCount - 1
									If grVwMain.GetRowCellValue(intRow, "") = 1 Then
										If strCkycIds = "" Then
											strCkycIds = strCkycIds & ("" & grVwMain.GetRowCellValue(intRow, "") & "")
										Else
											strCkycIds = strCkycIds & ("" & grVwMain.GetRowCellValue(intRow, "") & "")
										End If
									End If
								Next
							End If
							' The service returns SQL text, not data. Get_Db_Data runs it to get
							' the document rows.
							Dim strDocSql As String = objService.getkradocexportCKYC(CompanyCode, 4, "", "", strCkycIds, "", "", SqlEncryptFlag)
							Dim dtDocs As DataTable = Get_Db_Data(strDocSql, SqlEncryptFlag)
							Logger.WriteLog(LogCategory.Debug, "")
							' The save dialog opens once per document, so the user confirms a
							' target path for each one before it is uploaded.
							For intRow As Integer = 0 To dtDocs.Rows.Count - 1
								Dim dtToday As DateTime = DateTime.Today
								Dim strRemotePath As String = dtToday.ToString("")
								Dim strDocId As String = dtDocs.Rows(intRow)("").ToString.Trim
								Dim strDocName As String = dtDocs.Rows(intRow)("").ToString.Trim
								SourceFile = SourcePath + "" + strDocName
								With frmMenu.Cmdlg
									.Title = ExportType
									.InitialDirectory = ExportPath
									.FileName = strDocName
									.CheckFileExists = False
									.CheckPathExists = True
									Dim tmp As DialogResult = .ShowDialog
								End With
								TargetFile = frmMenu.Cmdlg.FileName
								Dim blnUploaded As Boolean = UploadToServer(CStr(TargetFile), Nothing, Nothing, Nothing, CInt(FtpPort), "", True)
								' A new SFTP client is created for each document and disposed at
								' the end of the pass. The dated folder tree is created only when
								' its root is missing.
								Dim objSftp As New SftpClient(CkycSftpHost, Convert.ToInt32(CkycSftpPort), CkycSftpUser, CkycSftpPassword)
								objSftp.Connect()
								If objSftp.IsConnected Then
									' The date string is parsed back into a date and reformatted,
									' so the remote folder name uses the second format.
									dtToday = CDate(strRemotePath.ToString)
									strRemotePath = dtToday.ToString("")
									If Not objSftp.Exists(strRemotePath) Then
										objSftp.CreateDirectory(strRemotePath)
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
										objSftp.CreateDirectory(strRemotePath + "")
									End If
									strRemotePath = strRemotePath + "" + Path.GetFileName(CStr(TargetFile))
									' The local file is streamed to the dated remote path under
									' its own file name.
									Using fileStream As Stream = File.OpenRead(CStr(TargetFile))
										objSftp.UploadFile(fileStream, strRemotePath)
									End Using
								End If
								objSftp.Dispose()
								strRemotePath = ""
							Next
						ElseIf ExportType = "" Then
							ExportCkycFile("", CStr(TargetFile))
						End If
					Else
						msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
						Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
						Dim strSplitPath As String = ""
						' Under this SplitFileFlag value, the split folder is built from the
						' target's folder and a leading part of the chosen file name.
						' SplitExportFile then receives it with the full target path and the file
						' name.
						If SplitFileFlag = "" Then
							If ExportType = "CKYC Export" Then
								strSplitPath = TargetFile.ToString.Replace(CStr("\" & strFile), "") + "" + strFile.ToString.Substring(0, strFile.ToString.IndexOf(""))
							ElseIf ExportType = "" Then
								strSplitPath = TargetFile.ToString.Replace(CStr("\" & strFile), "") + "" + strFile.ToString.Substring(0, strFile.ToString.IndexOf(""))
							ElseIf ExportType = "" Then
								strSplitPath = TargetFile.ToString.Replace(CStr("\" & strFile), "") + "" + strFile.ToString.Substring(0, strFile.ToString.IndexOf(""))
							End If
							If ExportType = "CKYC Export" Or ExportType = "" Or ExportType = "" Then SplitExportFile(strSplitPath, CStr(TargetFile), CStr(strFile))
						ElseIf ExportType = "CKYC Export" Then
							Dim dtDocs As New DataTable
							Dim strDocNo As String = ""
							Dim strDocSql As String = ""
							Dim strDocId As String = ""
							Dim strDocName As String = ""
							' The combo text picks query mode 3 or 2. Both modes receive the same
							' five parameter values.
							If cmbckycoption.Text = "" Then
								strDocSql = objService.getkradocexport(CompanyCode, 3, "", ParamValue1, ParamValue2, ParamValue3, ParamValue4, ParamValue5, SqlEncryptFlag)
							Else
								strDocSql = objService.getkradocexport(CompanyCode, 2, "", ParamValue1, ParamValue2, ParamValue3, ParamValue4, ParamValue5, SqlEncryptFlag)
							End If
							dtDocs = Get_Db_Data(strDocSql, SqlEncryptFlag)
							Logger.WriteLog(LogCategory.Debug, "")
							For intRow As Integer = 0 To dtDocs.Rows.Count - 1
								strDocNo = CStr(dtDocs.Rows(intRow)(""))
								strDocId = dtDocs.Rows(intRow)("").ToString.Trim
								strDocName = dtDocs.Rows(intRow)("").ToString.Trim
								' The document column must hold a byte array, otherwise CType
								' throws. Only documents whose upper-cased name contains the
								' literal are written.
								Dim bytDocument As Byte() = CType(dtDocs.Rows(intRow)(""), Byte())
								If UCase(strDocName).Contains("") Then
									Dim strDocFolder As String = Path.GetDirectoryName(CStr(TargetFile)) + "\"
									Dim strDocPath As String = strDocFolder + "\" + strDocNo + ""
									' The file is named from the document number and lies under
									' the target's folder. A path that resolves outside that
									' folder is not written.
									If IsInsideFolder(strDocFolder, strDocPath) Then
										' Create truncates an existing file, as the branch below
										' does.
										Dim fsDocument As FileStream = New FileStream(strDocPath, FileMode.Create, FileAccess.ReadWrite)
										' The Finally block closes the stream even when Write
										' throws, so the file handle is released.
										Try
											fsDocument.Write(bytDocument, 0, bytDocument.Length)
										Finally
											fsDocument.Close()
										End Try
										fsDocument = Nothing
									End If
								End If
							Next
						Else
							Dim dtDocs As New DataTable
							Dim strDocNo As String = ""
							' Mode 1 is used with fixed arguments. Here the file keeps the
							' document's own name instead of its number.
							Dim strDocSql As String = objService.getkradocexport(CompanyCode, 1, "", "", CStr(0), "", "", "", SqlEncryptFlag)
							dtDocs = Get_Db_Data(strDocSql, SqlEncryptFlag)
							Logger.WriteLog(LogCategory.Debug, "" + strDocSql)
							Dim strDocId As String = ""
							Dim strDocName As String = ""
							For intRow As Integer = 0 To dtDocs.Rows.Count - 1
								strDocNo = CStr(dtDocs.Rows(intRow)(""))
								strDocId = dtDocs.Rows(intRow)("").ToString.Trim
								strDocName = dtDocs.Rows(intRow)("").ToString.Trim
								Dim bytDocument As Byte() = CType(dtDocs.Rows(intRow)(""), Byte())
								If UCase(strDocName).Contains("") Then
									Dim strDocFolder As String = Path.GetDirectoryName(CStr(TargetFile)) + "\"
									Dim strDocPath As String = strDocFolder + strDocName
									If IsInsideFolder(strDocFolder, strDocPath) Then
										Dim fsDocument As FileStream = New FileStream(strDocPath, FileMode.Create, FileAccess.Write)
										fsDocument.Write(bytDocument, 0, bytDocument.Length)
										fsDocument.Close()
										fsDocument = Nothing
									End If
								End If
							Next
						End If
					End If
					' For this type and combo choice, ProcessCkycFile post-processes the exported
					' file. The searched file is then copied next to it and its source removed
					' after a successful copy.
					If ExportType = "" And (cmbckycoption.Text.Trim = "" Or cmbckycoption.Text.Trim = "") Then
						Dim strCkycPath As String = ""
						strCkycPath = TargetFile.ToString.Replace(CStr("\" & strFile), "") + "\" + strFile.ToString.Substring(0, strFile.ToString.IndexOf(""))
						ProcessCkycFile(strCkycPath, CStr(TargetFile), CStr(strFile), cmbckycoption.Text.Trim)
						SourceFile = SourcePath + "" + strSearchName
						strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
						TargetFile = strPath + "" + strSearchName
						If UCase(SourceFile) <> UCase(TargetFile) Then
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
							If blnCopied Then DeleteSourceFile(SourceFile)
							flg = True
						End If
					End If

				' Two files go to the same chosen path: the table file first, then the uniquely
				' named one. Each source is deleted only after its own successful copy.
				Case "EXPORT TO EXCEL"
					With frmMenu.Cmdlg
						.Title = ExportType
						.InitialDirectory = ExportPath
						.FileName = ""
						.CheckFileExists = False
						.CheckPathExists = True
						Dim tmp As DialogResult = .ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + TableName
					TargetFile = frmMenu.Cmdlg.FileName + ""
					If strFile = "" Then Exit Sub
					' This pair of copies runs only when source and target paths differ, so a file
					' is never deleted right after being copied onto itself.
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
					SourceFile = SourcePath + strGenerateUniqueName
					TargetFile = frmMenu.Cmdlg.FileName + ""
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					XtraMessageBox.Show(Me, msg, "" + Text)

				Case ""
					With frmMenu.Cmdlg
						.Title = ExportType
						.InitialDirectory = ExportPath
						.FileName = strSearchName
						.CheckFileExists = False
						.CheckPathExists = True
						Dim tmp As DialogResult = .ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
					strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
					' Every scanned file is copied into the chosen folder first. The sources are
					' then deleted in a second pass, whatever each copy returned.
					Dim arrFiles As ArrayList = ScanFolderFiles("", "", "")
					Logger.WriteLog(LogCategory.Debug, "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						TargetFile = strPath + strFile
						If UCase(SourceFile) <> UCase(TargetFile) Then
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						End If
					Next
					Logger.WriteLog(LogCategory.Debug, "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						Dim blnDeleted As Boolean = DeleteSourceFile(SourceFile)
					Next
					' Cuts off the last eight characters of the name without ".tab". A name
					' shorter than eight characters makes Substring throw.
					Dim strKey As String = strSearchName.ToString.Replace(".tab", "")
					Dim strKeySuffix As String = strKey.ToString.Substring(strKey.Length - 8)

				Case ""
					With frmMenu.Cmdlg
						.Title = ExportType
						' This arm starts in CertExportPath and copies only the single named file.
						.InitialDirectory = CertExportPath
						.FileName = strSearchName
						.CheckFileExists = False
						.CheckPathExists = True
						Dim tmp As DialogResult = .ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					TargetFile = frmMenu.Cmdlg.FileName + ""
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)

				Case ""
					With frmMenu.Cmdlg
						.Title = ExportType
						.InitialDirectory = ExportPath
						.FileName = strSearchName
						.CheckFileExists = False
						.CheckPathExists = True
						' The bar items are late-bound through Object. Any item that passes the
						' first caption test is shown, unless its caption matches the second
						' literal, which hides it. An item without Item.Caption raises an error at
						' run time.
						For Each objItem As Object In BarManagerExpData.Items
							If Not (objItem.Item.Caption = "") Then
								If objItem.Item.Caption = "" Then
									objItem.Visible = False
								Else
									objItem.Visible = True
								End If
							End If
						Next
						' The dialog result is discarded here too. Only an empty FileName or
						' SafeFileName ends the export.
						.ShowDialog()
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
					strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
					' Every scanned file is copied into the chosen folder. The sources are deleted
					' in a later pass, whatever each copy returned.
					Dim arrFiles As ArrayList = ScanFolderFiles("", "", "")
					Logger.WriteLog(LogCategory.Debug, "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						TargetFile = strPath + strFile
						If UCase(SourceFile) <> UCase(TargetFile) Then
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						End If
					Next
					Logger.WriteLog(LogCategory.Debug, "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						Dim blnDeleted As Boolean = DeleteSourceFile(SourceFile)
					Next

				Case ""
					With frmMenu.Cmdlg
						.Title = ExportType
						.InitialDirectory = ExportPath
						.FileName = strSearchName
						.CheckFileExists = False
						.CheckPathExists = True
						' Same toolbar handling as the previous arm: items are shown or hidden by
						' caption before the dialog opens.
						For Each objItem As Object In BarManagerExpData.Items
							If Not (objItem.Item.Caption = "") Then
								If objItem.Item.Caption = "" Then
									objItem.Visible = False
								Else
									objItem.Visible = True
								End If
							End If
						Next
						Dim tmp As DialogResult = .ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
					strPath = Mid(TargetFile, 1, Len(TargetFile) - Len(strFile))
					' The folder copy and the two-pass delete work as in the previous arm.
					Dim arrFiles As ArrayList = ScanFolderFiles("", "", "")
					Logger.WriteLog(LogCategory.Debug, "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						TargetFile = strPath + strFile
						If UCase(SourceFile) <> UCase(TargetFile) Then
							Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						End If
					Next
					Logger.WriteLog(LogCategory.Debug, "")
					For intIndex As Integer = 0 To arrFiles.Count - 1
						strFile = arrFiles(intIndex).ToString
						SourceFile = SourcePath + strFile
						Dim blnDeleted As Boolean = DeleteSourceFile(SourceFile)
					Next

				Case ""
					With frmMenu.Cmdlg
						.Title = ExportType
						.InitialDirectory = ExportPath
						.FileName = strSearchName
						.CheckFileExists = False
						.CheckPathExists = True
						' Same caption-based toolbar handling before the dialog opens. This arm
						' copies only the single named file.
						For Each objItem As Object In BarManagerExpData.Items
							If Not (objItem.Item.Caption = "") Then
								If objItem.Item.Caption = "" Then
									objItem.Visible = False
								Else
									objItem.Visible = True
								End If
							End If
						Next
						Dim tmp As DialogResult = .ShowDialog
					End With
					If frmMenu.Cmdlg.FileName = "" Then Exit Sub
					strFile = frmMenu.Cmdlg.SafeFileName
					SourceFile = SourcePath + strSearchName
					TargetFile = frmMenu.Cmdlg.FileName
					If strFile = "" Then Exit Sub
					If UCase(SourceFile) <> UCase(TargetFile) Then
						Dim blnCopied As Boolean = Encrypt_Decrypt(SourceFile, TargetFile)
						If blnCopied Then DeleteSourceFile(SourceFile)
						flg = True
					End If
					msg = "Data Exported Successfully in path = " + SourceFile + "" + TargetFile
					Dim userChoice As DialogResult = XtraMessageBox.Show(Me, msg, "" + Text)
			End Select
			' Clears the grid after an export arm runs to its end. Paths that leave through Exit
			' Sub keep the grid's data.
			grConMain.DataSource = Nothing
		End If
	End Sub

	''' <summary>
	''' Returns True when strFile resolves to a path under strFolder. Because both sides go through
	''' GetFullPath, ".." segments are resolved before the prefix test.
	''' </summary>
	Private Function IsInsideFolder(ByVal strFolder As String, ByVal strFile As String) As Boolean
		' An empty or Nothing folder stands for the current directory.
		Dim strBase As String = Path.GetFullPath(If(String.IsNullOrEmpty(strFolder), ".", strFolder))
		' The trailing separator stops a sibling folder from matching by prefix. For example,
		' "C:\Exp\" does not prefix "C:\Export\a.txt", which it would without the separator.
		If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then strBase += Path.DirectorySeparatorChar
		' The comparison is ordinal and ignores case, matching how Windows treats path case.
		Return Path.GetFullPath(strFile).StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
	End Function

End Class
