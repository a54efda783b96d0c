' Runs one account auto-process for an auto ID against a remote service, then imports the file it
' returns. The BO_ID and its Type_Format come from two import/export lookups. A chain of SHA-256
' hashes and signatures gets an authorization token, which prefixes the process request and the
' download request. The download is polled, the returned zip is saved and unpacked under
' pGlobalSavePath, and one extracted file goes to PKG_IMPORT.AUTO_PROCESS_ACCOUNT. Every outcome
' comes back as a message string, and the dataset and message are kept in rBo_frmAutoProcessLog
' and rBo_checkreloadlog.
Option Compare Text
Imports System.IO
Imports System.Threading
Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR

Partial Public Class frmAutoProcessAccount
	Inherits DevExpress.XtraEditors.XtraForm

	''' <summary>
	''' Remote endpoints for the process, download and authentication calls, all read by
	''' BO_AutoProcess_Account.
	''' </summary>
	Private pUrlAutoProcess As String
	Private pUrlDownload As String
	''' <summary>
	''' Credentials used to build signatures; pPassword and pSecretKey feed GetSignature.
	''' </summary>
	Private pUserID As String
	Private pPassword As String
	Private pSecretKey As String
	Private pUrlAuthen As String
	Private vclsImportExport As clsImportExport

	''' <summary>
	''' Returns the stored procedure's message on success, or an error text at whichever step stops.
	''' The incoming vBo_AutoID is replaced by the looked-up value.
	''' </summary>
	Private Function BO_AutoProcess_Account(ByVal vBo_AutoID As String, ByVal AutoID As String) As String
		Try
			' Lookup mode 1 by AutoID; an empty result makes Rows(0) throw, and the outer Catch
			' returns that message.
			Dim vResponseAutoID As String = vclsImportExport.getImportcdslResponse(pGlobalProvider, 1, AutoID, "", pGlobalLoginUserFullName)
			Dim vTb_AutoID As DataTable = Common_Utils.LoadDatatableFromString(vResponseAutoID, pGlobalLoginUserFullName)
			vBo_AutoID = vTb_AutoID.Rows(0)("BO_ID").ToString
			Logger.WriteLog(LogCategory.Information, "BO_ID ไม่ถูกต้อง: " & vBo_AutoID)

			If vBo_AutoID = String.Empty Then
				Return "BO_ID ไม่ถูกต้อง"
			End If
			Dim vResponse_Auto_Detail As String = String.Empty
			Dim tb_Auto_Detail As New DataTable
			Dim vBO_Auto_Detail As String = String.Empty
			Dim vResponse As String = String.Empty
			' Removes each adjacent pair of vbsep separators from the BO_ID before it goes into
			' the download signature.
			Dim vRunBO_ID As String = vBo_AutoID.Replace(vbsep & vbsep, "")

			' Lookup mode 2 by BO_ID; with no rows Type_Format stays empty.
			vResponse_Auto_Detail = vclsImportExport.getImportcdslResponse(pGlobalProvider, 2, "", vBo_AutoID, pGlobalLoginUserFullName)
			tb_Auto_Detail = Common_Utils.LoadDatatableFromString(vResponse_Auto_Detail, pGlobalLoginUserFullName)

			If Not tb_Auto_Detail Is Nothing Then
				If tb_Auto_Detail.Rows.Count > 0 Then
					vBO_Auto_Detail = tb_Auto_Detail.Rows(0)("Type_Format").ToString.Trim
				End If
			End If

			Dim vToken = "YOUR_ACCESS_TOKEN"
			Dim vSignature As String = String.Empty
			Dim vtokenBackend As String = GetSignature(pPassword, pSecretKey)

			' For AutoID "15", user "U1" and backend token "k", the string is "T15EU1SkZ"; it is
			' sent alongside its hashed, signed form.
			Dim vSignatureString As String = "T" & AutoID & "E" & pUserID & "S" & vtokenBackend & "Z"
			Dim vSignatureHash As String = SHA256Encode(vSignatureString) 'Sha256 Hash
			Dim vSigTokenBackEnd As String = GetSignature(vSignatureHash, pSecretKey)
			Dim vRequest As String = vSigTokenBackEnd
			vResponse = "[" & CallUrl(pUrlAuthen, "", vSignatureString, pGlobalMethod_AuthenToken, vRequest) & "]"
			Logger.WriteLog(LogCategory.Information, "รายละเอียดข้อความ Token: " & vResponse)

			Dim vTb_Authen As DataTable = New DataTable
			vTb_Authen = Common_Utils.LoadDatatableFromString(vResponse)
			Dim vErrorMessage As String = String.Empty
			''*กรณีตรวจสอบ token ไม่ผ่าน
			If vTb_Authen.Columns.Contains("Error") Then
				' "00000" means the token check passed, and the AUTHORIZATION value prefixes both
				' later requests.
				If UCase(vTb_Authen.Rows(0)("Error").ToString.Trim) = "00000" Then
					'ถ้า Token ผ่าน
					vSignature = vTb_Authen.Rows(0)("AUTHORIZATION").ToString
				Else
					vErrorMessage = vTb_Authen.Rows(0)("Error_Message").ToString
					Logger.WriteLog(LogCategory.Information, "รายละเอียดข้อความ Error ถอดรหัส: " & vErrorMessage)
					' The error text is logged and returned as the result.
					Return vErrorMessage
				End If
			Else
				Return "รายละเอียดข้อความ Error ถอดรหัส: " & vResponse
			End If

			'---ยิง Request ไปที่ Token
			Dim vErrorMessage_Auto_Process As String = String.Empty
			' For Type_Format "X1" this gives "TX1E"; an empty format gives "TE".
			Dim vSignatureString_Auto_Process As String = "T" & vBO_Auto_Detail & "E"
			Dim vSignatureHash_Auto_Process As String = SHA256Encode(vSignatureString_Auto_Process) 'Sha256 Hash
			Dim vSigTokenBackEnd_Auto_Process As String = GetSignature(vSignatureHash_Auto_Process, pSecretKey)
			vRequest = vSignature & vbsep & vSigTokenBackEnd_Auto_Process
			vResponse = "[" & CallUrl(pUrlAutoProcess, "", vSignatureString_Auto_Process, pGlobalMethod_Processauto, vRequest) & "]"

			Dim vTb_Auto_Process As DataTable = New DataTable
			vTb_Auto_Process = Common_Utils.LoadDatatableFromString(vResponse)
			' Only a FAIL reply that has a Message column stops here; a FAIL reply without one
			' continues to the download.
			If UCase(vTb_Auto_Process.Rows(0)("Status").ToString.Trim) = "FAIL" Then
				If vTb_Auto_Process.Columns.Contains("Message") Then
					vErrorMessage_Auto_Process = vTb_Auto_Process.Rows(0)("Message").ToString.Trim
					Return vErrorMessage_Auto_Process
				End If
			End If

			Dim vSignatureString_Download As String = "D" & vToken & "B" & vRunBO_ID.Replace(vbsep & vbsep, "") & "X" & "Z"
			Dim vSignatureHash_Download As String = SHA256Encode(vSignatureString_Download) 'Sha256 Hash
			Dim vSigTokenBackEnd_Download As String = GetSignature(vSignatureHash_Download, pSecretKey)
			vRequest = vSignature & vbsep & vSigTokenBackEnd_Download
			Dim vRetry As Integer = 0
			Dim vComplete As Boolean = False
			Dim vTb_Download As DataTable = New DataTable
			' Each WAIT reply sleeps 5 seconds. After the third WAIT the loop ends, so there are
			' at most three calls, and any other status ends it at once.
			Do
				Dim vResponse_Download As String = "[" & CallUrl(pUrlDownload, "", vSignatureString_Download, pGlobalMethod_Processauto, vRequest) & "]"
				vTb_Download = Common_Utils.LoadDatatableFromString(vResponse_Download)
				' Option Compare Text makes these status comparisons case-insensitive.
				If vTb_Download.Rows(0)("Status").ToString.Trim = "WAIT" Then
					Thread.Sleep(5000)
					vRetry += 1
				Else
					vComplete = True
				End If
			Loop Until vComplete OrElse vRetry >= 3

			If vTb_Download.Rows(0)("Status").ToString.Trim = "SUCCESS" Then
				Dim vFileData As String = vTb_Download.Rows(0)("FileData").ToString
				Dim vFileBytes As Byte() = Convert.FromBase64String(vFileData)
				Dim vFileName As String = vTb_Download.Rows(0)("FileName").ToString
				Dim vFolder As String = pGlobalSavePath & "\AutoProcess"
				If Not Directory.Exists(vFolder) Then
					Dim vFolderInfo As DirectoryInfo = Directory.CreateDirectory(vFolder)
				End If
				Dim vZipPath As String = vFolder & "\" & vFileName
				Dim vExtractPath As String = vFolder & "\" & Path.GetFileNameWithoutExtension(vFileName.Replace(vbsep & vbsep, ""))
				' Rejects names that resolve outside the folder, such as "..\x.zip".
				If Not IsPathInsideFolder(vFolder, vZipPath) OrElse Not IsPathInsideFolder(vFolder, vExtractPath) Then
					Return "ชื่อไฟล์ไม่ถูกต้อง"
				End If
				File.WriteAllBytes(vZipPath, vFileBytes)
				If Not Directory.Exists(vExtractPath) Then
					Dim vExtractInfo As DirectoryInfo = Directory.CreateDirectory(vExtractPath)
				End If
				Logger.WriteLog(LogCategory.Information, "Zip File: " & vZipPath)
				Logger.WriteLog(LogCategory.Information, "Extract Path: " & vExtractPath)
				Dim vArchive As New Archive
				Dim vUnZip As Boolean = vArchive.UnZipToDirectory(vZipPath, vExtractPath, Archive.OverWrite.IfNewer)
				vArchive = Nothing
				Dim vFiles As String() = Directory.GetFiles(vExtractPath, "*.*")
				Dim vImportFileName As String = String.Empty
				Dim vImportFilePath As String = String.Empty
				Dim vBatchSize As Integer = 3
				Dim vIndex As Integer = 0
				' Only prints the names in groups of three. Afterwards vImportFileName holds the
				' last file returned by GetFiles.
				While vIndex < vFiles.Length
					Dim vBatch As String() = vFiles.Skip(vIndex).Take(vBatchSize).ToArray()
					For Each vFile As String In vBatch
						vImportFileName = Path.GetFileName(vFile)
						vImportFilePath = vFile
						Console.WriteLine("File Name: " & vImportFileName)
						Console.WriteLine("File Path: " & vImportFilePath)
					Next
					vIndex += vBatchSize
				End While
				vImportFilePath = vExtractPath & "\" & vImportFileName
				' An empty extract folder leaves the name empty, so this checks the folder path
				' plus "\" and returns the not-found message.
				If Not File.Exists(vImportFilePath) Then
					Return "ไม่พบไฟล์นำเข้า"
				End If
				If Not CheckImportFile(vExtractPath, vImportFileName) Then
					Return "รูปแบบไฟล์นำเข้าไม่ถูกต้อง"
				End If
				Dim vParameter As New ArrayList
				Dim vSql As New ArrayList
				Dim vDataSet As New DataSet
				Dim vMessage As String = String.Empty
				Dim vSqlText As String = String.Empty
				' A non-numeric AutoID throws here, outside the inner Try, and is returned by the
				' outer Catch.
				Dim vAutoID As Integer = Convert.ToInt32(AutoID)
				vSqlText = vclsImportExport.setImportgriddata(pGlobalProvider, 9)
				' The first entry names the process, and the rest are NAME=value pairs.
				With vParameter
					.Add("P_PROCESS")
					.Add("P_AUTO_ID=" & vAutoID)
					.Add("P_FILE_NAME=" & vImportFileName)
					.Add("P_USER=" & pGlobalUserName)
				End With
				vSql.Add(vSqlText & " ")
				Try
					' Only for the login name ADMIN, matched case-insensitively, a random tag is
					' appended and the SQL text is encrypted.
					If pGlobalLoginUserFullName = "ADMIN" Then
						pGlobalSqlTag = CStr(Rnd())
						vSql(0) &= "|" & pGlobalSqlTag
						Logger.WriteLog(LogCategory.Information, "SQL: " & vSql(0))
						vSql(0) = CommonCryptoEngine.EncryptSql(vSql(0), "YOUR_SQL_KEY")
						Logger.WriteLog(LogCategory.Information, "SQL Encrypt: " & vSql(0))
					End If
					vDataSet = GetDataSetProcedure("PKG_IMPORT.AUTO_PROCESS_ACCOUNT", vParameter, 1, vSql, vMessage)
					Logger.WriteLog(LogCategory.Information, "Check Reload Log: " & rBo_checkreloadlog)
					Logger.WriteLog(LogCategory.Information, "Message: " & vMessage)
					rBo_frmAutoProcessLog = vDataSet
					rBo_checkreloadlog = vMessage
					Return vMessage
				Catch ex As Exception
					Return ex.Message
				End Try
			End If
			' Needs a Message column; without one the exception text is returned instead.
			vErrorMessage_Auto_Process = vTb_Download.Rows(0)("Message").ToString.Trim
			Return vErrorMessage_Auto_Process

		Catch ex As Exception
			Return ex.Message
		End Try
	End Function

	''' <summary>
	''' Both paths are made absolute, and the base gets exactly one trailing separator. So
	''' "C:\s\AutoProcess2\a.zip" does not count as inside "C:\s\AutoProcess", and the folder itself
	''' without a trailing separator does not match either. The comparison ignores case.
	''' </summary>
	Private Shared Function IsPathInsideFolder(ByVal vFolderPath As String, ByVal vTargetPath As String) As Boolean
		Dim vBase As String = Path.GetFullPath(vFolderPath).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
		Dim vTarget As String = Path.GetFullPath(vTargetPath)
		Return vTarget.StartsWith(vBase, StringComparison.OrdinalIgnoreCase)
	End Function

End Class
