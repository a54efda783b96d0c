' Fills four lookup editors with choice lists from tbl_system_format_mst the first time each
' control's window handle is created. Each handler builds a UNION ALL query with two halves for
' one nam_fieldname under master type 'HKRA': first every row, ordered by seq_id, then only the
' rows whose CHR_STATUS is not '06'. When gintEDType is 1, the statement gets a fresh random salt,
' is written to the debug log and is encrypted before FillData runs it; otherwise the plain SQL is
' passed. Each handler overwrites the shared gstrSQLCode, so it holds the salt of whichever
' handler ran last.
Imports System.Data.SqlClient
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports System.DirectoryServices
Imports System.ServiceModel
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

	''' <summary>
	''' Binds lethkraresproof to the 'NAM_UCICCATEG' list, showing dsc_kratype while storing
	''' flg_kratype as the value; it is the only editor here that shows a column other than KEY.
	''' </summary>
	Private Sub lethkraresproof_HandleCreated(sender As Object, e As EventArgs) Handles lethkraresproof.HandleCreated
		Dim lstrSqlStatement As String = ""
		Dim lstrErrMsg As String = ""
		Try
			' The DataSource check makes the load happen once; if the handle is recreated later,
			' the existing binding and columns are kept instead of being queried and added again.
			If lethkraresproof.Properties.DataSource Is Nothing Then
				' Example: a row with CHR_STATUS '01' passes both halves and appears twice, while
				' a row with '06' or a NULL status fails the second filter and appears once.
				lstrSqlStatement = "SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'NAM_UCICCATEG' ORDER BY seq_id" & ") " & _
					" UNION ALL SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'NAM_UCICCATEG'" & _
					" AND CHR_STATUS <> '06' ORDER BY seq_id" & ")"

				' Only mode 1 wraps the statement, and the salt is appended before encryption so
				' it travels inside the encrypted text.
				If gintEDType = 1 Then
					' Rnd yields a Single in the range 0 to below 1, so the salt is its string
					' form, for example "0.7055475".
					gstrSQLCode = CStr(Rnd())
					lstrSqlStatement = lstrSqlStatement & "<SQL_SALT_SEPARATOR>" & gstrSQLCode
					Logger.WriteLog(LogCategory.Debug, "" & lstrSqlStatement)
					lstrSqlStatement = CommonCryptoEngine.EncryptSql(lstrSqlStatement, "<SQL_ENCRYPTION_KEY>")
				End If

				' If FillData throws, the assignment never happens and DataSource stays Nothing,
				' so a later handle creation retries the load.
				lethkraresproof.Properties.DataSource = FillData(lstrSqlStatement, gEDLS, gstrClntCd, g_AppID(0), lstrErrMsg, gintEDType).DefaultView
				lethkraresproof.Properties.ShowPopupShadow = False
				' With the text box hidden and the popup never opening by itself, a value is
				' picked by keyboard auto-complete or by opening the list explicitly; Space closes
				' an open popup.
				lethkraresproof.Properties.TextEditStyle = TextEditStyles.HideTextEditor
				lethkraresproof.Properties.SearchMode = SearchMode.AutoComplete
				lethkraresproof.Properties.ShowDropDown = ShowDropDown.Never
				lethkraresproof.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
				' Captions come from LOOKUP_DESCRIPTION and LOOKUP_DATE; KEY is added only so it
				' can be hidden below, which leaves DISPLAYMEMBER as the visible column.
				lethkraresproof.Properties.Columns.Add(New LookUpColumnInfo("KEY", 20, LOOKUP_DESCRIPTION))
				lethkraresproof.Properties.Columns.Add(New LookUpColumnInfo("DISPLAYMEMBER", 20, LOOKUP_DATE))
				lethkraresproof.Properties.DisplayMember = "DISPLAYMEMBER"
				lethkraresproof.Properties.ValueMember = "KEY"
				lethkraresproof.Properties.Columns("KEY").Visible = False
			End If
		Catch ex As Exception
			WriteErrorLog(ex, Nothing)
		End Try
	End Sub

	''' <summary>
	''' Same pattern for the 'NAM_UCICCATEG' list, but each half tags its rows with STATUSTYPE 'A'
	''' or 'C'; that column is returned but not added to the popup.
	''' </summary>
	Private Sub lethkrapancopyattached_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapancopyattached.HandleCreated
		Dim lstrSqlStatement As String = ""
		Dim lstrErrMsg As String = ""
		Try
			If lethkrapancopyattached.Properties.DataSource Is Nothing Then
				lstrSqlStatement = "SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER, 'A' AS STATUSTYPE " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'NAM_UCICCATEG' ORDER BY seq_id" & ") " & _
					"UNION ALL " & _
					"SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER, 'C' AS STATUSTYPE " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'NAM_UCICCATEG'" & _
					" AND CHR_STATUS <> '06' ORDER BY seq_id" & ")"

				If gintEDType = 1 Then
					gstrSQLCode = CStr(Rnd())
					lstrSqlStatement = lstrSqlStatement & "<SQL_SALT_SEPARATOR>" & gstrSQLCode
					Logger.WriteLog(LogCategory.Debug, "" & lstrSqlStatement)
					lstrSqlStatement = CommonCryptoEngine.EncryptSql(lstrSqlStatement, "<SQL_ENCRYPTION_KEY>")
				End If

				lethkrapancopyattached.Properties.DataSource = FillData(lstrSqlStatement, gEDLS, gstrClntCd, g_AppID(0), lstrErrMsg, gintEDType).DefaultView
				lethkrapancopyattached.Properties.ShowPopupShadow = False
				lethkrapancopyattached.Properties.TextEditStyle = TextEditStyles.HideTextEditor
				lethkrapancopyattached.Properties.SearchMode = SearchMode.AutoComplete
				lethkrapancopyattached.Properties.ShowDropDown = ShowDropDown.Never
				lethkrapancopyattached.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
				lethkrapancopyattached.Properties.Columns.Add(New LookUpColumnInfo("KEY", 20, LOOKUP_DESCRIPTION))
				' Display and value are both flg_kratype, so the editor shows the raw code rather
				' than dsc_kratype.
				lethkrapancopyattached.Properties.DisplayMember = "KEY"
				lethkrapancopyattached.Properties.ValueMember = "KEY"
			End If
		Catch ex As Exception
			WriteErrorLog(ex, Nothing)
		End Try
	End Sub


	''' <summary>
	''' Same query and layout as lethkrapancopyattached, filled by its own FillData call.
	''' </summary>
	Private Sub lethkrapanexempted_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapanexempted.HandleCreated
		Dim lstrSqlStatement As String = ""
		Dim lstrErrMsg As String = ""
		Try
			If lethkrapanexempted.Properties.DataSource Is Nothing Then
				lstrSqlStatement = "SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER, 'A' AS STATUSTYPE " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'NAM_UCICCATEG' ORDER BY seq_id" & ") " & _
					"UNION ALL " & _
					"SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER, 'C' AS STATUSTYPE " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'NAM_UCICCATEG'" & _
					" AND CHR_STATUS <> '06' ORDER BY seq_id" & ")"

				If gintEDType = 1 Then
					gstrSQLCode = CStr(Rnd())
					lstrSqlStatement = lstrSqlStatement & "<SQL_SALT_SEPARATOR>" & gstrSQLCode
					Logger.WriteLog(LogCategory.Debug, "" & lstrSqlStatement)
					lstrSqlStatement = CommonCryptoEngine.EncryptSql(lstrSqlStatement, "<SQL_ENCRYPTION_KEY>")
				End If

				lethkrapanexempted.Properties.DataSource = FillData(lstrSqlStatement, gEDLS, gstrClntCd, g_AppID(0), lstrErrMsg, gintEDType).DefaultView
				lethkrapanexempted.Properties.ShowPopupShadow = False
				lethkrapanexempted.Properties.TextEditStyle = TextEditStyles.HideTextEditor
				lethkrapanexempted.Properties.SearchMode = SearchMode.AutoComplete
				lethkrapanexempted.Properties.ShowDropDown = ShowDropDown.Never
				lethkrapanexempted.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
				lethkrapanexempted.Properties.Columns.Add(New LookUpColumnInfo("KEY", 20, LOOKUP_DESCRIPTION))
				lethkrapanexempted.Properties.DisplayMember = "KEY"
				lethkrapanexempted.Properties.ValueMember = "KEY"
			End If
		Catch ex As Exception
			WriteErrorLog(ex, Nothing)
		End Try
	End Sub

	''' <summary>
	''' Loads the 'FLG_IPV_STS' list instead, without STATUSTYPE, and shows the code as both display
	''' and value.
	''' </summary>
	Private Sub lethkraipvflag_HandleCreated(sender As Object, e As EventArgs) Handles lethkraipvflag.HandleCreated
		Dim lstrSqlStatement As String = ""
		Dim lstrErrMsg As String = ""
		Try
			If lethkraipvflag.Properties.DataSource Is Nothing Then
				lstrSqlStatement = "SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER" & " " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'FLG_IPV_STS' ORDER BY seq_id" & ") " & _
					" UNION ALL SELECT * FROM (" & _
					"SELECT flg_kratype AS KEY, dsc_kratype AS DISPLAYMEMBER" & " " & "FROM tbl_system_format_mst WHERE flg_mastertype = 'HKRA' AND nam_fieldname = 'FLG_IPV_STS'" & _
					" AND CHR_STATUS <> '06' ORDER BY seq_id" & ")"

				If gintEDType = 1 Then
					gstrSQLCode = CStr(Rnd())
					lstrSqlStatement = lstrSqlStatement & "<SQL_SALT_SEPARATOR>" & gstrSQLCode
					Logger.WriteLog(LogCategory.Debug, "" & lstrSqlStatement)
					lstrSqlStatement = CommonCryptoEngine.EncryptSql(lstrSqlStatement, "<SQL_ENCRYPTION_KEY>")
				End If

				lethkraipvflag.Properties.DataSource = FillData(lstrSqlStatement, gEDLS, gstrClntCd, g_AppID(0), lstrErrMsg, gintEDType).DefaultView
				lethkraipvflag.Properties.ShowPopupShadow = False
				lethkraipvflag.Properties.TextEditStyle = TextEditStyles.HideTextEditor
				lethkraipvflag.Properties.SearchMode = SearchMode.AutoComplete
				lethkraipvflag.Properties.ShowDropDown = ShowDropDown.Never
				lethkraipvflag.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
				lethkraipvflag.Properties.Columns.Add(New LookUpColumnInfo("KEY", 20, LOOKUP_DESCRIPTION))
				lethkraipvflag.Properties.DisplayMember = "KEY"
				lethkraipvflag.Properties.ValueMember = "KEY"
			End If
		Catch ex As Exception
			' Errors from any step are only logged, so the editor keeps whatever configuration was
			' applied before the exception.
			WriteErrorLog(ex, Nothing)
		End Try

	End Sub
End Class
