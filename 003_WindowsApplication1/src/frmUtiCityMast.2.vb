' Maintains the city master table tblUtiCityMast: it loads every row into moDataTable, binds that
' table to the grid and the navigator, and shows one record at a time in the code and name text
' boxes. Toolbar clicks and some keys raise private events, and each event has a handler for add,
' edit, delete, save, refresh, browse, find, Excel export or exit. mCucat holds the current mode,
' and while it is "I" or "U" the grid and navigator handlers leave the text boxes alone.
' FillDNFillDisplay must run before DisplayRecords or FillGrid read moDataTable, because it
' replaces that table. Option Compare Text makes every string comparison below case-insensitive.
Option Compare Text
Imports System.Collections
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Public Class frmUtiCityMast
  Implements IMenuDetails

  Private moLDToolBar As New LDToolBar
  ''' <summary>
  ''' Holds all city rows ordered by code, and is replaced on each FillDNFillDisplay. A row index
  ''' here matches the navigator position and the grid's data source row index.
  ''' </summary>
  Private moDataTable As New DataTable
  Private moLdcommFunc As New LDcommonFunctions
  ''' <summary>
  ''' Mode letter: "I" insert, "U" update, "D" delete, "R" refresh, "X" after save or cancel. The
  ''' same letter is sent to the stored procedure as iuact.
  ''' </summary>
  Private mCucat As String

#Region "Menu Events"
  ''' <summary>
  ''' Raised only inside this form, by BarManager_ItemClick and the Escape key, and each is handled
  ''' by the matching Handles Me method below.
  ''' </summary>
  Private Event frmAdd()
  Private Event frmEdit()
  Private Event frmDelete()
  Private Event frmRefresh()
  Private Event frmSave()
  Private Event frmBrowse()
  Private Event frmFind()
  Private Event frmExit()
  Private Event frmExcel()
