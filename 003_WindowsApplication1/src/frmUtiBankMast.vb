' Maintains the Sec_utibankmast table of bank codes and names through a toolbar, a grid, a record
' navigator and two editors. Menu_Click turns toolbar clicks into private events, and each event
' has one handler for new, modify, save, delete, refresh, search and print. LD_FillDisplayGrid
' caches the whole list in ldt_DetlData, which the grid and navigator index into, and
' LD_FillDisplay queries one code again to fill the editors. pcMode records the current action,
' and the grid and navigator handlers ignore row changes while it is "N" or "M". Option Compare
' Text makes string comparisons here case-insensitive, including the "Su" status checks.
Option Compare Text

Imports System
Imports System.Data
Imports ZENSATRO
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports System.Data.OleDb

Public Class frmUtiBankMast
 Implements IMenuDetails
 Dim ocToolBar As New LDToolBar
 ''' <summary>
 ''' Cached list of every bank row (code first, then name) from LD_FillDisplayGrid. Grid row indexes
 ''' and navigator positions are used directly as row indexes into this table.
 ''' </summary>
 Dim ldt_DetlData As New DataTable
 Dim ocCommon As New LDcommonFunctions
 ''' <summary>
 ''' Current action: "N" new, "M" modify, "D" delete, "R" refresh, "C" cancelled save. It is also
 ''' sent to the database as the "Mode" parameter of the eSave~ command.
 ''' </summary>
 Dim pcMode As String
 Private Property GridControl As Object
 ''' <summary>
 ''' Stays False until AfterClose gets a Yes, so FormClosing cancels every other close attempt and
 ''' the Leave validators skip their checks while the form shuts.
 ''' </summary>
 Dim pcClose As Boolean

#Region "Events declaration for toolbar items ..."

 ''' <summary>
 ''' Toolbar clicks and shortcut keys raise these events, so each action has one handler no matter
 ''' how it was started.
 ''' </summary>
 Private Event eSave()
 Private Event eDelete()
 Private Event eSearch()
 Private Event eFind()
 Private Event eRefresh()
 Private Event eGoForward()
 Private Event ePrint()
 Private Event eExit()
 Private Event eNew()

#End Region

 Public Sub New()
  ' Shows the wait form before the controls are built. The end of Load hides it again.
  WaitForm.Instance(, Me) = True
  InitializeComponent()
 End Sub

 Private Sub frmUtiBankMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
  If pcClose = False Then e.Cancel = True
 End Sub

 Private Sub frmUtiBankMast_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
  ' Escape moves a non-editing form into refresh mode, then always raises the refresh prompt,
  ' which in edit mode offers to drop the edit.
  If e.KeyChar = Chr(27) Then
   If pcMode <> "N" And pcMode <> "M" Then
    pcMode = ""
    pcMode = "R"
   End If
   RaiseEvent eRefresh()
  End If
 End Sub

 Private Sub frmUtiBankMast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
  ocCommon.LD_DisableCloseButton(Me.Handle)
  Me.Top = 0
  Me.Left = 0
  Try
   Dim Buttons As New ArrayList
   With Buttons
    .Add("New")
    .Add("Save")
    .Add("Refresh")
    .Add("Close")
    .Add("Delete")
    .Add("Search")
    .Add("GoForward")
    .Add("Print")
   End With

   'Call the sub routine of ocToolBar by passing button arraylist
   ocToolBar.LD_ToolBar(Me, brMainMenu, Bar1, Buttons)
   'Call sub routine to fill display grid
   LD_FillDisplayGrid()
   'Call the routine and pass the first column of first row as argument
   If ldt_DetlData.Rows.Count > 0 Then
    ' The list query selects NBANKCODE first, so item 0 of row 0 is the first bank's code.
    LD_FillDisplay(ldt_DetlData.Rows(0).Item(0).ToString())

    'Call SubRoutine to Show saved Applications GridControl Data
    LD_ShowGridVwData()
   End If
   'Disable all controls of The Form
   ocCommon.LD_EnableChange(Me, False)

   ' Save stays disabled until New or Modify puts the form into an editing mode.
   For Each ToolBar_Item In Me.brMainMenu.Items
    If ToolBar_Item.Name = "Save" Then
     ToolBar_Item.Enabled = False
    Else
     ToolBar_Item.Enabled = True
    End If
   Next
   WaitForm.Instance(, Nothing) = False
  Catch ex As Exception
   CommonFunctions.ShowErrorMessage(ex, Me)
  End Try
 End Sub
