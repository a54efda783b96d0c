' Exports rows selected in the grid, by uploading each client's KYC record through an export call
' or by writing a dated pipe-delimited text file of the tagged rows. It also rebinds the code
' lookup editor to the chosen PAN option. The "tag" column, toggled by clicking, marks rows for
' the text file, while the KYC upload walks every grid row. mcExportType chooses the branch in the
' file export, the lookup binding and the code validation. Option Compare Text makes every string
' comparison here case-insensitive, so "client" matches "Client".
Option Compare Text

Imports TORVEDOR
Imports System.Net.Mail
Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraCharts
Imports CCMService.Common
Imports DevExpress.Utils
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.Web
Imports System.ComponentModel
Imports System.Text
Imports DevExpress.CodeParser

Partial Public Class frmexpdata
	Inherits DevExpress.XtraEditors.XtraForm

	Dim mcExportType As String
	''' <summary>
	''' Appended verbatim right after an existing WHERE condition in ledpcode_Validating, so it must
	''' be empty or begin with a connector such as AND.
	''' </summary>
	Dim mcSqlCondition As String
	Dim mcDataFileName As String
	''' <summary>
	''' Set only by ledpcode_Validating, from the first row its lookup returns.
	''' </summary>
	Dim mnCcmCode As Integer
	Dim mcDatedFileName As String
	Dim mcAccountFilePath As String
	''' <summary>
	''' Reused as a per-row buffer by both export branches and reset before each row.
	''' </summary>
	Dim mcFileLine As String
	Dim moImportExportQueries As TORVEDOR.clsImportExport

