' Maintains ISIC code records in a master-detail form: a grid and a data navigator list every
' record, and text boxes show the local and global codes and descriptions of the selected one.
' Toolbar clicks are turned into private events by brMainMenu_ItemClick, and handlers in this
' class run add, edit, save, delete, cancel, search, navigate, export and exit. dtgrdreco is the
' shared record list: fillgridissuer reloads it, and grid, navigator and key handlers pass its
' column 0 value as the key to getIssuerIsicMaster, which fetches one record into the text boxes.
' pcEditAddFlag holds the current mode; it blocks grid-driven reloads while adding or editing and
' is sent to the stored procedure on save and delete. Option Compare Text makes every = string
' comparison here case-insensitive, including flag, item name and caption checks.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Public Class frmISICmaster
	Private LDToolBar As New LDToolBar
	Private ConnectionString As New LDconnection
	''' <summary>
	''' Record list behind both the navigator and the grid. Positions and focused data-source
	''' indexes are used directly as row indexes here, so row order in its DefaultView must match
	''' Rows order.
	''' </summary>
	Private dtgrdreco As New DataTable
	Private objCommonFunctions As New LDcommonFunctions
	''' <summary>
	''' Mode flag: "A" add, "E" edit, "Z" delete, "S" search, "O" after cancel, "N" after a save or
	''' a cancelled save prompt. Save and delete send it to the procedure as P_FLAG, and the key
	''' handlers test it for "A" and "E".
	''' </summary>
	Private pcEditAddFlag As String
	''' <summary>
	''' Raised only from inside this form, by the toolbar dispatcher and key handlers, and handled
	''' by the Handles Me.* methods below.
	''' </summary>
	Private Event mnuAdd_Click()
	Private Event mnuEdit_Click()
	Private Event mnuDelete_Click()
	Private Event mnuCancel_Click()
	Private Event mnuSave_Click()
	Private Event mnuSearch_Click()
	Private Event mnuNavigate_Click()
	Private Event mnuExit_Click()
	Private Event mnuExport_Click()
	''' <summary>
	''' Stays False until the user confirms exit, so every other close request is cancelled in
	''' FormClosing.
	''' </summary>
	Private allowClose As Boolean
	''' <summary>
	''' Builds the queries for getISICmaster. Mode 1 lists all records, mode 2 with a code fetches
	''' one record, and mode 3 feeds the browse and search dialogs.
	''' </summary>
	Private objClsOther As New TORVEDOR.clsMasterother
	''' <summary>
	''' Shows the wait form before the controls are built. Load hides it again after it finishes
	''' loading.
	''' </summary>
	Sub New()
		WaitForm.Instance("Loading...", Me) = True
		InitializeComponent()
	End Sub

	''' <summary>
	''' Blocks every close, including the window's own close, until the exit handler has set
	''' allowClose after the user confirms.
	''' </summary>
	Private Sub frmProfile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		If Not allowClose Then
			e.Cancel = True
		End If

	End Sub

	''' <summary>
	''' Escape always sets the flag to "O" before the cancel prompt, whatever the current mode.
	''' </summary>
	Private Sub frmProfile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		If e.KeyChar = Chr(Keys.Escape) Then
			pcEditAddFlag = "O"
			RaiseEvent mnuCancel_Click()
		End If
	End Sub
	''' <summary>
	''' While adding or editing, Escape asks to cancel. In any other mode, the P and N keys (Keys
	''' values 80 and 78) click the navigator's Prev and Next buttons.
	''' </summary>
	Private Sub frmProfile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Try
			If pcEditAddFlag = "A" Or pcEditAddFlag = "E" Then
				If e.KeyCode = Keys.Escape Then
					' Suppressing the key press stops the KeyPress handler from also raising
					' cancel for the same Escape.
					e.SuppressKeyPress = True
					RaiseEvent mnuCancel_Click()
				End If
			Else
				If e.KeyCode = 80 Then
					DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
				ElseIf e.KeyCode = 78 Then
					DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
				End If
			End If
		Catch ex As Exception
			ErrorHandler(ex, Me)
		End Try
	End Sub

	''' <summary>
	''' Pins the form to the top-left corner, builds the toolbar, loads the list and shows the first
	''' record. It then locks the inputs and enables every toolbar item except Save.
	''' </summary>
	Private Sub frmProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		objCommonFunctions.LD_DisableCloseButton(Me.Handle)
		Me.Top = 0
		Me.Left = 0
		Try
			Dim ToolFields As New ArrayList
			With ToolFields
				' Each entry is "name&caption". The part before the ampersand is the item name
				' tested in brMainMenu_ItemClick, and the caption is what the Text checks below
				' match.
				.Add("mnuAddNewProfile&Add")
				.Add("mnuEditProfile&Edit")
				.Add("mnuFind&Search")
				.Add("mnuSave&Save")
				.Add("mnuCancel&Cancel")
				.Add("mnuDelete&Delete")
				.Add("mnuNavigate&Navigation")
				.Add("mnuExportptpProfile&Exports")
			End With
			LDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, ToolFields)

			fillgridissuer()
			' With an empty list, the grid is left unbound and the text boxes stay blank.
			If dtgrdreco.Rows.Count > 0 Then
				getIssuerIsicMaster(dtgrdreco.Rows(0)(0).ToString)
				grdfocussetfun()
			End If
			objCommonFunctions.LD_EnableChange(Me, False)

			'form level procedure for toolbar buttons
			For Each mnuItem In brMainMenu.Items
				If mnuItem.Text = "Save" Then
					mnuItem.Enabled = False
				Else
					mnuItem.Enabled = True
				End If
			Next
			WaitForm.Instance("Loading...", Nothing) = False
		Catch ex As Exception
			Dim lineNumber As Integer
			' Looks for "Line" followed by digits in the stack trace, with a one-second regex
			' timeout. The number shown is parsed from six characters past the match start, and it
			' stays 0 when nothing matches or the match starts the trace.
			If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) AndAlso Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
				lineNumber = CInt(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
			End If
			Dim result As DialogResult = XtraMessageBox.Show(Me, "Error in Execution" & ex.Message & "in " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No:" & lineNumber, "")
		End Try
	End Sub
	''' <summary>
	''' Reloads dtgrdreco with the mode 1 query and rebinds the navigator to it. The grid is bound
	''' separately, by grdfocussetfun.
	''' </summary>
	Private Sub fillgridissuer()
		Dim pcSQL As String = ""
		Dim pcSQLQuery As String = ""
		Try
			pcSQL = objClsOther.getISICmaster(vbconst.ViewMode, 1, "", vbconst.DBServer)
			dtgrdreco = CommonFunctions.OpenResultset(pcSQL, vbconst.EXECUTION, vbconst.CCMServiceConnStr, vbconst.Rec(0), pcSQLQuery, vbconst.DBServer)

			DNFillDisplay.DataSource = dtgrdreco.DefaultView
		Catch ex As Exception
			ErrorHandler(ex, Me)
		End Try
	End Sub
	''' <summary>
	''' Fetches one record by code with the mode 2 query and copies its four fields into the text
	''' boxes. If no row comes back, the boxes keep their previous values.
	''' </summary>
	Private Sub getIssuerIsicMaster(ByVal issuercode As String)
		Dim dtissuer As DataTable
		Dim pcSQL As String = ""
		Dim pcSQLQuery As String = ""
		Try
			' Under VB string comparison Nothing equals "", so both a null and an empty code
			' return here without querying.
			If issuercode = Nothing Then
				Exit Sub
			End If
			pcSQL = objClsOther.getISICmaster(vbconst.ViewMode, 2, issuercode.Trim, vbconst.DBServer)
			dtissuer = CommonFunctions.OpenResultset(pcSQL, vbconst.EXECUTION, vbconst.CCMServiceConnStr, vbconst.Rec(0), pcSQLQuery, vbconst.DBServer)
			' The first two characters of the returned status are a result code. On any other
			' code, the text after those two characters is shown, and any returned rows are still
			' copied.
			If pcSQLQuery.Trim.Substring(0, 2) <> vbconst.SucceseseResult Then
				Dim result As DialogResult = XtraMessageBox.Show(pcSQLQuery.Substring(2).Trim, "CCM - " & Text, MessageBoxButtons.OK)
			End If
			If dtissuer.Rows.Count > 0 Then
				ctxtisiclocalcode.Text = Trim(dtissuer.Rows(0)("CLOCALISICCODE").ToString)
				ctxtisiclocalDesc.Text = Trim(dtissuer.Rows(0)("CLOCALISICDESC").ToString)
				ctxtisicglobalcode.Text = Trim(dtissuer.Rows(0)("CGLOBALISICCODE").ToString)
				ctxtisicglobalDesc.Text = Trim(dtissuer.Rows(0)("CGLOBALISICDES").ToString)

			End If
		Catch ex As Exception
			Dim lineNumber As Integer
			If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) AndAlso Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
				lineNumber = CInt(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
			End If
			Dim result As DialogResult = XtraMessageBox.Show(Me, "Error in Execution" & ex.Message & "in " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No:" & lineNumber, "")
		End Try

	End Sub
	''' <summary>
	''' Routes toolbar clicks by item name to the matching private event. A name with no branch is
	''' ignored.
	''' </summary>
	Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
		Try
			If e.Item.Name = "mnuAddNewProfile" Then
				RaiseEvent mnuAdd_Click()
			ElseIf e.Item.Name = "mnuEditProfile" Then
				RaiseEvent mnuEdit_Click()
			ElseIf e.Item.Name = "mnuSave" Then
				RaiseEvent mnuSave_Click()
			ElseIf e.Item.Name = "mnuCancel" Then
				RaiseEvent mnuCancel_Click()
			ElseIf e.Item.Name = "Exit" Then
				RaiseEvent mnuExit_Click()
			ElseIf e.Item.Name = "mnuDelete" Then
				RaiseEvent mnuDelete_Click()
			ElseIf e.Item.Name = "mnuFind" Then
				RaiseEvent mnuSearch_Click()
			ElseIf e.Item.Name = "mnuNavigate" Then
				RaiseEvent mnuNavigate_Click()
			ElseIf e.Item.Name = "mnuExportptpProfile" Then
				RaiseEvent mnuExport_Click()
			End If
		Catch ex As Exception
			Dim lineNumber As Integer
			If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) AndAlso Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
				lineNumber = CInt(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
			End If
			XtraMessageBox.Show(Me, "Error in Execution" & ex.Message & "in " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No:" & lineNumber, "")
		End Try
	End Sub

	''' <summary>
	''' Requires the "ISIC Master Add" permission, then clears and unlocks the inputs in mode "A".
	''' </summary>
	Private Sub FrmMaster_mnuadd_Click() Handles Me.mnuAdd_Click
		Dim pcSQLQuery As String = ""
		Dim pcSQL As String
		Dim pcMessage As String
		Try
			pcSQL = "ISIC Master Add"
			pcMessage = "ISIC Master"
			If Not ModuleAccessCheck(pcSQL, pcMessage) Then
				Exit Sub
			End If
			objCommonFunctions.LD_ClearControls(Me)
			pcEditAddFlag = "A"
			objCommonFunctions.LD_EnableChange(Me, True)
			LDToolBar.LD_EnableDisableToolBar(brMainMenu, "Add")
			' With Cancel and Exit disabled by caption, the user leaves add mode through Save or
			' the Escape key.
			For Each mnuItem In brMainMenu.Items
				If mnuItem.Text = "Cancel" Or mnuItem.Text = "Exit" Then
					mnuItem.Enabled = False
				End If
			Next
		Catch ex As Exception
			Dim lineNumber As Integer
			If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) AndAlso Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
				lineNumber = CInt(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line[0-9 ]+[0-9]", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
			End If
			Dim result As DialogResult = XtraMessageBox.Show(Me, "Error in Execution" & ex.Message & "in " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No:" & lineNumber, "")
		End Try
	End Sub

	''' <summary>
	''' Opens the browse dialog with the mode 3 query. Column widths are pipe-separated, and
	''' CLOCALISICCODE is the input field.
	''' </summary>
	Private Sub FrmMaster_mnuSearch_Click() Handles Me.mnuSearch_Click
		Dim frm As New FrmCommonBrowse
		Dim pcSQL As String
		pcSQL = objClsOther.getISICmaster(vbconst.ViewMode, 3, "", vbconst.DBServer)
		frm.pcBrowFormCap = "ISIC Master"
		frm.pcColWidth = "200|3000"
		frm.pcBrowQuery = pcSQL
		frm.pcBrowseInputString = "CLOCALISICCODE"
		Dim x As DialogResult = frm.ShowDialog(Me)
		' An empty return string means nothing was chosen, and the current record stays.
		If frm.pcBrowRetString = String.Empty Then
			Exit Sub
		Else
			getIssuerIsicMaster(frm.pcBrowRetString)
			DNFillDisplay.Position = frm.pnNetPosition
			' Moving grid focus can also fire FocusedRowChanged, which loads the focused row's
			' record outside add and edit mode.
			grVwISICMaster.FocusedRowHandle = frm.pnNetPosition
		End If

	End Sub

	''' <summary>
	''' Requires the delete permission, a non-empty list and a Yes answer. It then sends flag "Z"
	''' with the four fields to the ISICMaster procedure.
	''' </summary>
	Private Sub FrmMaster_mnuDelete_Click() Handles Me.mnuDelete_Click
		Dim pcSQL As String = "ISIC Master Delete"
		Dim pcMessage As String = "ISIC Master"
		Dim pcSQLQuery As String = ""
		Dim iResponse As DialogResult
		If Not ModuleAccessCheck(pcSQL, pcMessage) Then
			Exit Sub
		End If
		If dtgrdreco.Rows.Count = 0 Then
			XtraMessageBox.Show("No Records Found", "CCM - " & Text, MessageBoxButtons.OK)
			Exit Sub
		End If

		iResponse = XtraMessageBox.Show("Do You Want To Delete Record", "CCM - " & Text, MessageBoxButtons.YesNo)
		If iResponse = DialogResult.Yes Then
			pcEditAddFlag = "Z"
			WaitForm.Instance("Processing...", Me) = True
			Dim pcCommandArray As New ArrayList
			' Parameters go as a leading command word followed by NAME=value strings. Save uses
			' the same layout.
			pcCommandArray.Add("Delete")
			pcCommandArray.Add("P_FLAG=" & pcEditAddFlag)
			pcCommandArray.Add("P_LOCALISICCODE=" & ctxtisiclocalcode.Text.Trim)
			pcCommandArray.Add("P_LOCALISICDESC=" & ctxtisiclocalDesc.Text.Trim)
			pcCommandArray.Add("P_GLOBALISICCODE=" & ctxtisicglobalcode.Text.Trim)
			pcCommandArray.Add("P_GLOBALISICDES=" & ctxtisicglobalDesc.Text.Trim)
			WaitForm.Instance("Loading...", Nothing) = False
			pcSQLQuery = CommonFunctions.Executeprocedure("ISICMaster", pcCommandArray, vbconst.EXECUTION, vbconst.CCMServiceConnStr, vbconst.Rec(0), 1)
			' The reply is pipe-separated. On failure, the first part, minus its two-character
			' status code, is shown, and the form stays as it was.
			Dim result() As String = Split(pcSQLQuery, "|", -1, CompareMethod.Text)
			If pcSQLQuery.Substring(0, 2) <> vbconst.SucceseseResult Then
				XtraMessageBox.Show(result(0).Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
				Exit Sub
			End If
			fillgridissuer()
			If pcEditAddFlag = "Z" Then
				XtraMessageBox.Show("Record Is Deleted", "CCM - " & Text, MessageBoxButtons.OK)
			End If
			LDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
			objCommonFunctions.LD_ClearControls(Me)
			objCommonFunctions.LD_EnableChange(Me, False)

			' After the delete, the first remaining record is shown. If none remain, the grid is
			' unbound.
			If dtgrdreco.Rows.Count <> 0 Then
				getIssuerIsicMaster(dtgrdreco.Rows(0)(0).ToString)
				grdfocussetfun()
				DNFillDisplay.Enabled = True
			Else
				grConISICMaster.DataSource = Nothing
			End If
		End If
	End Sub

	''' <summary>
	''' Enters mode "E" only when records exist. The two code boxes stay disabled, so only the
	''' descriptions can change, and the navigator is disabled so the record cannot switch mid-edit.
	''' </summary>
	Private Sub FrmMaster_mnuedit_Click() Handles Me.mnuEdit_Click
		Dim pcSQL As String = "ISIC Master Edit"
		Dim pcMessage As String = "ISIC Master"
		If Not ModuleAccessCheck(pcSQL, pcMessage) Then
			Exit Sub
		End If
		If dtgrdreco.Rows.Count > 0 Then
			pcEditAddFlag = "E"
			objCommonFunctions.LD_EnableChange(Me, True)
			LDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
			For Each mnuItem In brMainMenu.Items
				If mnuItem.Text = "Cancel" Or mnuItem.Text = "Exit" Then
					mnuItem.Enabled = False
				End If
			Next
			ctxtisiclocalcode.Enabled = False
			ctxtisicglobalcode.Enabled = False
			DNFillDisplay.Enabled = False
			' Only the last Focus call takes effect, so the global description box ends up with
			' focus.
			ctxtisiclocalDesc.Focus()
			ctxtisicglobalDesc.Focus()
		Else
			Dim result As DialogResult = XtraMessageBox.Show("No Records Found", "CCM - " & Text, MessageBoxButtons.OK)
			Exit Sub
		End If
	End Sub
	''' <summary>
	''' After confirmation, re-enables the main menu items and records an exit audit action.
	''' allowClose is set before Close so that FormClosing lets the close through.
	''' </summary>
	Private Sub frmProfile_mnuexit_Click() Handles Me.mnuExit_Click
		If XtraMessageBox.Show("Do You Want To Exist", "CCM - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
			allowClose = True
			With My.Forms.frmMenu
				.mnucompparameter.Enabled = True
				.mnCompany.Enabled = True
				.mnumandatory.Enabled = True
				.mnuResetDisplay.Enabled = True
				.mnuISICmaster.Enabled = True
				ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, My.Forms.frmMenu.mnuISICmaster)
			End With
			GC.Collect()
			GC.SuppressFinalize(Me)
			Dispose(True)
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' On Yes, sets mode "O", clears and locks the inputs, restores the toolbar, reloads the list
	''' and shows its first record. On No, nothing changes.
	''' </summary>
	Private Sub frmProfile_mnucancel_Click() Handles Me.mnuCancel_Click
		If XtraMessageBox.Show("Do You Want To Cancel Operation", "CCM - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
			pcEditAddFlag = "O"
			objCommonFunctions.LD_ClearControls(Me)
			objCommonFunctions.LD_EnableChange(Me, False)
			For Each mnuItem In brMainMenu.Items
				If mnuItem.Text = "Save" Then
					mnuItem.Enabled = False
				Else
					mnuItem.Enabled = True
				End If
			Next
			fillgridissuer()
			If dtgrdreco.Rows.Count > 0 Then
				DNFillDisplay.Enabled = True
				getIssuerIsicMaster(dtgrdreco.Rows(0)(0).ToString)
			End If
		End If

	End Sub

	''' <summary>
	''' Yes sends the current mode ("A" or "E") as P_FLAG. No keeps editing. Cancel discards the
	''' changes and returns to browsing.
	''' </summary>
	Private Sub FrmMaster_mnusave_Click() Handles Me.mnuSave_Click
		Dim iResponse As String = XtraMessageBox.Show("Do You Want To Save Changes", "CCM - " & Text, MessageBoxButtons.YesNoCancel)
		Dim pcCommandArray As ArrayList
		Dim pcSQLQuery As String
		Dim result() As String
		If iResponse = vbYes Then
			WaitForm.Instance("Processing...", Me) = True
			pcCommandArray = New ArrayList
			pcCommandArray.Add("Delete")
			pcCommandArray.Add("P_FLAG=" & pcEditAddFlag)
			pcCommandArray.Add("P_LOCALISICCODE=" & ctxtisiclocalcode.Text.Trim)
			pcCommandArray.Add("P_LOCALISICDESC=" & ctxtisiclocalDesc.Text.Trim)
			pcCommandArray.Add("P_GLOBALISICCODE=" & ctxtisicglobalcode.Text.Trim)
			pcCommandArray.Add("P_GLOBALISICDES=" & ctxtisicglobalDesc.Text.Trim)
			WaitForm.Instance("Loading...", Nothing) = False
			pcSQLQuery = CommonFunctions.Executeprocedure("ISICMaster", pcCommandArray, vbconst.EXECUTION, vbconst.CCMServiceConnStr, vbconst.Rec(0), 1)
			result = Split(pcSQLQuery, "|", -1, CompareMethod.Text)
			If pcSQLQuery.Substring(0, 2) <> vbconst.SucceseseResult Then
				Dim iResp As DialogResult = XtraMessageBox.Show(result(0).Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
			Else
				' On success, the message shown is the status text after its two-character code.
				' The record is then reloaded by the local code that was just saved.
				Dim iResp As DialogResult = XtraMessageBox.Show(pcSQLQuery.Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
				fillgridissuer()
				getIssuerIsicMaster(ctxtisiclocalcode.Text)
				grdfocussetfun()
				LDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
				objCommonFunctions.LD_EnableChange(Me, False)
				DNFillDisplay.Enabled = True
				pcEditAddFlag = "N"
			End If
		ElseIf iResponse = vbNo Then
			objCommonFunctions.LD_EnableChange(Me, True)
			' The local code box is re-enabled only in add mode. For example, after "E" it stays
			' disabled because the key cannot change.
			ctxtisiclocalcode.Enabled = IIf(pcEditAddFlag = "A", True, False)
		ElseIf iResponse = vbCancel Then
			pcEditAddFlag = "N"
			objCommonFunctions.LD_ClearControls(Me)
			objCommonFunctions.LD_EnableChange(Me, False)
			For Each mnuItem In brMainMenu.Items
				If mnuItem.Text = "Save" Then
					mnuItem.Enabled = False
				Else
					mnuItem.Enabled = True
				End If
			Next
			fillgridissuer()
			If dtgrdreco.Rows.Count > 0 Then
				' k is the focused data-source row, or negative when no row has focus, in which
				' case the first record is shown. For example, k = 2 reloads dtgrdreco.Rows(2).
				Dim k As Integer = grVwISICMaster.GetFocusedDataSourceRowIndex
				If k >= 0 Then
					DNFillDisplay.Position = grVwISICMaster.GetFocusedDataSourceRowIndex
					getIssuerIsicMaster(dtgrdreco.Rows(k)(0).ToString)
				Else
					DNFillDisplay.Position = 0
					getIssuerIsicMaster(dtgrdreco.Rows(0)(0).ToString)
				End If
				grdfocussetfun()
			End If
			DNFillDisplay.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Exports the ISIC grid view through the shared export helper.
	''' </summary>
	Private Sub exportgrid() Handles Me.mnuExport_Click
		export_grid(grVwISICMaster, Me, True, Nothing, Nothing, False, False, False)


	End Sub

	''' <summary>
	''' Needs a loaded local code, sets mode "S" and opens the search dialog on the mode 3 query.
	''' </summary>
	Private Sub FrmMaster_mnuNavigate_Click() Handles Me.mnuNavigate_Click
		Try
			If ctxtisiclocalcode.Text.Trim() = "" Then
				XtraMessageBox.Show(ConstantMessage.blankMessage, "CCM - " & Text, MessageBoxButtons.OK)
				Exit Sub
			Else
				Dim searchSubMaster = New frmCommonSearch()
				Dim pcGLSQL As String = ""
				Dim SearchString() As String
				pcEditAddFlag = "S"
				pcGLSQL = objClsOther.getISICmaster(vbconst.ViewMode, 3, "", vbconst.DBServer)
				' On the Oracle server, the query is first passed through the common crypto
				' engine's DecryptSql, and only the text before the first split character is used.
				If vbconst.DBServer = vbconst.ORADB Then
					pcGLSQL = CCMService.Common.CommonCryptoEngine.DecryptSql(pcGLSQL, "SUB")
					Dim Strsplit() As String = Split(pcGLSQL, vbconst.splitchar, -1, CompareMethod.Text)
					pcGLSQL = Strsplit(0)
				End If
				With searchSubMaster
					vbconst.pcSearchString = ""
					.Text = "ISIC Master"
					.StartPosition = FormStartPosition.CenterParent
					.SearchFiledsList = "ISIC Master"
					.SearchSQL = pcGLSQL
					Dim search As String = .ctxtSreachText.Text.ToUpper
					.OrderBy = "[Above Mentioned Must Be Fieldname of Selected SqlQueri]"
					Dim R As DialogResult = .ShowDialog()
					' An empty ResultList means the search was cancelled. Otherwise, the first
					' split field of the return string is the code to load.
					If .ResultList.Trim() = "" Then
						Exit Sub
					End If
					SearchString = Split(searchSubMaster.pcSearchRetString, vbconst.splitchar, -1, CompareMethod.Text)
					getIssuerIsicMaster(SearchString(0).ToString)
					DNFillDisplay.Position = searchSubMaster.pnNetPosition
					grVwISICMaster.FocusedRowHandle = searchSubMaster.pnNetPosition
				End With
			End If

		Catch ex As Exception
			ErrorHandler(ex, Me)
		End Try

	End Sub


	''' <summary>
	''' Works out the target row from the button type and the current position, then loads that row.
	''' The bounds check ignores moves off either end: with 5 rows at position 4, Next gives 5,
	''' which fails the check, so no record loads.
	''' </summary>
	Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
		Try
			Dim Position As Integer
			Position = DNFillDisplay.Position
			Select Case e.Button.ButtonType.ToString
				Case "First"
					Position = 0
				Case "Last"
					Position = dtgrdreco.Rows.Count - 1
				Case "Next"
					Position = Position + 1
				Case "Prev"
					Position = Position - 1

			End Select
			If Position >= 0 And Position <= dtgrdreco.Rows.Count - 1 Then
				getIssuerIsicMaster(dtgrdreco.Rows(Position)(0).ToString)
				ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Forms.frmMenu.mnuISICmaster)
			End If
		Catch ex As Exception
			ErrorHandler(ex, Me)
		End Try


	End Sub
	''' <summary>
	''' Binds the grid to the same DefaultView as the navigator, so grid indexes and navigator
	''' positions refer to the same rows. It also makes the grid read-only.
	''' </summary>
	Private Sub grdfocussetfun()
		grConISICMaster.DataSource = dtgrdreco.DefaultView
		grVwISICMaster.OptionsBehavior.Editable = False
	End Sub

	''' <summary>
	''' Ignored while adding or editing, so a click cannot overwrite the fields being typed.
	''' Otherwise, it syncs the navigator and loads the focused row.
	''' </summary>
	Private Sub grVwclientstatusgrid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grConISICMaster.Click
		Dim rowhandle As Integer
		If pcEditAddFlag = "A" Or pcEditAddFlag = "E" Then Exit Sub
		rowhandle = grVwISICMaster.GetFocusedDataSourceRowIndex
		If rowhandle >= 0 Then
			DNFillDisplay.Position = grVwISICMaster.GetFocusedDataSourceRowIndex
			getIssuerIsicMaster(dtgrdreco.Rows(rowhandle)(0).ToString)
		End If
	End Sub

	''' <summary>
	''' Skips add and edit mode for the same reason. A negative index means no data row has focus.
	''' </summary>
	Private Sub grVwclientstatusgrid_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles grVwISICMaster.FocusedRowChanged
		Dim rowhandle As Integer
		If pcEditAddFlag = "A" Or pcEditAddFlag = "E" Then Exit Sub
		rowhandle = grVwISICMaster.GetFocusedDataSourceRowIndex
		If Not rowhandle < 0 Then
			DNFillDisplay.Position = rowhandle
			getIssuerIsicMaster(dtgrdreco.Rows(rowhandle)(0).ToString)
		End If
	End Sub
	''' <summary>
	''' Arrow-key moves in the grid reload the focused row's record and move the navigator to match,
	''' except in add or edit mode.
	''' </summary>
	Private Sub grConISICMaster_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grConISICMaster.KeyDown
		Dim pnRowPos As Integer
		Try
			If pcEditAddFlag = "A" Or pcEditAddFlag = "E" Then Exit Sub
			pnRowPos = grVwISICMaster.GetFocusedDataSourceRowIndex
			If pnRowPos < 0 Then Exit Sub
			getIssuerIsicMaster(dtgrdreco.Rows(pnRowPos)(0).ToString)
			DNFillDisplay.Position = pnRowPos
		Catch ex As Exception
			ErrorHandler(ex, Me)
		End Try
	End Sub
End Class