#Region "Local Subroutines ..."
 Private Sub LD_FillDisplayGrid()
  Try
   Dim fldstring As String = ""
   Dim lcQuery As String = ""

   lcQuery = lcQuery & "select NBANKCODE ,CBANKNAME "
   lcQuery = lcQuery & "from Sec_utibankmast   "
   ldt_DetlData = ClsDb.ExecuteSQLReturnDataTable(lcQuery, CommonFunctions.conn, CommonFunctions.ConnString, CommonFunctions.DBType(0), fldstring, Nothing)
   ' Status strings from ClsDb start with "Su" on success. Otherwise the text from the fourth
   ' character on is shown as the error.
   If fldstring.Trim.Substring(0, 2) <> "Su" Then
    Dim e As DialogResult = XtraMessageBox.Show(fldstring.Substring(3).Trim, "CMM " & Me.Text, MessageBoxButtons.OK)
    Exit Sub
   End If
   If ldt_DetlData.Rows.Count > 0 Then
    DNFillDisplay.DataSource = ldt_DetlData.DefaultView
   End If
  Catch ex As Exception
   CommonFunctions.ShowErrorMessage(ex, Me)
  End Try
 End Sub
 
 Private Sub LD_FillDisplay(ByVal lcNo As String)
  Try
   Dim ldtTempDataTable As DataTable
   Dim lcquery As String = ""
   Dim fldstring As String = ""

   ' In VB a String compared with Nothing also matches "", so an empty code returns before any
   ' query runs.
   If lcNo = Nothing Then Exit Sub
   'Write the Query to fetch the master data
   lcquery = ""
   lcquery = lcquery & "SELECT * FROM sec_utibankmast   "
   ' The code is sent as a quoted literal with apostrophes doubled, so A'B becomes 'A''B'.
   lcquery = lcquery & " WHERE NBANKCODE  =  " & "'" & lcNo.Trim.Replace("'", "''") & "' order by NBANKCODE "
   'Call ExecuteSQLReturnDataTable of ClsDb by passing the selection query and the connection arguments
   ldtTempDataTable = ClsDb.ExecuteSQLReturnDataTable(lcquery, CommonFunctions.conn, CommonFunctions.ConnString, CommonFunctions.DBType(0), fldstring, Nothing)
   ' A failed query still reaches the row-count check, and a table with no rows leaves the editors
   ' unchanged.
   If fldstring.Trim.Substring(0, 2) <> "Su" Then
    Dim e As DialogResult = XtraMessageBox.Show(fldstring.Substring(3).Trim, "CMM " & Me.Text, MessageBoxButtons.OK)
   End If
   If ldtTempDataTable.Rows.Count = 0 Then Exit Sub
   ntxtBankCode.Text = Trim(ldtTempDataTable(0).Item("NBANKCODE").ToString())
   ctxtBankName.Text = Trim(ldtTempDataTable(0).Item("CBANKNAME").ToString())
  Catch ex As Exception
   CommonFunctions.ShowErrorMessage(ex, Me)
  End Try
 End Sub