#Region "CKYC Function"
	''' <summary>
	''' Posts the whole file at fileLocation and returns an empty string when the service reports
	''' status "0000"; otherwise it returns the service's status description.
	''' </summary>
	Private Function ClientMaintenance(ByVal fileLocation As Object, ByVal bcPrefix As Object) As String
		Dim sauthorisation As String = String.Concat("Basic ", "<api-credentials>")
		Dim scontenttype As String = "application/x-www-form-urlencoded"
		Dim xorgid As String = "<org-id>"
		' Invariant culture keeps the day/month/year form and the colons whatever the machine
		' locale is.
		Dim xcreatedandTime As String = Now.ToString("dd/MM/yyyy_HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
		Dim ssecurepath As String = "https://testeaadhaar.cvlkra.com/eaadhaar/eaadhaar/v1/clientMaintenance" '--- HTTPS ---'
		Dim sstagingpath As String = "https://stagingkyc.cvlkra.com/eaadhaar/eaadhaar/v1/clientMaintenance"
		Dim errorMessage As String = String.Empty
		' This sets the protocols for the whole process, so every later connection from the
		' application is affected, not just this call.
		System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 _
												   Or System.Net.SecurityProtocolType.Tls13

		Dim spath As String
		Dim sstagingenv As String = ""
		' A normal run uses ssecurepath with an empty xstagingenv header, while a run under a
		' debugger uses the staging URL and sends "Y".
		If System.Diagnostics.Debugger.IsAttached = False Then
			spath = ssecurepath
		Else
			spath = sstagingpath
			sstagingenv = "Y"
		End If
		Dim client As New WebClient()
		client.Headers.Add("content-type", scontenttype)
		client.Headers.Add("authorization", sauthorisation)
		client.Headers.Add("xorgid", xorgid)
		client.Headers.Add("xstagingenv", sstagingenv)
		client.Headers.Add("xcreatedandTime", xcreatedandTime)
		' bcPrefix is appended right after "xapplDtl=BRIMELIN_BC", so it becomes part of that
		' value. The body is the whole file as Base64, which is about 4/3 of the file size (a
		' 3000-byte file becomes 4000 characters). A non-success HTTP status throws here.
		Dim result As String = client.UploadString(String.Concat(spath, "?xsourceSys=BRIMELIN&xsequence=000001&xserviceProfileID=BRIMELIN_bULKCONSENT&xapplDtl=BRIMELIN_BC") & bcPrefix, "POST", Convert.ToBase64String(File.ReadAllBytes(CStr(fileLocation))))
		Dim serializer As New JavaScriptSerializer()
		' A response that is not valid JSON makes Deserialize throw, so the caller gets an
		' exception instead of an error string.
		Dim obj As ClientMaintenanceResponse = serializer.Deserialize(Of ClientMaintenanceResponse)(result)
		CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQL, "Exp Data In KYC Request Response" & obj.ToString)
		If obj.StatusCode <> "0000" Then errorMessage = obj.StatusDescription
		Return errorMessage
	End Function
	''' <summary>
	''' Processes each grid row in turn, tagged or not, and shows a summary dialog at the end. The
	''' returned string is always empty, and per-client results reach the user only through that
	''' dialog.
	''' </summary>
	Private Function uploadMultipleClientsKYC() As String
		Dim result As String = String.Empty


		Dim clientCodes As String = ""
		Try

			Dim flagStatus As Integer = 0
			Dim flagDesc As String = ""
			Dim dtResultSet As New DataTable()
			Dim cVoccode As String = ""
			Dim objAPIAF As New frmAutoProcessAccount
			' Must run before the loop so the export calls below use the configured API settings.
			objAPIAF.setAPISetting()

			Dim ICCLFinalStatus As String = ""
			Dim ICCLFinalStatusMessage As String = ""
			Dim dtICCLFinalStatus As New DataTable

			With dtICCLFinalStatus
				.Columns.Add("clientCode", GetType(System.String))
				.Columns.Add("ICCLFinalStatus", GetType(System.String))
				.Columns.Add("ICCLFinalStatusMessage", GetType(System.String))
			End With

			WaitForm.Instance("waitFromLoad", Me) = True

			If grVwMain.RowCount > 0 Then
				For i As Integer = 0 To grVwMain.RowCount - 1

					clientCodes = grVwMain.GetRowCellValue(i, "drpcode").ToString().Trim
					' Query type 4 fetches this client's stored flag and error description. Type
					' 5, in insertAPIFlag, records the flag.
					cVoccode = moImportExportQueries.setexportAPIupload(bindclientdetails, 4, "", "", "", "", "", clientCodes, M_userID)
					dtResultSet = GetDataTable(cVoccode, M_userID)
					' With no rows, flagStatus and flagDesc keep the values set here for this client.
					flagStatus = 0
					flagDesc = ""
					If dtResultSet.Rows.Count > 0 Then
						' Only the first row is read when the query returns several.
						flagStatus = dtResultSet.Rows(0).Item("ccmaf_flag")
						flagDesc = dtResultSet.Rows(0).Item("act_errordesc")
					End If

					' Item1 is the success flag and Item2 the failure message. A Nothing result
					' means no outcome was returned.
					Dim tResultSet = objAPIAF.AutoExportNSDL(eAadhaarPOIVerificationResultSync, clientCodes, flagStatus, flagDesc, True)
					If tResultSet IsNot Nothing Then
						ICCLFinalStatus = IIf(tResultSet.Item1, "Updated", "Failed")
						ICCLFinalStatusMessage = IIf(tResultSet.Item1, "", tResultSet.Item2)

						If tResultSet.Item1 = False Then
							'flag update
							insertAPIFlag(clientCodes)
						End If
						' Only clients with a returned outcome appear in the summary. A client
						' whose call returned Nothing is flagged but not listed.
						dtICCLFinalStatus.Rows.Add(clientCodes, ICCLFinalStatus, ICCLFinalStatusMessage)
					Else
						insertAPIFlag(clientCodes)
						'flag update
					End If
				Next
			End If

			' Closed before the dialog opens so the wait form does not sit over it.
			WaitForm.Instance("waitFromLoad", Nothing) = False
			Dim objFrDisplayGrid As New frmdisplaygrid()
			objFrDisplayGrid.Text = "KYC Status : "
			objFrDisplayGrid.grConClient.DataSource = dtICCLFinalStatus
			objFrDisplayGrid.StartPosition = FormStartPosition.CenterParent
			Dim lRes As Windows.Forms.DialogResult = objFrDisplayGrid.ShowDialog(Me)

		Catch ex As Exception
			' One exception stops the remaining rows. The client being processed at that moment is
			' flagged, and if the failure came before the first row, clientCodes is still empty
			' and insertAPIFlag does nothing.
			WaitForm.Instance("waitFromLoad", Nothing) = False
			insertAPIFlag(clientCodes)
			CatchException(ex, Nothing)
		End Try
		Return result
	End Function
	''' <summary>
	''' Does nothing for an empty code. A database failure is reported through CatchException and
	''' not rethrown, so callers carry on.
	''' </summary>
	Private Sub insertAPIFlag(clientCode As String)
		If clientCode <> String.Empty Then
			Dim query As String = String.Empty
			query = moImportExportQueries.setexportAPIupload(bindclientdetails, 5, "", "", "", "", "", clientCode, M_userID)
			Logger.WriteLog(LogCategory.SQL, query)

			Dim nRes As Integer = 0
			Try
				nRes = GetSingleValue(query, M_userID)
			Catch ex As Exception
				CatchException(ex, Nothing)
				Exit Sub
			End Try
		End If
	End Sub
#End Region

	Private Sub ledpcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ledpcode.Validating
		Dim sql As String
		' "All" finds codes through the client and code-master join. Other types take only
		' accounts whose CCMAccRefNo is null or zero, because NVL maps null to 0.
		If mcExportType = "All" Then
			sql = "SELECT DISTINCT a.ccm_code, b.ccmac_code FROM (SELECT B.CCM_CCMCODE CCM_CODE FROM brimelin_client C, brimelin_ccmcodemst b WHERE c.ccm_ccmcode = b.ccm_ccmcode " + mcSqlCondition + ") A, BRIMELIN_ccmaccount b WHERE a.ccm_code = b.CCM_CODE"
		Else
			sql = "(SELECT Distinct B.CCM_CODE ccm_code,A.CCMAC_CODE FROM brimelin_ccmaccount A,BRIMELIN_ccm B WHERE A.CCM_CodEID = B.CCM_CodEID AND NVL(A.CCMAccRefNo,0) = 0 " + mcSqlCondition + ")"
		End If
		If M_userID = 1 Then
			' The random value goes after "--", so it is an SQL line comment that leaves the query
			' unchanged but makes each encrypted text different.
			M_SqlNonce = CStr(Rnd())
			sql = sql + " --" + M_SqlNonce
			CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQL, "Encrypted SQL : " + sql)
			sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "<sql-encryption-key>")
		End If

		' The value is only taken when the lookup returns rows.
		Dim dtCode As DataTable = GetDataTable(sql, M_userID)
		If dtCode.Rows.Count > 0 Then
			mnCcmCode = dtCode.Rows(0)("ccm_code")
		End If
	End Sub
	''' <summary>
	''' In the "Client" branch each tagged row becomes "drpno|drpname|extrno|", so 12, ABC and 7
	''' give "12|ABC|7|". Otherwise each row becomes "drpcode|". Both branches end with the "END OF
	''' THE FILE" marker.
	''' </summary>
	Private Sub ExportTextFileClientBase()
		Dim sw1 As StreamWriter
		Dim filepath1 As String
		Dim filepath As String
		Dim filename As String
		Dim GrpBatch As String
		If mcExportType = "Client" Then
			mcDatedFileName = Now.ToString("yyyyMMdd") & ".txt"
			filename = ""
			filepath = "import_exportdata\client_" & mcDatedFileName
			mcDataFileName = "import_exportdata/client_" & mcDatedFileName
			' Opened with append False, so a second export on the same day overwrites that day's
			' file.
			sw1 = New StreamWriter(WorkingDirectory & filepath, False, System.Text.Encoding.Default)
			For i As Integer = 0 To grVwMain.RowCount - 1
				If grVwMain.GetRowCellValue(i, "tag") = 1 Then

					mcFileLine = ""
					mcFileLine &= grVwMain.GetRowCellValue(i, "drpno") & "|"
					mcFileLine &= grVwMain.GetRowCellValue(i, "drpname") & "|"
					mcFileLine &= grVwMain.GetRowCellValue(i, "extrno") & "|"
					sw1.WriteLine(mcFileLine)
				End If
			Next
			sw1.WriteLine("END OF THE FILE")
			sw1.Close()
			' The local write uses a backslash path, while the sending routine gets the same
			' relative name with forward slashes.
			If Not File_Sent_From_Server(WorkingDirectory, mcDataFileName) Then
				Exit Sub
			End If
		Else
			mcDatedFileName = Now.ToString("yyyyMMdd") & ".txt"
			GrpBatch = ""
			filepath1 = "import_exportdata\account_" & mcDatedFileName
			mcAccountFilePath = "import_exportdata/account_" & mcDatedFileName
			sw1 = New StreamWriter(WorkingDirectory & filepath1, False, System.Text.Encoding.Default)
			For i As Integer = 0 To grVwMain.RowCount - 1
				If grVwMain.GetRowCellValue(i, "tag") = 1 Then

					mcFileLine = ""
					mcFileLine &= grVwMain.GetRowCellValue(i, "drpcode") + "|"
					sw1.WriteLine(mcFileLine)
				End If
			Next
			sw1.WriteLine("END OF THE FILE")
			sw1.Close()
			If Not File_Sent_From_Server(WorkingDirectory, mcAccountFilePath) Then
				Exit Sub
			End If
		End If
	End Sub

	''' <summary>
	''' "PAN Yes" binds the lookup from query 1 and "PAN No" from query 2. Any other option, or a
	''' non-"Client" export type, leaves the editor as it was.
	''' </summary>
	Private Sub cmbckycoption_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbckycoption.EditValueChanged
		Dim selCol As String = ""
		Dim rVocCode As String = ""
		If mcExportType = "Client" And cmbckycoption.Text = "PAN Yes" Then
			selCol = moImportExportQueries.getImportLookup(bindclientdetails, 1, M_userID)
			With ledpcode
				' Clearing the source and columns first stops columns from the previous binding
				' from staying in the popup.
				.Properties.DataSource = Nothing
				.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
				.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
				.Properties.Columns.Clear()
				.Properties.DataSource = GetLookupTable(selCol, STR_DBServer, STR_DBName_ZENSATRO, rptVocDBmdNm(0), rVocCode, M_userID).DefaultView
				Dim l1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ccm_ccmcode", 100, "Code"))
				Dim l2 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ccm_code", 100, "ccm_code"))
				' ccm_code is carried in the popup but hidden. Both display and value use
				' ccm_ccmcode, and ItemIndex 0 preselects the first row.
				.Properties.Columns(1).Visible = False
				.Properties.DisplayMember = "ccm_ccmcode"
				.Properties.ValueMember = "ccm_ccmcode"
				.Properties.DropDownRows = 3
				.ItemIndex = 0
				.Enabled = True
			End With

		ElseIf mcExportType = "Client" And cmbckycoption.Text = "PAN No" Then
			selCol = moImportExportQueries.getImportLookup(bindclientdetails, 2, M_userID)
			With ledpcode
				.Properties.DataSource = Nothing
				.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
				.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
				.Properties.Columns.Clear()
				.Properties.DataSource = GetLookupTable(selCol, STR_DBServer, STR_DBName_ZENSATRO, rptVocDBmdNm(0), rVocCode, M_userID).DefaultView
				Dim l1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ccm_ccmcode", 100, "Code"))
				.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ccm_code", 100, "ccm_code"))
				.Properties.Columns(1).Visible = False
				.Properties.DisplayMember = "ccm_ccmcode"
				.Properties.ValueMember = "ccm_ccmcode"
				.Properties.DropDownRows = 3
				.ItemIndex = 0
				.Enabled = True
			End With
		End If
	End Sub

	Private Sub grVwMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwMain.Click
		' Flips the focused row's tag: 1 becomes 0, and any other value, including an empty cell,
		' becomes 1.
		grVwMain.SetRowCellValue(grVwMain.FocusedRowHandle, "tag", IIf(grVwMain.GetRowCellValue(grVwMain.FocusedRowHandle, "tag") = 1, 0, 1))
	End Sub
End Class