#End Region

  ''' <summary>
  ''' Set True only by the Exit handler. Until then FormClosing cancels every close, and the city
  ''' name Leave check is skipped once it is set.
  ''' </summary>
  Private IsExiting As Boolean
  Private Property GridControl As Object

  Sub New()
    ' The wait window opens before the controls are built and is closed at the end of Load.
    WaitForm.Instance("Loading...", Me) = True
    InitializeComponent()
  End Sub
  Private Sub frmUtiCityMast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    If Not IsExiting Then
      e.Cancel = True
    End If
  End Sub
  Private Sub frmUtiCityMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    If e.KeyChar = ChrW(Keys.Escape) Then
      RaiseEvent frmRefresh()
    End If
  End Sub
  Private Sub frmUtiCityMast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    moLdcommFunc.LD_DisableCloseButton(Me.Handle)

    Me.Top = 0
    Me.Left = 0

    Dim lcErrStr As String = ""
    Dim oToolBar As Object
    Try

      ' Each entry is a caption, with & before its access key, followed by "$" and a number, and
      ' LD_ToolBar reads the list.
      Dim loToolBar As New ArrayList
      With loToolBar
        .Add("&Add$0")
        .Add("&Edit$1")
        .Add("&Delete$2")
        .Add("&Save$3")
        .Add("Ex&cel$4")
        .Add("&Find$5")
        .Add("&Browse$6")
        .Add("E&xit$7")
      End With

      moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loToolBar)

      FillDNFillDisplay()

      ' Column 0 is NCITYCODE, so the first city by code is shown. With no rows the text boxes and
      ' grid stay empty.
      If moDataTable.Rows.Count > 0 Then
        DisplayRecords(moDataTable.Rows(0)(0).ToString())
        FillGrid()
      End If
      moLdcommFunc.LD_EnableChange(Me, False)

      ' After loading, every toolbar item except Save is enabled, which is the browsing state.
      For Each oToolBar In brMainMenu.Items
        If oToolBar.name = "Save" Then
          oToolBar.enabled = False
        Else
          oToolBar.enabled = True
        End If
      Next
      ' The wait window that New showed closes once the screen has loaded, as its sibling masters' Load closes it
      ' (this one set it True again, so "Loading..." stayed over the screen and the menu).
      WaitForm.Instance("Loading...", Nothing) = False
    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  Private Sub FillDNFillDisplay()
    Try
      Dim lcErrStr As String = ""
      Dim lcQueryString As String = ""


      lcQueryString += " Select tblUtiCityMast.nCitycode as NCITYCODE, tblUtiCityMast.cCityname as CCITYNAME "
      lcQueryString += " From tblUtiCityMast tblUtiCityMast Order by tblUtiCityMast.nCityCode "

      ' moDataTable is replaced here even when the query reports an error.
      moDataTable = LD_DataTable(lcQueryString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

      ' A "99" prefix on the error string means success. Otherwise the text from the fourth
      ' character on is shown.
      If lcErrStr.Trim.Substring(0, 2) <> "99" Then
        XtraMessageBox.Show(lcErrStr.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        Exit Sub
      End If

      ' An empty result leaves the navigator bound to whatever it had before.
      If moDataTable.Rows.Count > 0 Then
        DNFillDisplay.DataSource = moDataTable.DefaultView
      End If
    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  Private Sub DisplayRecords(ByVal Lcstr As String)
    Try
      Dim lcerrStr As String = ""
      Dim lcQueryString As String = ""
      Dim loDatatable As DataTable
      ' In Visual Basic, an empty string also equals Nothing, so a blank code exits here too.
      If Lcstr = Nothing Then Exit Sub

      lcQueryString = ""
      lcQueryString += " Select tblUtiCityMast.nCitycode as nCitycode,tblUtiCityMast.cCityname as cCityName "
      ' Single quotes are doubled so a code like O'1 stays inside the SQL literal.
      lcQueryString += " from tblUtiCityMast tblUtiCityMast Where tblUtiCityMast.nCitycode =  '" & Lcstr.Trim.Replace("'", "''") & "' "

      loDatatable = LD_DataTable(lcQueryString, gcUserId, gcUserPass, gcDataString(0), lcerrStr)

      If lcerrStr.Trim.Substring(0, 2) <> "99" Then
        XtraMessageBox.Show(lcerrStr.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
      End If
      ' If no row matches, the text boxes keep the values they already showed.
      If loDatatable.Rows.Count = 0 Then Exit Sub

      ntxtUTICityCode.Text = Trim(loDatatable.Rows(0)("nCityCode").ToString)
      ctxtUTICityName.Text = Trim(loDatatable.Rows(0)("cCityName").ToString)

    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  ''' <summary>
  ''' Dispatches on the item Name without regard to case, and names that match nothing are ignored.
  ''' </summary>
  Private Sub BarManager_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
    Try
      If e.Item.Name = "Add" Then
        RaiseEvent frmAdd()
      ElseIf e.Item.Name = "Edit" Then
        RaiseEvent frmEdit()
      ElseIf e.Item.Name = "Save" Then
        RaiseEvent frmSave()
      ElseIf e.Item.Name = "Refresh" Then
        RaiseEvent frmRefresh()
      ElseIf e.Item.Name = "Exit" Then
        RaiseEvent frmExit()
      ElseIf e.Item.Name = "Delete" Then
        RaiseEvent frmDelete()
      ElseIf e.Item.Name = "Browse" Then
        RaiseEvent frmBrowse()
      ElseIf e.Item.Name = "Find" Then
        RaiseEvent frmFind()
      ElseIf e.Item.Name = "Excel" Then
        RaiseEvent frmExcel()
      End If
    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  Private Sub frmUtiCityMast_frmAdd() Handles Me.frmAdd
    Dim lcRoleStr As String = "Citymasteradd"
    Dim lcErrStr As String = ""
    ' Every editing handler first calls Checkrole with its own role string and stops silently when
    ' it returns False.
    If Checkrole(lcRoleStr, lcErrStr) = False Then Exit Sub

    moLdcommFunc.LD_ClearControls(Me)

    mCucat = "I"
    moLdcommFunc.LD_EnableChange(Me, True)
    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

    Dim oToolBar As Object
    For Each oToolBar In brMainMenu.Items

      ' Refresh and Exit are disabled, so an insert can only end through the Save prompt; its
      ' Cancel branch enables them again.
      If oToolBar.name = "Refresh" Or oToolBar.name = "Exit" Then
        oToolBar.enabled = False
      End If
    Next

    ' The navigator is disabled and mode "I" stops the grid handlers, so the new record cannot be
    ' overwritten by moving rows.
    DNFillDisplay.Enabled = False
    ctxtUTICityName.Text = ""

    ntxtUTICityCode.Focus()
  End Sub

  Private Sub frmUtiCityMast_frmBrowse() Handles Me.frmBrowse
    Dim loCommonBrowse As New FrmCommonBrowse
    Dim lcBrowseSQl As String = ""
    With loCommonBrowse
      lcBrowseSQl = ""
      lcBrowseSQl += " Select tblUtiCityMast.nCitycode as ""City-Code"",tblUtiCityMast.cCityName as ""City Name"" "
      lcBrowseSQl += " from tblUtiCityMast tblUtiCityMast Order by tblUtiCityMast.nCityCode "
      With loCommonBrowse
        .pcBrowFormCap = "Browse : UTI-City Master Details"
        .pcColWidth = "100,200"
        .pcBrowQuery = lcBrowseSQl
        .pcBrowseInputString = "nCitycode"
        .ShowDialog(Me)
      End With
    End With
    ' An empty return string means the dialog closed without a choice.
    If loCommonBrowse.pcBrowRetString = String.Empty Then
      loCommonBrowse.Dispose()
      Exit Sub
    End If
    DisplayRecords(loCommonBrowse.pcBrowRetString)
    ' pnNetPosition is used as both navigator position and grid row handle. That relies on the
    ' browse query and moDataTable both ordering by nCityCode.
    DNFillDisplay.Position = loCommonBrowse.pnNetPosition
    grVwUTICityMaster.FocusedRowHandle = loCommonBrowse.pnNetPosition
    loCommonBrowse.Dispose()
  End Sub
  Private Sub frmUtiCityMast_frmDelete() Handles Me.frmDelete
    Dim lcErrStr As String
    Dim lcRoleStr As String = "Citymasterdel"
    Dim lcErrStr1 As String = ""

    If Checkrole(lcRoleStr, lcErrStr1) = False Then Exit Sub

    If moDataTable.Rows.Count = 0 Then
      XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End If
    If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
      Exit Sub
    End If

    ' Deletes whatever code and name the text boxes currently show.
    WaitForm.Instance("Deleting...", Me) = True

    mCucat = "D"
    Dim loParm As New ArrayList
    With loParm
      ' Each parameter is a "¥"-separated string of name, two flag letters and value, and the
      ' value comes last.
      .Add("oresult¥O¥C¥")
      .Add("iuact¥I¥C¥" & mCucat)
      .Add("incitycode¥I¥N¥" & ntxtUTICityCode.Text)
      .Add("iccityname¥I¥C¥" & ctxtUTICityName.Text.Trim)
    End With
    lcErrStr = LD_ExecProcedure("ZENSATRO.SP_UTICITYMAST", loParm, gcUserId, gcUserPass, gcDataString(0), 1)

    WaitForm.Instance("Loading...", Nothing) = False
    ' On failure, the part before the first "~" is shown without its first two characters.
    Dim lcRetRelVal() As String = Split(lcErrStr, "~")
    If lcErrStr.Substring(0, 2) <> "99" Then
      XtraMessageBox.Show(lcRetRelVal(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End If
    FillDNFillDisplay()
    If mCucat = "D" Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
    moLdcommFunc.LD_ClearControls(Me)
    moLdcommFunc.LD_EnableChange(Me, False)
    ' After a delete the first remaining city is shown. If none remain, the grid is unbound,
    ' because FillGrid leaves an old binding in place on an empty table.
    If moDataTable.Rows.Count <> 0 Then
      DisplayRecords(moDataTable.Rows(0)(0).ToString)
      FillGrid()
      DNFillDisplay.Enabled = True
    Else
      grConUTICityMaster.DataSource = Nothing
    End If
  End Sub
  Private Sub frmUtiCityMast_frmEdit() Handles Me.frmEdit
    Dim lcRoleStr As String = "Citymasteredit"
    Dim lcErrStr As String = ""
    If Checkrole(lcRoleStr, lcErrStr) = False Then Exit Sub
    If moDataTable.Rows.Count > 0 Then
      mCucat = "U"
      moLdcommFunc.LD_EnableChange(Me, True)
      moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
      Dim oToolBar As Object
      For Each oToolBar In brMainMenu.Items
        If oToolBar.name = "Refresh" Or oToolBar.name = "Exit" Then
          oToolBar.enabled = False
        End If
      Next
      ' The code is the key in DisplayRecords and in the procedure call, so only the name can
      ' change during an edit.
      ntxtUTICityCode.Enabled = False
      DNFillDisplay.Enabled = False
      ctxtUTICityName.Focus()
    Else
      XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
      Exit Sub
    End If
  End Sub
  Private Sub frmUtiCityMast_frmExit() Handles Me.frmExit
    If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      ' IsExiting must be set before Close, or FormClosing cancels it. The menu items re-enabled
      ' here are presumably disabled while the screen is open.
      IsExiting = True
      With frmMenu
        .mnucompparameter.Enabled = True
        .mnCompany.Enabled = True
        .mnumandatory.Enabled = True
        .mnuResetDisplay.Enabled = True
        .mnuuticitymast.Enabled = True
      End With
      Me.Close()
    End If
  End Sub
  ''' <summary>
  ''' Also raised by the Escape key. It discards unsaved input and reloads the list.
  ''' </summary>
  Private Sub frmUtiCityMast_frmRefresh() Handles Me.frmRefresh
    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub

    mCucat = "R"
    moLdcommFunc.LD_ClearControls(Me)
    moLdcommFunc.LD_EnableChange(Me, False)

    Dim oToolBar As Object
    For Each oToolBar In brMainMenu.Items
      If oToolBar.name = "Save" Then
        oToolBar.enabled = False
      Else
        oToolBar.enabled = True
      End If
    Next

    FillDNFillDisplay()
    If moDataTable.Rows.Count > 0 Then
      DNFillDisplay.Enabled = True
      DisplayRecords(moDataTable.Rows(0)(0).ToString())
      FillGrid()
    Else
      grConUTICityMaster.DataSource = Nothing
    End If
  End Sub
  Private Sub frmUtiCityMast_frmSave() Handles Me.frmSave
    Dim lnResponse As String
    lnResponse = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

    If lnResponse = Windows.Forms.DialogResult.Yes Then
      ' Checks run in this order: code, name not starting with a digit (for example "9 Town" is
      ' rejected), name junk, then the lookup table.
      If Code_NoJunk(ntxtUTICityCode.Text) Then
        XtraMessageBox.Show("Code Cannot Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ntxtUTICityCode.Focus()
        Exit Sub
      End If

      ' The first-character check only runs on a non-blank name, because Substring(0, 1) throws on
      ' an empty string.
      If ctxtUTICityName.Text.Trim <> Nothing Then
        If IsNumeric(ctxtUTICityName.Text.Trim.Substring(0, 1)) Then
          XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
          ctxtUTICityName.Focus()
          Exit Sub
        End If
      End If
      If Code_NoJunk(ctxtUTICityName.Text) Then
        XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ctxtUTICityName.Focus()
        Exit Sub
      End If
      Dim LoValidate As New clsValidate
      Dim cSql1 As String = ""
      Dim cquerystring As String = " "
      cquerystring += " Select tblcitylookup.ccity as ""Name"" "
      cquerystring += " from ldbo.tblcitylookup@cmldlink "
      ' The name must match an entry in tblcitylookup across the database link, compared trimmed
      ' and in upper case. F2 in the text box opens the bulk master form.
      cquerystring += " Where trim(upper(tblcitylookup.ccity)) = '" & UCase(ctxtUTICityName.Text.Trim).Replace("'", "''") & "'"
      cSql1 = LoValidate.GetRecord(cquerystring)
      If cSql1 = "" Then
        XtraMessageBox.Show("Invalid City Name, Press F2 For Help", Me.Text)
        ctxtUTICityName.Focus()
        Exit Sub
      End If
      WaitForm.Instance("Saving...", Me) = True
      Dim loParm As New ArrayList
      With loParm
        .Add("oresult¥O¥C¥")
        .Add("iuact¥I¥C¥" & mCucat)
        .Add("incitycode¥I¥N¥" & ntxtUTICityCode.Text)
        .Add("iccityname¥I¥C¥" & ctxtUTICityName.Text.Trim)
      End With

      ' The same procedure serves insert and update, and mCucat ("I" or "U") tells it which.
      Dim lcErrStr As String = LD_ExecProcedure("ZENSATRO.SP_UTICITYMAST", loParm, gcUserId, gcUserPass, gcDataString(0), 1)
      WaitForm.Instance("Loading...", Nothing) = False
      Dim lcRetRelVal() As String = Split(lcErrStr, "~")
      If lcErrStr.Substring(0, 2) <> "99" Then
        XtraMessageBox.Show(lcRetRelVal(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        Exit Sub
      End If

      ' On success, the text after the "99" prefix is shown as the confirmation message.
      XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

      FillDNFillDisplay()
      ' The saved code is shown again, read back from the reloaded table.
      DisplayRecords(ntxtUTICityCode.Text)
      FillGrid()
      moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
      moLdcommFunc.LD_EnableChange(Me, False)
      DNFillDisplay.Enabled = True
      mCucat = "X"

    ElseIf lnResponse = Windows.Forms.DialogResult.No Then
      ' No keeps the record in edit, and the code box reopens only for an insert.
      moLdcommFunc.LD_EnableChange(Me, True)
      ntxtUTICityCode.Enabled = IIf(mCucat = "I", True, False)

    ElseIf lnResponse = Windows.Forms.DialogResult.Cancel Then
      ' Cancel drops the edit, returns to browsing and reloads the list.
      mCucat = "X"
      moLdcommFunc.LD_ClearControls(Me)
      moLdcommFunc.LD_EnableChange(Me, False)
      Dim oToolBar As Object
      For Each oToolBar In brMainMenu.Items
        If oToolBar.name = "Save" Then
          oToolBar.enabled = False
        Else
          oToolBar.enabled = True
        End If
      Next

      FillDNFillDisplay()
      If moDataTable.Rows.Count > 0 Then
        ' The grid's focused row is reused when there is one; otherwise the first city is shown.
        Dim RowHandle As Integer = grVwUTICityMaster.GetFocusedDataSourceRowIndex
        If RowHandle >= 0 Then
          DNFillDisplay.Position = grVwUTICityMaster.GetFocusedDataSourceRowIndex
          DisplayRecords(moDataTable.Rows(RowHandle)(0).ToString())
        Else
          DNFillDisplay.Position = 0
          DisplayRecords(moDataTable.Rows(0)(0).ToString())
        End If
        FillGrid()
      End If
      DNFillDisplay.Enabled = True ' 28-03-2008 on client request
    End If
  End Sub
  Private Sub frmUtiCityMast_frmFind() Handles Me.frmFind
    Dim loSearch As New frmCommonSearch
    Dim lcQueryString As String
    Dim ColPosition As Integer = 0
    With loSearch
      .pcSearchFormCap = "Find : UTI-City Master Details "
      lcQueryString = ""
      lcQueryString += " Select tblUtiCityMast.nCitycode as ""City-Code"",tblUtiCityMast.cCityName as ""City Name"" "
      lcQueryString += " from tblUtiCityMast tblUtiCityMast "
      pHelpon = ""

      With loSearch
        .pcColWidth = "100,200"
        .Height = 348
        .SearchSQL = lcQueryString
        .OrderBy = "Order by tblUtiCityMast.nCitycode"
        ' Field entries are separated by "¥", and each pairs a caption with its column, joined by
        ' "§".
        .SearchFiledsList = "UTI-City Code§tblUtiCityMast.nCitycode¥UTI-City Name§tblUtiCityMast.cCityName"
        .ShowDialog(Me)
      End With
    End With

    ' The first "¥"-separated element of the returned string is the city code.
    Dim oSearchRetVal() As String = Split(loSearch.pcSearchRetString, "¥")
    DisplayRecords(oSearchRetVal(0))
    ' Val turns the code into a number so it can be matched against the NCITYCODE column. A
    ' pnNetPosition of 0 means the row is found by value; any other value is used as the position
    ' directly.
    ColPosition = Val(oSearchRetVal(0).ToString())
    If loSearch.pnNetPosition = 0 Then
      Dim rowHandle As Integer = GetRowHandleByColumnValue(grVwUTICityMaster, "NCITYCODE", ColPosition)

      ' If the row was found:
      If rowHandle <> Integer.MinValue Then
        grVwUTICityMaster.FocusedRowHandle = rowHandle
      End If
    Else
      DNFillDisplay.Position = loSearch.pnNetPosition
      grVwUTICityMaster.FocusedRowHandle = loSearch.pnNetPosition
    End If
    loSearch.Dispose()
  End Sub
  Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
    Try
      Dim lnPosition As Integer = DNFillDisplay.Position

      ' The new position is computed from the current one. With 5 rows at position 4, Next gives
      ' 5, which fails the range check, so nothing changes.
      Select Case e.Button.ButtonType.ToString
        Case "First"
          lnPosition = 0
        Case "Last"
          lnPosition = moDataTable.Rows.Count - 1
        Case "Next"
          lnPosition = lnPosition + 1
        Case "Prev"
          lnPosition = lnPosition - 1
      End Select

      If lnPosition >= 0 And lnPosition < moDataTable.Rows.Count Then
        DisplayRecords(moDataTable.Rows(lnPosition)(0).ToString())
        grVwUTICityMaster.FocusedRowHandle = lnPosition
      End If
      ' The navigation is registered for any button press, whether or not the position changed.
      ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuuticitymast)

    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  ''' <summary>
  ''' Shared by both text boxes, and sender tells them apart by control name.
  ''' </summary>
  Private Sub ctxtUTICityName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtUTICityName.KeyDown, ntxtUTICityCode.KeyDown
    Try
      If e.KeyCode = Keys.F1 Then
        Select Case sender.name
          Case "ctxtUTICityName"
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2347")
          Case "ntxtUTICityCode"
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2346")
        End Select
      ElseIf e.KeyCode = Keys.F2 Then
        ' F2 opens the bulk master form. Any name it returns is written into whichever box raised
        ' the key, and the list is reloaded because new masters may have been added.
        Dim NewBulkForm As New frmAddBulkMasters
        NewBulkForm.mcoption = "UTICITY"
        NewBulkForm.ShowDialog(Me)
        If NewBulkForm.pcutimastername <> "" Then
          sender.Text = NewBulkForm.pcutimastername
        End If
        FillDNFillDisplay()
        FillGrid()
      End If
    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  Private Sub ctxtUTICityName_Leave(sender As Object, e As EventArgs) Handles ctxtUTICityName.Leave
    If IsExiting Then
      Exit Sub
    End If
    ' Only checked while inserting or updating. The blank check must come first, because
    ' Substring(0, 1) throws on an empty name.
    If mCucat = "I" Or mCucat = "U" Then
      If ctxtUTICityName.Text.Trim = "" Then
        XtraMessageBox.Show("Master Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ctxtUTICityName.Focus()
        Exit Sub
      End If
      If IsNumeric(ctxtUTICityName.Text.Trim.Substring(0, 1)) Then
        XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ctxtUTICityName.Focus()
        Exit Sub
      End If
      If Code_NoJunk(ctxtUTICityName.Text) Then
        XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ctxtUTICityName.Focus()
        Exit Sub
      End If
    End If
  End Sub
  Private Sub ntxtUTICityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtUTICityCode.Leave
    ' Only checked while inserting, since the code box is disabled during an edit.
    If mCucat = "I" Then
      If ntxtUTICityCode.Text.ToString.Trim = "" Then
        XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ntxtUTICityCode.Focus()
        Exit Sub
      End If

      If Code_NoJunk(ntxtUTICityCode.Text) Then
        XtraMessageBox.Show("Code Cannot Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ntxtUTICityCode.Focus()
        Exit Sub
      End If

      ' CityCodeExist returns 0 when the code is already taken.
      If CityCodeExist(ntxtUTICityCode.Text) = 0 Then ntxtUTICityCode.Focus()
    End If
  End Sub
  ''' <summary>
  ''' nCityCode is an Integer, so the caller's text is converted at the call and goes into the query
  ''' unquoted. Returns 0 and shows a message when the code exists, and -1 otherwise.
  ''' </summary>
  Function CityCodeExist(ByVal nCityCode As Integer) As Integer
    Dim lcErrStr As String = ""
    Dim lcQueryString As Object = ""
    lcQueryString += " Select tblUtiCityMast.nCitycode as nCitycode from tblUtiCityMast tblUtiCityMast "
    lcQueryString += " Where tblUtiCityMast.nCitycode = " & nCityCode

    Dim loDataTable As DataTable
    loDataTable = LD_DataTable(lcQueryString, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
    If loDataTable.Rows.Count > 0 Then
      XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ntxtUTICityCode.Focus()
      Return 0
    End If

    Return -1
  End Function

  ''' <summary>
  ''' Binds the same DefaultView as the navigator, so grid rows and navigator positions follow
  ''' moDataTable order. An empty table leaves the old binding in place.
  ''' </summary>
  Private Sub FillGrid()
    grVwUTICityMaster.ColumnPanelRowHeight = 30
    If moDataTable IsNot Nothing Then
      If moDataTable.Rows.Count > 0 Then
        grConUTICityMaster.DataSource = moDataTable.DefaultView
        grVwUTICityMaster.OptionsBehavior.Editable = False
        SetGridFeatures(grVwUTICityMaster)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Clicking a grid row shows that city, unless an insert or edit is in progress.
  ''' </summary>
  Private Sub grConNORBENOCityMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConUTICityMaster.Click
    If (mCucat = "I" Or mCucat = "U") Then Exit Sub

    ' GetFocusedDataSourceRowIndex gives the data source index, which stays valid for
    ' moDataTable.Rows even if the grid is sorted differently.
    Dim RowHandle As Integer = grVwUTICityMaster.GetFocusedDataSourceRowIndex
    If RowHandle >= 0 Then
      DNFillDisplay.Position = grVwUTICityMaster.GetFocusedDataSourceRowIndex
      DisplayRecords(moDataTable.Rows(RowHandle)(0).ToString())
    End If
  End Sub

  ''' <summary>
  ''' Keeps the navigator and text boxes in step with the grid's focused row outside insert and edit
  ''' mode.
  ''' </summary>
  Private Sub grVwUTICityMaster_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTICityMaster.FocusedRowChanged
    If (mCucat = "I" Or mCucat = "U") Then Exit Sub

    Dim RowHandle As Integer = grVwUTICityMaster.GetFocusedDataSourceRowIndex
    If RowHandle >= 0 Then
      DNFillDisplay.Position = RowHandle
      DisplayRecords(moDataTable.Rows(RowHandle)(0).ToString())
    End If
  End Sub
  ''To export details to excel
  Private Sub frmUtiCityMast_frmExcel() Handles Me.frmExcel
    Try
      Dim lcQueryString As String = ""
      Dim lcErrStr As String = ""

      lcQueryString = ""
      lcQueryString += " Select tblUtiCityMast.nCitycode as ""City-Code"",tblUtiCityMast.cCityName as ""City Name"" "
      lcQueryString += " from tblUtiCityMast tblUtiCityMast Order by tblUtiCityMast.nCityCode "
      ' Uses its own query with display headers, and the spreadsheet opens only when rows come
      ' back.
      Dim ods As DataTable = GetDataTable(lcQueryString)

      If ods IsNot Nothing Then
        If ods.Rows.Count > 0 Then FrmSpreadSheet.ShowDocument(ods, Me, True, Nothing, Nothing, False, True, False)
      End If
    Catch ex As Exception
      CatchOperations(ex, Me)
    End Try
  End Sub
  Private Sub frmUtiCityMast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
    ' When maximized, the main menu's logo and motto controls are sent behind other controls.
    If Me.WindowState = FormWindowState.Maximized Then
      With frmMenu
        .PicApexLogo.SendToBack()     '15Apr09 apex logo change
        .PnlCntrApexlogo.SendToBack() '15Apr09 apex logo change
        .lblapexMoto.SendToBack()     '15Apr09 apex logo change
        .PnlApexMoto.SendToBack()     '15Apr09 apex logo change
      End With
    ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
      With frmMenu
      End With
    End If
  End Sub
  Private Sub frmUtiCityMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Outside insert and edit, P and N press the navigator's Prev and Next buttons, and F1 opens
    ' this screen's help topic.
    If mCucat <> "I" And mCucat <> "U" Then
      If e.KeyCode = Keys.P Then
        DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
      ElseIf e.KeyCode = Keys.N Then
        DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)

      ElseIf e.KeyCode = Keys.F1 Then
        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2985")
      End If
    End If
  End Sub
  ''' <summary>
  ''' Keeps the displayed record in step after keyboard movement in the grid.
  ''' </summary>
  Private Sub grConUTICityMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTICityMaster.KeyDown
    If (mCucat = "I" Or mCucat = "U") Then Exit Sub

    Dim RowHandle As Integer = grVwUTICityMaster.GetFocusedDataSourceRowIndex
    If RowHandle >= 0 Then
      DNFillDisplay.Position = grVwUTICityMaster.GetFocusedDataSourceRowIndex
      DisplayRecords(moDataTable.Rows(RowHandle)(0).ToString())
    End If
  End Sub
  ''' <summary>
  ''' Returns the main menu item that belongs to this screen.
  ''' </summary>
  Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
    Get
      Return frmMenu.mnuuticitymast
    End Get
  End Property
End Class