#End Region

 Private Sub Menu_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
  Try
   Select Case e.Item.Name
    Case "New"
     RaiseEvent eNew()
    Case "GoForward"
     RaiseEvent eGoForward()
    Case "Save"
     RaiseEvent eSave()
    Case "Refresh"
     RaiseEvent eRefresh()
    Case "Delete"
     RaiseEvent eDelete()
    Case "Search"
     ' "Search" raises eFind, which AfterSearch handles with the browse dialog. "Find" raises
     ' eSearch, which AfterFind handles.
     RaiseEvent eFind()
    Case "Find"
     RaiseEvent eSearch()
    Case "Close"
     RaiseEvent eExit()
    Case "Print"
     RaiseEvent ePrint()
   End Select
  Catch ex As Exception
   CommonFunctions.ShowErrorMessage(ex, Me)
  End Try
 End Sub

 Private Sub AfterNew() Handles Me.eNew
  Dim TableName As String = "sec_utibankmast"
  Dim FldName As String = "NBANKCODE"
  ' When LD_IsQueryRunnable returns False, the action stops before any control or mode changes.
  If CommonFunctions.LD_IsQueryRunnable(TableName, FldName) = False Then Exit Sub
  ocCommon.LD_ClearControls(Me)
  pcMode = "N"
  ocCommon.LD_EnableChange(Me, True)
  ocToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
  For Each ToolBar_Item In Me.brMainMenu.Items
   If ToolBar_Item.Name = "Refresh" Or ToolBar_Item.Name = "Close" Then
    ToolBar_Item.Enabled = False
   End If
  Next
  ' The navigator is disabled while a new record is typed so the editors cannot be overwritten by
  ' navigation.
  DNFillDisplay.Enabled = False
  ctxtBankName.Text = ""
  ntxtBankCode.Focus()
 End Sub

 Private Sub AfterSearch() Handles Me.eFind
  Dim ofrmCommonSearch As New FrmCommonBrowse
  Dim pcQuery As String = ""
  pcQuery = pcQuery & "select NBANKCODE ,CBANKNAME "
  pcQuery = pcQuery & "from Sec_utibankmast   "
  With ofrmCommonSearch
   .pcBrowFormCap = "CMM Search"
   .pcColWidth = "20,25"
   .pcBrowQuery = pcQuery
   .pcBrowseInputString = "NBANKCODE"
   Dim dlg As DialogResult
   dlg = .ShowDialog(Me)
   ' An empty return string means nothing was picked. Otherwise the display and grid move to the
   ' position the browse dialog reports.
   If .pcBrowRetString = String.Empty Then
    Exit Sub
   Else
    LD_FillDisplay(ofrmCommonSearch.pcBrowRetString)
    DNFillDisplay.Position = .pnNetPosition
    grVwUTIBankMaster.FocusedRowHandle = .pnNetPosition
   End If
  End With
 End Sub

 Private Sub AfterFind() Handles Me.eSearch
  Dim ofrmSearch As New frmCommonSearch
  Dim lcQuery As String
  Dim lnBankCode As Integer = 0
  ofrmSearch.pcSearchFormCap = "UTI Bank Search"
  lcQuery = ""
  lcQuery = lcQuery & "select NBANKCODE ,CBANKNAME "
  lcQuery = lcQuery & "from Sec_utibankmast "
  CommonFunctions.pcSearchString = ""
  Dim lcRetValues As String()
  With ofrmSearch
   .pcColWidth = "20,25"
   .Height = 348
   .SearchSQL = lcQuery
   .OrderBy = "NBANKCODE"
   .SearchFiledsList = "NBANKCODE,CBANKNAME"
   Dim dlg As DialogResult = .ShowDialog(Me)
  End With
  ' The search dialog returns "|"-separated values with the bank code first. For example, "12|ABC"
  ' gives "12", which is shown and then converted to 12.
  lcRetValues = Split(ofrmSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
  LD_FillDisplay(lcRetValues(0))
  ' Val gives 0 for text that does not start with a number, so CInt never sees non-numeric text
  ' here.
  lnBankCode = CInt(Val(lcRetValues(0).ToString))
  ' A reported position of 0 makes the code look the row up by code instead. LocateRowHandle
  ' returns Integer.MinValue when the code is not found, and focus is then left unchanged.
  If ofrmSearch.pnNetPosition = 0 Then
   Dim lnRowHandle As Integer = CommonFunctions.LocateRowHandle(grVwUTIBankMaster, "NBANKCODE", lnBankCode)
   If lnRowHandle <> Integer.MinValue Then
    grVwUTIBankMaster.FocusedRowHandle = lnRowHandle
   End If
  Else
   DNFillDisplay.Position = ofrmSearch.pnNetPosition
   grVwUTIBankMaster.FocusedRowHandle = ofrmSearch.pnNetPosition
  End If
 End Sub

 'Check the AfterCancel Event of The Form
 Private Sub AfterClose() Handles Me.eExit
  ' Only a Yes sets pcClose, which lets FormClosing through, and re-enables the frmMenu items
  ' before closing.
  If XtraMessageBox.Show("Do you want to close?", "CMM " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
   pcClose = True
   With frmMenu
    .mnucompparameter.Enabled = True
    .mnCompany.Enabled = True
    .mnumandatory.Enabled = True
    .mnuResetDisplay.Enabled = True
    .mnuutibank.Enabled = True
   End With
   Me.Close() ' Terminate The Form
  End If
 End Sub

 Private Sub AfterRefresh() Handles Me.eRefresh
  If XtraMessageBox.Show("Do you want to refresh the UTI Bank Details", "CMM " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
   ' Refresh leaves editing mode, clears and locks the editors, reloads the list and shows its
   ' first row.
   pcMode = "R"
   ocCommon.LD_ClearControls(Me)
   ocCommon.LD_EnableChange(Me, False)
   For Each ToolBar_Item In Me.brMainMenu.Items
    If ToolBar_Item.Name = "Save" Then
     ToolBar_Item.Enabled = False
    Else
     ToolBar_Item.Enabled = True
    End If
   Next
   LD_FillDisplayGrid()
   If ldt_DetlData.Rows.Count > 0 Then
    DNFillDisplay.Enabled = True
    LD_FillDisplay(ldt_DetlData.Rows(0).Item(0).ToString())
   End If
  End If
 End Sub

 '***************************************
 'Delete
 '*************************************
 Private Sub AfterDelete() Handles Me.eDelete
  Dim TableName As String = "sec_utibankmast"
  Dim FldName As String = "NBANKCODE"
  If CommonFunctions.LD_IsQueryRunnable(TableName, FldName) = False Then Exit Sub
  ' The check uses the cached list, so it reflects the last load, not the live table.
  If ldt_DetlData.Rows.Count = 0 Then
   XtraMessageBox.Show(" No records to edit.", "CMM " & Me.Text, MessageBoxButtons.OK)
   Exit Sub
  End If
  If XtraMessageBox.Show("Do you want to delete the UTI Bank Details", "CMM " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
   WaitForm.Instance("Deleting...", Me) = True
   pcMode = "D"
   ' Delete sends the same eSave~ command as Save, with the mode "D" and the current code and name
   ' as "name,value" pairs after the "Insert" marker.
   Dim Strr As New ArrayList
   Dim ss As String
   Dim sss As String()
   With Strr
    .Add("Insert")
    .Add("Mode," & pcMode)
    .Add("NBANKCODE," & ntxtBankCode.Text)
    .Add("CBANKNAME," & ctxtBankName.Text.Trim)
   End With

   ss = ClsDb.ExecuteSQLReturnString("eSave~", Strr, CommonFunctions.conn, CommonFunctions.ConnString, CommonFunctions.DBType(0), 1)

   WaitForm.Instance(, Nothing) = False
   ' The reply is split on "~". On failure the message shown is the first piece without its first
   ' two characters.
   sss = Split(ss, "~", -1, CompareMethod.Text)

   If ss.Substring(0, 2) <> "Su" Then
    Dim E As DialogResult = XtraMessageBox.Show(sss(0).Substring(2), "CMM " & Me.Text, MessageBoxButtons.OK)
    Exit Sub
   End If

   LD_FillDisplayGrid()
   If pcMode = "D" Then
    Dim E1 As DialogResult = XtraMessageBox.Show("UTI Bank details deleted successfully.", "CMM " & Me.Text, MessageBoxButtons.OK)
   End If
   ocToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
   ocCommon.LD_ClearControls(Me)
   ocCommon.LD_EnableChange(Me, False)
   ' LD_ShowGridVwData binds only when rows exist, so after the last row is deleted the grid's
   ' source is cleared here instead.
   If ldt_DetlData.Rows.Count <> 0 Then
    LD_FillDisplay(ldt_DetlData.Rows(0).Item(0).ToString())
    LD_ShowGridVwData()
    DNFillDisplay.Enabled = True
   Else
    grConUTIBankMaster.DataSource = Nothing
   End If
  End If
 End Sub

 Private Sub Save() Handles Me.eSave
  ' The answer is stored as a string and compared with vbYes, vbNo and vbCancel, whose values
  ' match DialogResult Yes, No and Cancel.
  Dim msgstr As String = XtraMessageBox.Show("Do you want to save the UTI Bank Details", "CMM " & Me.Text, MessageBoxButtons.YesNoCancel)
  Dim OcValidate As clsValidate
  Dim SQuery As String
  Dim lcstr As String
  Dim Strr As ArrayList
  Dim ss As String
  Dim sss As String()

  If msgstr = vbYes Then
   ' The code is checked first. A failure only moves focus, and the Else skips every later step.
   If CommonFunctions.ContainsFunnyChars(ntxtBankCode.Text) Then
    Dim E As DialogResult = XtraMessageBox.Show("Bank code contains invalid characters.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    ntxtBankCode.Focus()
   Else
    ' An empty name equals Nothing here, so the first-character test runs only when some text
    ' exists.
    If ctxtBankName.Text.Trim <> Nothing Then
     ' Only the first character is tested. For example, "3 Star Bank" gives "3", which IsNumeric
     ' accepts, so the save is refused.
     Dim dd As String = ctxtBankName.Text.Trim.Substring(0, 1)
     If IsNumeric(dd) = True Then
      XtraMessageBox.Show("Bank Name cannot begin with number.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ctxtBankName.Focus()
      Exit Sub
     End If
    End If

    If CommonFunctions.ContainsFunnyChars(ctxtBankName.Text) Then
     Dim E As DialogResult = XtraMessageBox.Show("Bank name cannot contain filenames characters like ':', '/', '?', '*', '<', '>' or '""'.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
     ctxtBankName.Focus()
    Else
     OcValidate = New clsValidate
     lcstr = ""
     SQuery = "SELECT "
     SQuery = SQuery & "COUNT(*)" & vbCrLf
     SQuery = SQuery & "FROM Sec_utibankmast "
     ' Counts other rows whose trimmed name equals the typed name in upper case. Excluding the
     ' current code lets a modify keep its own name. For example, saving code 5 as "ABC" counts
     ' only rows named ABC with a code other than 5.
     SQuery = SQuery & "WHERE trim(CBANKNAME)= '" & UCase(ctxtBankName.Text.Trim.Replace("'", "''")) & "' AND NBANKCODE <> '" & ntxtBankCode.Text.Trim.Replace("'", "''") & "'"

     lcstr = OcValidate.GetRecord(SQuery, 0)
     ' An empty result or a nonzero count from GetRecord is treated as a duplicate name, and saving stops.
     If lcstr = "" OrElse Val(lcstr) > 0 Then
      Dim E As DialogResult = XtraMessageBox.Show("Bank name already exists.", Me.Text)
      ctxtBankName.Focus()
     Else
      ' Call the insert command
      WaitForm.Instance("Saving...", Me) = True

      Strr = New ArrayList
      With Strr
       .Add("Insert")
       .Add("Mode," & pcMode)
       .Add("NBANKCODE," & ntxtBankCode.Text)
       .Add("CBANKNAME," & ctxtBankName.Text.Trim)
      End With

      ' The same command as Delete; pcMode ("N" or "M") tells the database side whether to add or
      ' update.
      ss = ClsDb.ExecuteSQLReturnString("eSave~", Strr, CommonFunctions.conn, CommonFunctions.ConnString, CommonFunctions.DBType(0), 1)

      WaitForm.Instance(, Nothing) = False
      sss = Split(ss, "~", -1, CompareMethod.Text)

      If ss.Substring(0, 2) <> "Su" Then
       Dim E As DialogResult = XtraMessageBox.Show(sss(0).Substring(2), "CMM " & Me.Text, MessageBoxButtons.OK)
      Else
       ' On success the reply text after its two-character status is shown. The list is then
       ' reloaded and the saved code is read back into the editors.
       Dim E1 As DialogResult = XtraMessageBox.Show(ss.Substring(2), "CMM " & Me.Text, MessageBoxButtons.OK)
       LD_FillDisplayGrid()
       LD_FillDisplay(ntxtBankCode.Text)
       LD_ShowGridVwData()
       ocToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
       ocCommon.LD_EnableChange(Me, False)
       DNFillDisplay.Enabled = True
      End If
     End If
    End If
   End If
  ElseIf msgstr = vbNo Then
   ocCommon.LD_EnableChange(Me, True)
   ' The edit mode is kept so the next save sends it again. The code editor is re-enabled only when
   ' the abandoned save was a new entry.
   ntxtBankCode.Enabled = IIf(pcMode = "N", True, False)
   pcMode = IIf(pcMode = "N", "N", "M")
  ElseIf msgstr = vbCancel Then
   ' Cancel drops the edit, reloads the list and shows the grid's focused row. It falls back to
   ' row 0 when no data row is focused, which gives a negative index.
   pcMode = "C"
   ocCommon.LD_ClearControls(Me)
   ocCommon.LD_EnableChange(Me, False)
   For Each ToolBar_Item In Me.brMainMenu.Items
    If ToolBar_Item.Name = "Save" Then
     ToolBar_Item.Enabled = False
    Else
     ToolBar_Item.Enabled = True
    End If
   Next
   LD_FillDisplayGrid()
   If ldt_DetlData.Rows.Count > 0 Then
    Dim ind As Integer = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
    If ind >= 0 Then
     DNFillDisplay.Position = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
     LD_FillDisplay(ldt_DetlData.Rows(ind).Item(0).ToString())
    Else
     DNFillDisplay.Position = 0
     LD_FillDisplay(ldt_DetlData.Rows(0).Item(0).ToString())
    End If
    LD_ShowGridVwData()
   End If
   DNFillDisplay.Enabled = True
  End If

 End Sub

 Private Sub AfterModify() Handles Me.eGoForward
  Dim TableName As String = "sec_utibankmast"
  Dim FldName As String = "NBANKCODE"
  If CommonFunctions.LD_IsQueryRunnable(TableName, FldName) = False Then Exit Sub
  ' Modify needs at least one cached row. The code editor is disabled so the key cannot change,
  ' and only the name can be edited.
  If ldt_DetlData.Rows.Count > 0 Then
   pcMode = "M"
   ocCommon.LD_EnableChange(Me, True)
   ocToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "GoForward")
   For Each ToolBar_Item In Me.brMainMenu.Items
    If ToolBar_Item.Name = "Refresh" Or ToolBar_Item.Name = "Close" Then
     ToolBar_Item.Enabled = False
    End If
   Next
   ntxtBankCode.Enabled = False
   DNFillDisplay.Enabled = False
   ctxtBankName.Focus()
  Else
   Dim E As DialogResult = XtraMessageBox.Show(" No records to edit.", "CMM " & Me.Text, MessageBoxButtons.OK)
  End If
 End Sub

#Region "Navigation Code ..."
 Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
  Try
   ' The target index starts from the navigator's current position and is changed by the button
   ' type's name.
   Dim ind As Integer = DNFillDisplay.Position
   If ldt_DetlData Is Nothing Then Exit Sub
   Dim btn As String = e.Button.ButtonType.ToString
   Select Case btn
    Case "First"
     ind = 0
    Case "Last"
     ind = ldt_DetlData.Rows.Count - 1
    Case "Next"
     ind = ind + 1
    Case "Prev"
     ind = ind - 1
   End Select
   ' Targets outside the cached rows are ignored. For example, with 10 rows, Next at position 9
   ' gives 10, so nothing is shown. The audit entry below is recorded either way.
   If (ind >= 0 And ind < ldt_DetlData.Rows.Count) Then
    LD_FillDisplay(ldt_DetlData.Rows(ind).Item(0).ToString())
    grVwUTIBankMaster.FocusedRowHandle = ind
   End If

   ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutibank)
  Catch ex As Exception
   CommonFunctions.ShowErrorMessage(ex, Me)
  End Try
 End Sub
#End Region

 Private Sub Editors_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ntxtBankCode.KeyDown, ctxtBankName.KeyDown
  Try
   If e.KeyCode = Keys.F1 Then
    ' F1 opens a context-help topic chosen by which editor has focus. sender is late-bound, so
    ' Name is resolved at run time.
    Select Case sender.Name
     Case "ntxtBankCode"
      Help.ShowHelp(Me, Application.StartupPath & "\Billing.CHM", HelpNavigator.TopicId, "17078")
     Case "ctxtBankName"
      Help.ShowHelp(Me, Application.StartupPath & "\Billing.CHM", HelpNavigator.TopicId, "17079")
    End Select
   ElseIf e.KeyCode = Keys.F2 Then
    ' F2 opens the bulk-add dialog for this master. Any name it returns is put in the editor's
    ' Tag, and the list is always reloaded afterwards.
    Dim ofrmAddBulkMasters As New frmAddBulkMasters
    ofrmAddBulkMasters.mcoption = "UTIBANK"
    Dim dlg1 As DialogResult = ofrmAddBulkMasters.ShowDialog(Me)
    If ofrmAddBulkMasters.pcutimastername <> "" Then
     sender.Tag = ofrmAddBulkMasters.pcutimastername
    End If
    LD_FillDisplayGrid()
    LD_ShowGridVwData()
   End If

  Catch exc As Exception
   CommonFunctions.ShowErrorMessage(exc, Me)
  End Try
 End Sub

 Private Sub ctxtName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtBankName.Leave
  ' Name checks run only while a new or changed record is being edited and the form is not
  ' closing. Each failure puts focus back in the name field.
  If pcClose = False Then
   If pcMode = "N" Or pcMode = "M" Then
    If ctxtBankName.Text.Trim = "" Then
     XtraMessageBox.Show("Bank Name cannot be empty.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
     ctxtBankName.Focus()
     Exit Sub
    Else
     Dim dd As String = ctxtBankName.Text.Trim.Substring(0, 1)
     If IsNumeric(dd) = True Then
      XtraMessageBox.Show("Bank Name cannot begin with number.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ctxtBankName.Focus()
     ElseIf (CommonFunctions.ContainsFunnyChars(ctxtBankName.Text)) Then
      Dim E1 As DialogResult = XtraMessageBox.Show("Bank name cannot contain filenames characters like ':', '/', '?', '*', '<', '>' or '""'.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ctxtBankName.Focus()
     End If
    End If
   End If
  End If
 End Sub

 Private Sub ntxtBankCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ntxtBankCode.Leave
  If pcClose = False Then
   ' The code is checked only for new records, because Modify disables the code editor.
   If pcMode = "N" Then
    If ntxtBankCode.Text.ToString.Trim = "" Then
     XtraMessageBox.Show("Bank code cannot be empty.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
     ntxtBankCode.Focus()
     Exit Sub
    Else
     If CommonFunctions.ContainsFunnyChars(ntxtBankCode.Text) Then
      XtraMessageBox.Show("Bank code cannot contain filename characters like ':', '/', '?', '*', '<', '>' or '""'.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ntxtBankCode.Focus()
     Else
      ' BankCodeExist returns True when no row has this code, so a False (already used) result
      ' keeps focus in the field.
      If BankCodeExist(CInt(ntxtBankCode.Text)) = False Then
       ntxtBankCode.Focus()
      End If
     End If
    End If
   End If
  End If
 End Sub

 ''' <summary>
 ''' Returns True when the code is free and False, after showing a message, when a row already has
 ''' it.
 ''' </summary>
 Public Function BankCodeExist(ByVal nBankcode As Integer) As Boolean
  Dim dtTABLE As DataTable
  Dim SQuery
  Dim errormsg As String = ""
  SQuery = "SELECT "
  SQuery &= "*" & vbCrLf
  SQuery &= "FROM Sec_utibankmast" & vbCrLf
  ' The code is appended as an unquoted integer, unlike LD_FillDisplay, which quotes it as text.
  SQuery &= "WHERE NBANKCODE = " & nBankcode
  dtTABLE = ClsDb.ExecuteSQLReturnDataTable(SQuery, CommonFunctions.conn, CommonFunctions.ConnString, CommonFunctions.DBType(0), errormsg, Nothing)

  '**************************************************************************************************************
  '***************************************METHOD TO SHOW RECORDS EXISTS***************************************
  '*****************************************************************************************************************

  If dtTABLE.Rows.Count > 0 Then
   Dim E As DialogResult = XtraMessageBox.Show("Bank code already exists.", "CMM " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
   ntxtBankCode.Focus()
   Return (False)
  Else
   Return (True)
  End If
 End Function

 Private Sub LD_ShowGridVwData()
  ' The header height is set on every call, even when there are no rows to bind.
  grVwUTIBankMaster.ColumnPanelRowHeight = 30
  If ldt_DetlData Is Nothing Then Exit Sub
  If ldt_DetlData.Rows.Count > 0 Then
   ' The grid is bound only when rows exist. Callers clear it themselves when the list becomes
   ' empty.
   grConUTIBankMaster.DataSource = ldt_DetlData.DefaultView
   grVwUTIBankMaster.OptionsBehavior.Editable = False
   CommonFunctions.Call_Column_Format_Grid(grVwUTIBankMaster)
  End If
 End Sub

 Private Sub AFterFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConUTIBankMaster.Click
  ' Row clicks are ignored while editing, so the typed values are not replaced by the clicked row.
  If pcMode = "N" Or pcMode = "M" Then Exit Sub
  ' The data-source row index is used directly as an index into ldt_DetlData.Rows. This works
  ' because the grid is bound to that table's default view.
  Dim ind As Integer = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
  If (ind >= 0) Then
   DNFillDisplay.Position = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
   LD_FillDisplay(ldt_DetlData.Rows(ind).Item(0).ToString())
  End If
 End Sub

 Private Sub AFterFocusChange(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTIBankMaster.FocusedRowChanged
  ' The same editing guard as the click handler, applied when focus moves to another grid row.
  If pcMode = "N" Or pcMode = "M" Then Exit Sub
  Dim ind As Integer = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
  If (ind >= 0) Then
   DNFillDisplay.Position = ind
   LD_FillDisplay(ldt_DetlData.Rows(ind).Item(0).ToString())
  End If
 End Sub

 ''' <summary>
 ''' Despite its name, this handles the Print action. It loads a fresh copy of the list and passes
 ''' it to LD_GridFormat only when rows come back.
 ''' </summary>
 Private Sub Form_Activated() Handles Me.ePrint
  Try
   Dim ldtggrid As DataTable
   Dim lcQuery As String = ""
   Dim fldstring As String = ""
   lcQuery = ""
   lcQuery = lcQuery & "select NBANKCODE ,CBANKNAME "
   lcQuery = lcQuery & "from Sec_utibankmast   "
   ldtggrid = CommonFunctions.GetDataTable(lcQuery, Nothing)
   If Not ldtggrid Is Nothing Then
    If ldtggrid.Rows.Count > 0 Then
     LD_GridFormat(ldtggrid, Me, True, Nothing, Nothing, False, True, False)
    End If
   End If
  Catch ex As Exception
   CommonFunctions.ShowErrorMessage(ex, Me)
  End Try
 End Sub

 Private Sub frmUtiBankMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
  ' When maximized, the frmMenu logo and motto controls are sent behind the form.
  If (Me.WindowState = FormWindowState.Maximized) Then
   With frmMenu
    .PicApexLogo.SendToBack()
    .PnlCntrApexlogo.SendToBack()
    .lblapexMoto.SendToBack()
    .PnlApexMoto.SendToBack()
   End With
  ElseIf Me.WindowState = FormWindowState.Minimized Or _
         Me.WindowState = FormWindowState.Normal Then
   With frmMenu
   End With
  End If
 End Sub

 Private Sub frmUtiBankMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
  ' Outside editing, P and N press the navigator's Prev and Next buttons, so they follow the same
  ' range checks as clicking them.
  If pcMode <> "N" And pcMode <> "M" Then
   If e.KeyCode = Windows.Forms.Keys.P Then
    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
   ElseIf e.KeyCode = Windows.Forms.Keys.N Then
    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
   ElseIf e.KeyCode = Keys.F1 Then
    Help.ShowHelp(Me, Application.StartupPath & "\Billing.CHM", HelpNavigator.TopicId, "17080")
   End If
  End If
 End Sub

 Private Sub grVwexrcls_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTIBankMaster.KeyDown
  ' Grid key presses resync the editors with the focused row, using the same guard and lookup as a
  ' click.
  If pcMode = "N" Or pcMode = "M" Then Exit Sub
  Dim ind As Integer = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
  If (ind >= 0) Then
   DNFillDisplay.Position = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
   LD_FillDisplay(ldt_DetlData.Rows(ind).Item(0).ToString())
  End If
 End Sub

 Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
  Get
   ' Gives IMenuDetails the frmMenu item that opens this form.
   Menu = frmMenu.mnuutibank
  End Get
 End Property
End Class
