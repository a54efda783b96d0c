' Sets up a master-record form and fills it from the database. On load it builds the toolbar from
' captions fetched by message id, loads the display grid and the lookup editors, and passes the
' first row's key to LD_EnableChange before turning off editing. LDDTFILDISPLAY is shared state:
' LD_Proc_Filldisplay fills it and Load reads it, so the fill must run first. FormClosing cancels
' every close while IVal1 is False, and Escape raises CloseForm with a stored message.
Option Compare Text

Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Data.Helpers
Imports System.Math

Imports DevExpress.XtraPdfViewer

Partial Public Class frmidbidealermast
	Inherits DevExpress.XtraEditors.XtraForm

	Private LD As LDToolBar
	''' <summary>
	''' Filled by LD_Proc_Filldisplay; it is the grid's data source when it has rows, and Load reads
	''' its first row.
	''' </summary>
	Private LDDTFILDISPLAY As DataTable
	Private CommonFunction As LDcommonFunctions
	Private StrCloseMsg As String
	''' <summary>
	''' While False, FormClosing cancels every close attempt.
	''' </summary>
	Private IVal1 As Boolean

	Private Event RecordChanged As RecordChangedEventHandler

	Private Sub frmidbidealermast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If IVal1 = False Then
			e.Cancel = True
		End If
	End Sub

	Private Sub frmidbidealermast_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		If e.KeyChar = ChrW(Keys.Escape) Then
			' The message is stored before CloseForm is raised so a handler can read StrCloseMsg.
			StrCloseMsg = CCMServiceMessage.GetMessage(68896)
			RaiseEvent CloseForm()
		End If
	End Sub

	Private Sub frmidbidealermast_Load(PsCalledForm As Object, e As EventArgs) Handles MyBase.Load
		CommonFunction.LD_DisableCloseButton(Me.Handle)
		' Space closes each lookup dropdown, so a keyboard user can accept a value without using
		' the mouse.
		Me.leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.leTeamLeaderId.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.leFranchiseeID.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.leAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
		Me.Top = 0
		Me.Left = 0
		Try
			Dim ArrLdMenus As New ArrayList
			With ArrLdMenus
				.Add(CCMServiceMessage.GetMessage(1331368))
				Dim IAdd As Integer
				IAdd = .Add(CCMServiceMessage.GetMessage(1331381))
				IAdd = .Add(CCMServiceMessage.GetMessage(1331417))
				.Add(CCMServiceMessage.GetMessage(1331436))
				IAdd = .Add(CCMServiceMessage.GetMessage(1897656))
				IAdd = .Add(CCMServiceMessage.GetMessage(3656276))
				.Add(CCMServiceMessage.GetMessage(1897688))
				.Add(CCMServiceMessage.GetMessage(1897707))
			End With
			' LD_ToolBar builds the bar items from this list of captions, which are resolved by
			' message id.
			LD.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, ArrLdMenus)
			LD_Proc_Filldisplay()
			LD_Proc_FillLookUps()
			' The first column of the first row is passed as the key only when the query returned
			' at least one row.
			If LDDTFILDISPLAY.Rows.Count > 0 Then
				Select Case True
					Case Else
						LD_EnableChange(LDDTFILDISPLAY.Rows(0)(0).ToString)
				End Select
			End If
			CommonFunction.LD_EnableChange(Me, False)
			' After editing is turned off, the item captioned "Delete" is disabled and every other
			' item is enabled. Option Compare Text makes this caption match case-insensitive.
			For Each lDrv As Object In brMainMenu.Items
				If lDrv.caption = "Delete" Then
					lDrv.enabled = False
				Else
					lDrv.enabled = True
				End If
			Next
			WaitForm.Instance(CCMServiceMessage.GetMessage(1213146), Nothing) = False
		Catch ex As Exception
			LD_ErrorHandler(ex, Me)
		End Try
	End Sub

	Private Sub LD_Proc_Filldisplay()
		Try
			Dim StrSqlFillDisplay As String
			Dim StrErrMsg As String = ""
			StrSqlFillDisplay = ""
			StrSqlFillDisplay += "" + vbCrLf + " SELECT "
			StrSqlFillDisplay += "" + vbCrLf + " PKAGNTCODE,AGNTNAME,FRANCHCODE,FESCNAME,"
			' In "TR" mode a comment with a random number is added to the SQL. The text is logged,
			' encrypted with a key fetched by message id, and logged again before it runs.
			If SharedOperatingMode = "TR" Then
				SharedRandomNo = CStr(Rnd())
				StrSqlFillDisplay = StrSqlFillDisplay + "" + vbCrLf + "-- SYSOPMODE - " + SharedRandomNo
				CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Unknown, "StrSqlFillDisplay - " & StrSqlFillDisplay)
				StrSqlFillDisplay = CCMService.Common.CommonCryptoEngine.EncryptSql(StrSqlFillDisplay, CCMServiceMessage.GetMessage(38056))
				CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Unknown, "StrSqlFillDisplay_AFR_ENCR - " & StrSqlFillDisplay)
			End If
			LDDTFILDISPLAY = SqlConnectionclass.ExecuteDataTable(StrSqlFillDisplay, SharedConnString, SharedUserId, SharedCompanyCode(0), StrErrMsg, SharedOperatingMode)
			' A status that starts with "OK" means success. Otherwise the text after its first two
			' characters is shown and the grid is not bound.
			If Not (StrErrMsg.Trim.Substring(0, 2) = "OK") Then
				Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(StrErrMsg.Substring(2).Trim, "Information[Salon_Data_Entry - Edit]" & Me.Text, MessageBoxButtons.OK)
				Exit Sub
			End If
			' An empty result leaves the grid's existing data source in place.
			If LDDTFILDISPLAY.Rows.Count > 0 Then
				DNFillDisplay.DataSource = LDDTFILDISPLAY.DefaultView
			End If
		Catch ex As Exception
			LD_ErrorHandler(ex, Me)
		End Try
	End Sub

End Class
