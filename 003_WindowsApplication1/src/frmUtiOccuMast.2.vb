' Runs a maintenance screen for occupation master records, each a numeric code and a name, shown
' through a data navigator, a read-only grid and two text boxes. Every record is loaded into
' moDataTable, and the navigator and grid are both bound to that table's DefaultView, so a
' navigator position, a grid data-source index and a moDataTable row index all refer to the same
' record. Toolbar clicks raise private events that the matching handlers below pick up, and mCucat
' holds the current mode. Grid, navigator and key handlers test that mode to decide whether they
' may replace the text boxes. Inserts, updates and deletes all go through one stored procedure,
' and the list is reloaded after each change.
Option Compare Text

Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Public Class frmUtiOccuMast
#Region "Variables"

    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds every master row from FillDNFillDisplay. Delete, Edit and the navigator rely on its
    ''' row count, and the grid handlers read codes from it by index.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag: "I" is set by Add, "U" by Edit, "D" by Delete, "R" by Refresh or Escape, and "X"
    ''' after a Save or a discarded edit. It is also sent as the action value to the stored
    ''' procedure.
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Set by the Refresh handler only when the user confirms, so the Escape handler can tell
    ''' whether the form was really cleared.
    ''' </summary>
    Private mlFormCleared As Boolean

#End Region
#Region "Dlegate Declatation"
    ''' <summary>
    ''' Each toolbar action has its own parameterless delegate and event, so BarManager_ItemClick
    ''' only raises an event and the handler is chosen through a Handles clause.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmExcelEventHandler()
#End Region
#Region "Event Declaration"
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
#End Region

    ''' <summary>
    ''' Only set by the Exit handler. Until then, FormClosing cancels every close, and the Leave and
    ''' Validating checks use it to stay quiet while the form shuts down.
    ''' </summary>
    Dim IsExiting As Boolean

    Public Sub New()
        ' The wait form is shown before the controls are built, and it is hidden again at the end
        ' of the Load handler.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmUtiOccuMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            ' The system close button is disabled in Load, so the confirmed Exit action is the
            ' only close that FormClosing lets through.
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtiOccuMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(27) Then
            ' Escape sets mode "R" before raising Refresh, so that ctxtOccupationName_Validating,
            ' which returns early in that mode, does not raise its blank-name error when focus
            ' moves to the confirmation box.
            Dim lcPrevCucat As String = mCucat
            mlFormCleared = False
            mCucat = "R"
            RaiseEvent frmRefresh()
            ' If the user answers No, the Refresh handler never sets the flag, so the earlier mode
            ' comes back and, for example, an unsaved Add stays in mode "I".
            If Not mlFormCleared Then
                mCucat = lcPrevCucat
            End If
        End If
    End Sub
    Private Sub frmUtiOccuMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            ' Each entry is a caption with an ampersand mnemonic, then a $ and a number, all
            ' passed as they are to LD_ToolBar.
            Dim lcToolBar As New System.Collections.ArrayList
            With lcToolBar
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, lcToolBar)
            ' The list has to be loaded first, because the record shown at start-up is read from
            ' the first row of moDataTable.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            End If
            Call moLdcommFunc.LD_EnableChange(Me, False)
            Dim loBarItems As Object
            ' Puts the toolbar in browse state: Save is disabled and every other item is enabled,
            ' the same as after Refresh or a discarded save.
            For Each loBarItems In Me.brMainMenu.Items
                If loBarItems.name = "Save" Then
                    loBarItems.enabled = False
                Else
                    loBarItems.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Me) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillDNFillDisplay()
        Try
            Dim pccount As String = ""
            Dim lcSelect As String = ""
            lcSelect = ""
            ' The upper-case column aliases matter: the Find handler looks up grid rows by the
            ' NOCCUPATIONCODE column name.
            lcSelect += " Select tblutiOccupationMast.nOccupationcode as NOCCUPATIONCODE, "
            lcSelect += " tblUtiOccupationMast.cOccupationname as COCCUPATIONNAME "
            lcSelect += " from tblutiOccupationMast tblutiOccupationMast Order by tblutiOccupationMast.nOccupationcode "
            ' Replaces the shared moDataTable. The status string comes back through pccount, and
            ' any status whose first two characters are not 99 is treated as a failure, with the
            ' text from the fourth character on shown as the message.
            moDataTable = LD_DataTable(lcSelect, gcUserId, gcUserPass, gcDataString(0), pccount)
            If pccount.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(pccount.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is rebound only when rows came back. An empty result leaves its data
            ' source as it was.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcSelect As String = ""
            ' In Visual Basic an empty string compares equal to Nothing, so an empty selection,
            ' such as a cancelled Find, also ends here.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            ' The code is pasted into the SQL without quotes, so only numeric text goes on. For
            ' example, "12" is queried, while "" or "A1" returns without changing the text boxes.
            If Not IsNumeric(Lcstr) Then
                Exit Sub
            End If
            Dim pccount As String = ""
            lcSelect = ""
            lcSelect += " Select tblUtiOccupationMast.nOccupationcode as nOccupationcode, "
            lcSelect += " tblUtiOccupationMast.cOccupationname as cOccupationname "
            lcSelect += " from tblUtiOccupationMast tblUtiOccupationMast " & _
                        "Where tblUtiOccupationMast.nOccupationcode =  " & Lcstr

            ' This local table hides the field of the same name, so looking up one record never
            ' replaces the full list behind the navigator and grid.
            Dim moDataTable As DataTable
            moDataTable = LD_DataTable(lcSelect, gcUserId, gcUserPass, gcDataString(0), pccount)
            If pccount.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(pccount.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            If moDataTable.Rows.Count = 0 Then
                Exit Sub
            End If
            Me.ntxtOccupationCode.Text = Trim(moDataTable(0)("nOccupationcode").ToString)
            Me.ctxtOccupationName.Text = Trim(moDataTable(0)("cOccupationname").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatch is by the bar item's Name, so renaming a toolbar item stops its action
            ' without any error.
            Select Case e.Item.Name
                Case "Add"
                    RaiseEvent frmAdd()
                Case "Edit"
                    RaiseEvent frmEdit()
                Case "Save"
                    RaiseEvent frmSave()
                Case "Refresh"
                    RaiseEvent frmRefresh()
                Case "Delete"
                    RaiseEvent frmDelete()
                Case "Browse"
                    RaiseEvent frmBrowse()
                Case "Find"
                    RaiseEvent frmFind()
                Case "Exit"
                    RaiseEvent frmExit()
                Case "Excel"
                    RaiseEvent frmExcel()

            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmUtiOccuMast_frmAdd() Handles Me.frmAdd
        ' Each edit action first checks its own role key: OCCUPATIONADD here, and OCCUPATIONEDIT
        ' and OCCUPATIONDEL below.
        If Not Checkrole("OCCUPATIONADD", " ") Then
            Exit Sub
        End If
        moLdcommFunc.LD_ClearControls(Me)
        Call moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
        Dim loBarItems As Object
        ' Refresh and Exit are disabled during an insert, so the user has to leave through Save,
        ' where Yes stores the record and No discards it.
        For Each loBarItems In Me.brMainMenu.Items
            If loBarItems.name = "Refresh" Or loBarItems.name = "Exit" Then
                loBarItems.enabled = False
            End If
        Next
        ' Mode "I" makes the grid click, focus-change and key handlers leave the text boxes alone,
        ' and turns on the blank, junk and duplicate checks in ntxtOccupationCode_Leave.
        mCucat = "I"
        Me.DNFillDisplay.Enabled = False
        Me.ntxtOccupationCode.Text = ""
        Me.ntxtOccupationCode.Focus()
    End Sub

    Private Sub frmUtiOccuMast_frmBrowse() Handles Me.frmBrowse
        Dim lcbrowSQL As String
        Dim Frm As New FrmCommonBrowse
        lcbrowSQL = ""
        lcbrowSQL += " Select tblUtiOccupationMast.nOccupationcode as ""Code"", "
        lcbrowSQL += " tblUtiOccupationMast.cOccupationname as ""Occupation Name"" "
        lcbrowSQL += " from tblUtiOccupationMast tblUtiOccupationMast Order by tblUtiOccupationMast.nOccupationcode "
        With Frm
            .pcBrowFormCap = "Browse : UTI-Occupation Master Details"
            .pcColWidth = "100,200"
            .pcBrowQuery = lcbrowSQL
            ' The browse form returns the value of this column in pcBrowRetString and the chosen
            ' row's index in pnNetPosition. An empty string means nothing was picked.
            .pcBrowseInputString = "nOccupationcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            DisplayRecords(Frm.pcBrowRetString)
            ' The browse query uses the same code order as the list query, so the returned index
            ' is used directly as both the navigator position and the grid row handle.
            DNFillDisplay.Position = .pnNetPosition
            grVwUTIOccuMaster.FocusedRowHandle = .pnNetPosition
        End With
    End Sub
    Private Sub frmUtiOccuMast_frmDelete() Handles Me.frmDelete
        Try
            If Not Checkrole("OCCUPATIONDEL", " ") Then
                Exit Sub
            End If
            ' The check is on the loaded list, not on the text boxes. Delete works on whichever
            ' record is shown in them.
            If moDataTable.Rows.Count = 0 Then
                XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance("Deleting...", Me) = True
                mCucat = "D"
                Dim pocoll As New System.Collections.ArrayList
                With pocoll
                    ' Each parameter entry joins a name and two fields with ¥, and any value is
                    ' appended after the last ¥. The delete call sends the same four parameters as
                    ' Save, with action "D".
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥" & mCucat)
                    .Add("inoccupationcode¥I¥N¥" & Me.ntxtOccupationCode.Text)
                    .Add("icoccupationname¥I¥C¥" & Me.ctxtOccupationName.Text.Trim)
                End With
                Dim pcRetvalue As String = CType(LD_ExecProcedure("ZENSATRO.SP_UTIOCCUPATIONMAST", pocoll, gcUserId, gcUserPass, gcDataString(0), 1), String)
                WaitForm.Instance("Loading...", Me) = False
                ' The procedure result is split on "~". On failure, the first segment without its
                ' two-character status is shown. On success, only the status prefix is tested.
                Dim lcConnection() As String = Split(CType(pcRetvalue, String), "~")
                If pcRetvalue.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcConnection(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' The list is reloaded before the controls are cleared and the first remaining row
                ' is shown. If no rows are left, the grid is unbound rather than left showing the
                ' deleted record.
                FillDNFillDisplay()
                If mCucat = "D" Then
                    XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                Call moLdcommFunc.LD_EnableChange(Me, False)
                If moDataTable.Rows.Count <> 0 Then
                    DisplayRecords(moDataTable.Rows(0)(0).ToString)
                    FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    grConUTIOccuMaster.DataSource = Nothing
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmUtiOccuMast_frmEdit() Handles Me.frmEdit
        If Not Checkrole("OCCUPATIONEDIT", " ") Then
            Exit Sub
        End If
        ' Editing needs at least one loaded record, because the update targets the code already
        ' shown in the text boxes.
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            Call moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
            Dim loBarItems As Object
            For Each loBarItems In Me.brMainMenu.Items
                If loBarItems.name = "Refresh" Or loBarItems.name = "Exit" Then
                    loBarItems.enabled = False
                End If
            Next
            ' The code is the key that the update matches on, so in mode "U" only the name can be
            ' changed.
            Me.ntxtOccupationCode.Enabled = False
            Me.DNFillDisplay.Enabled = False
            Me.ctxtOccupationName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
  
    Private Sub frmUtiOccuMast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' Must be set before Close, or FormClosing would cancel the close, and the Leave and
            ' Validating checks fire while the form closes.
            IsExiting = True

            ' The listed frmMenu menu items are re-enabled when this form closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutioccupation.Enabled = True
            End With
            Me.Close()
        End If
    End Sub
    Private Sub frmUtiOccuMast_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            ' This flag tells the Escape handler the clear went ahead, so it keeps mode "R"
            ' instead of restoring the earlier mode.
            mlFormCleared = True
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            Dim loBarItems As Object
            For Each loBarItems In Me.brMainMenu.Items
                If loBarItems.name = "Save" Then
                    loBarItems.enabled = False
                Else
                    loBarItems.enabled = True
                End If
            Next
            ' The list is reloaded rather than only cleared, so records changed elsewhere show up,
            ' and the first record is displayed again.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            Else
                grConUTIOccuMaster.DataSource = Nothing
            End If
        End If
    End Sub
    Private Sub frmUtiOccuMast_frmSave() Handles Me.frmSave
        ' The DialogResult is turned into a string and compared with vbYes, vbCancel and vbNo.
        ' Their numeric values match the DialogResult members, so Yes, Cancel and No each reach
        ' one branch.
        Dim msgReturn As String = CStr(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))
        If msgReturn = vbYes Then
            If Code_NoJunk(Me.ntxtOccupationCode.Text) = True Then
                XtraMessageBox.Show("Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtOccupationCode.Focus()
                Exit Sub
            End If
            If Trim(Me.ctxtOccupationName.Text.Trim) <> Nothing Then
                ' A name counts as starting with a number only if both tests accept its first
                ' character. For example, "9 Trades" is rejected and "Trader" passes on.
                If IsNumeric(Me.ctxtOccupationName.Text.Trim.Substring(0, 1)) Then
                    If Char.IsDigit(Me.ctxtOccupationName.Text.Trim.Chars(0)) Then
                        XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.ctxtOccupationName.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If Code_NoJunk(Me.ctxtOccupationName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOccupationName.Focus()
                Exit Sub
            End If
            Dim lovalidate As New clsValidate
            Dim pcValidSql As String = ""
            Dim pcAlias As String = ""
            pcValidSql = " "
            ' The name must match an entry in the customer occupation lookup read through a
            ' database link. Both sides are trimmed and upper-cased, so "farmer " matches
            ' "FARMER", and single quotes are doubled so that a name such as O'Neil stays inside
            ' the literal.
            pcValidSql += " Select upper(trim(tblCustomerOccupationLookup.cCustomeroccupationtype)) as ""Name"" "
            pcValidSql += " from dpcdsl.tblCustomerOccupationLookup@cmcdsllink "
            pcValidSql += " Where upper(trim(tblCustomerOccupationLookup.cCustomeroccupationtype)) = '" & UCase(Me.ctxtOccupationName.Text.Trim).Replace("'", "''") & "'"
            pcAlias = lovalidate.GetRecord(pcValidSql)
            ' An empty result from GetRecord is treated as no match, and the save stops before the
            ' procedure is called.
            If pcAlias = "" Then
                XtraMessageBox.Show("Invalid City Name, Press F2 For Help", Me.Text)
                ctxtOccupationName.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            Dim pocoll As New System.Collections.ArrayList
            With pocoll
                .Add("oresult¥O¥C¥")
                ' mCucat is still "I" or "U" here, so one procedure call does either an insert or
                ' an update.
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("inoccupationcode¥I¥N¥" & Me.ntxtOccupationCode.Text)
                .Add("icoccupationname¥I¥C¥" & Me.ctxtOccupationName.Text.Trim)
            End With
            Dim pcRetvalue As String = CType(LD_ExecProcedure("ZENSATRO.SP_UTIOCCUPATIONMAST", pocoll, gcUserId, gcUserPass, gcDataString(0), 1), String)
            WaitForm.Instance("Loading...", Me) = False
            Dim lcConnection() As String = Split(CType(pcRetvalue, String), "~")
            If pcRetvalue.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcConnection(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success, the procedure's own text after the two-character status is shown to the
            ' user.
            XtraMessageBox.Show(pcRetvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' The saved code is reloaded from the database, so the text boxes show the stored form
            ' of the record.
            DisplayRecords(Me.ntxtOccupationCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' Mode "X" is neither "I" nor "U", so grid clicks and navigation update the text boxes
            ' again.
            mCucat = "X"
        ElseIf msgReturn = vbCancel Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' Cancel goes back to editing. The code box is re-enabled only for an insert, because
            ' an update must not change the key.
            Me.ntxtOccupationCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf msgReturn = vbNo Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            Dim loBarItems As Object
            For Each loBarItems In Me.brMainMenu.Items
                If loBarItems.name = "Save" Then
                    loBarItems.enabled = False
                Else
                    loBarItems.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' After discarding changes, the record under the grid's focused row is shown
                ' again. If no row is focused (index below zero), it falls back to the first
                ' record.
                Dim pcposition As Integer = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex()
                If pcposition >= 0 Then
                    DNFillDisplay.Position = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(pcposition)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0)(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    Private Sub frmUtiOccuMast_frmFind() Handles Me.frmFind
        Dim frm As New frmCommonSearch
        Dim pcsql As String
        Dim pcarr() As String
        Dim pcselectvalue As Integer = 0
        ' pHelpon is cleared before the search form opens.
        pHelpon = ""
        pcsql = ""
        pcsql += " Select tblutiOccupationMast.nOccupationcode as ""Code"",tblutiOccupationMast.cOccupationname as ""Occupation Name"" "
        pcsql += " From tblutiOccupationMast tblutiOccupationMast"

        With frm
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = pcsql
            .pcSearchFormCap = "Find : UTI Occupation Master Details "
            .Height = 348
            .SearchSQL = pcsql
            .OrderBy = "Order by tblutiOccupationMast.nOccupationcode"
            ' Each searchable field is written as caption§column, and the fields are separated by
            ' ¥.
            .SearchFiledsList = "Occupation Code§tblutiOccupationMast.nOccupationcode¥Occupation Name§tblutiOccupationMast.cOccupationname"
            .ShowDialog(Me)
        End With
        ' The search returns ¥-separated values with the code first. If nothing is chosen, the
        ' code is empty: DisplayRecords ignores it, and Val turns it into 0.
        pcarr = Split(frm.pcSearchRetString, "¥")
        DisplayRecords(pcarr(0))
        pcselectvalue = CInt(Val(CStr(pcarr(0).ToString)))
        ' When the search gives position 0, the grid row is found by code value instead.
        ' Int32.MinValue means no row matched, and the focus is then left as it was.
        If frm.pnNetPosition = 0 Then
            Dim pnPosition As Integer = GetRowHandleByColumnValue(grVwUTIOccuMaster, "NOCCUPATIONCODE", pcselectvalue)
            If pnPosition <> Int32.MinValue Then
                grVwUTIOccuMaster.FocusedRowHandle = pnPosition
            End If
        Else
            DNFillDisplay.Position = frm.pnNetPosition
            grVwUTIOccuMaster.FocusedRowHandle = frm.pnNetPosition
        End If
    End Sub
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' The target index starts at the current position and is changed by the button type.
            ' For example, position 3 with Next gives 4, and Prev at position 0 gives -1.
            Dim pccount As Integer = DNFillDisplay.Position
            Dim pcaction As String = e.Button.ButtonType.ToString
            Select Case pcaction
                Case "First"
                    pccount = 0
                Case "Last"
                    pccount = moDataTable.Rows.Count - 1
                Case "Next"
                    pccount = pccount + 1
                Case "Prev"
                    pccount = pccount - 1
            End Select
            ' Out-of-range targets are skipped, so Next on the last row or Prev on the first shows
            ' nothing new. Other button types keep the current index and redisplay that record.
            If pccount >= 0 And pccount < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(pccount)(0).ToString)
                grVwUTIOccuMaster.FocusedRowHandle = pccount
            End If
            ' The navigation action is logged on every button click, including clicks that did not
            ' move to a new record.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutioccupation)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillGrid()
        If Not moDataTable Is Nothing Then
            If moDataTable.Rows.Count > 0 Then
                ' The grid uses the same DefaultView as the navigator, so a grid row and a
                ' navigator position point at the same moDataTable row. With no rows, the grid's
                ' binding is left untouched.
                grConUTIOccuMaster.DataSource = moDataTable.DefaultView
                Me.grVwUTIOccuMaster.OptionsBehavior.Editable = False
                SetGridFeatures(grVwUTIOccuMaster)
            End If
        End If
    End Sub
    Private Sub grConUTIOccuMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConUTIOccuMaster.Click
        ' While inserting or editing, clicking the grid must not load another record over unsaved
        ' input.
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        ' The data-source index is used directly as a moDataTable row, because the grid is bound
        ' to that table's view.
        Dim pcposition As Integer = Me.grVwUTIOccuMaster.GetFocusedDataSourceRowIndex()
        If pcposition >= 0 Then
            DNFillDisplay.Position = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(pcposition)(0).ToString)
        End If
    End Sub

    Private Sub ntxtOccupationCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtOccupationCode.Leave
        If IsExiting Then Exit Sub
        ' These checks run only in insert mode: the code must not be blank, must have no junk
        ' characters, and must not exist yet. Focus is sent back to the code box on each failure.
        If mCucat = "I" Then
            If Me.ntxtOccupationCode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ntxtOccupationCode.Focus()
                Exit Sub
            End If
            If Code_NoJunk(Me.ntxtOccupationCode.Text) = True Then
                XtraMessageBox.Show("Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ntxtOccupationCode.Focus()
                Exit Sub
            End If
            If OccupationCodeExist(Me.ntxtOccupationCode.Text) = False Then
                Me.ntxtOccupationCode.Focus()
                Exit Sub
            End If
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
   
    ''' <summary>
    ''' Returns False when the code is already on file, after showing the error itself, and True
    ''' when it is free. So a False result means the code cannot be used.
    ''' </summary>
    Function OccupationCodeExist(ByVal cOccupationCode As String) As Boolean
        Dim pcount As String = ""
        Dim lcSelect As String = ""
        lcSelect += " Select tblutiOccupationMast.nOccupationcode, tblutiOccupationMast.cOccupationname "
        lcSelect += " from tblutiOccupationMast tblutiOccupationMast "
        ' Here the code is compared as a quoted literal with quotes doubled, while DisplayRecords
        ' pastes it in unquoted after a numeric check.
        lcSelect += " Where tblutiOccupationMast.nOccupationcode = '" & cOccupationCode.Trim.Replace("'", "''") & "' "
        Dim dtb As DataTable
        dtb = LD_DataTable(lcSelect, gcUserId, gcUserPass, gcDataString(0), pcount)
        If dtb.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ntxtOccupationCode.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub grVwUTIOccuMaster_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTIOccuMaster.FocusedRowChanged
        ' As with a grid click, a focus change during insert or edit leaves the text boxes alone.
        ' This handler also runs when Find, Browse or the navigator set FocusedRowHandle.
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim pcposition As Integer = Me.grVwUTIOccuMaster.GetFocusedDataSourceRowIndex()
        If pcposition >= 0 Then
            DNFillDisplay.Position = pcposition
            DisplayRecords(moDataTable.Rows(pcposition)(0).ToString)
        End If
    End Sub

    Private Sub frmUtiOccuMast_frmExcel() Handles Me.frmExcel
        Try
            Dim pccount As String
            Dim lcSelect As String = ""
            pccount = ""
            lcSelect = ""
            lcSelect += " Select tblUtiOccupationMast.nOccupationcode as ""Code"", "
            lcSelect += " tblUtiOccupationMast.cOccupationname as ""Occupation Name"" "
            lcSelect += " from tblUtiOccupationMast tblUtiOccupationMast Order by tblUtiOccupationMast.nOccupationcode "
            ' The export uses the same columns and order as the browse query. The spreadsheet form
            ' opens only when at least one row came back.
            Dim llDataTable As DataTable = GetDataTable(lcSelect)
            If Not llDataTable Is Nothing Then
                If llDataTable.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(llDataTable, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmUtiOccuMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Only maximizing changes anything: four logo and motto controls on frmMenu are sent
        ' behind other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With

        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub
  
    ''' <summary>
    ''' Both text boxes share this handler, and sender decides the target. F1 opens that control's
    ''' help topic from the help file in the startup folder.
    ''' </summary>
    Private Sub ctxtOccupationName_KeyDown(sender As Object, e As KeyEventArgs) Handles ntxtOccupationCode.KeyDown, ctxtOccupationName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ntxtOccupationCode"
                        Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2591")
                    Case "ctxtOccupationName"
                        Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2592")
                End Select

            ElseIf e.KeyCode = Keys.F2 Then
                ' F2 opens the bulk master form for this master type. Any name it returns is
                ' written into whichever box raised the key, and the list and grid are reloaded in
                ' case records were added there.
                Dim pobjAddBulkMasters As New frmAddBulkMasters
                pobjAddBulkMasters.mcoption = "UTIOCCUPATION"
                pobjAddBulkMasters.ShowDialog(Me)
                If pobjAddBulkMasters.pcutimastername <> "" Then
                    sender.Text = pobjAddBulkMasters.pcutimastername
                End If
                FillDNFillDisplay()
                FillGrid()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub ctxtOccupationName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtOccupationName.Validating
        If IsExiting Then Exit Sub
        ' In mode "R" the form is being cleared, so an empty name must not raise an error.
        If mCucat = "R" Then
            Exit Sub
        End If
        ' An empty name is an error only while inserting or editing. In any other mode it is
        ' accepted without further checks.
        If Me.ctxtOccupationName.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
            XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' e.Cancel is never set. The check only moves focus back, so validation does not block
            ' the focus change itself.
            Me.ctxtOccupationName.Focus()
            Exit Sub
        End If
        If Me.ctxtOccupationName.Text.Trim = "" Then
            Exit Sub
        End If
        ' A name starting with a digit is rejected, and the junk-character test runs only on names
        ' that pass this first check.
        If IsNumeric(Me.ctxtOccupationName.Text.Trim.Substring(0, 1)) Then
            If Char.IsDigit(Me.ctxtOccupationName.Text.Trim.Chars(0)) Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtOccupationName.Focus()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            If Code_NoJunk(Me.ctxtOccupationName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtOccupationName.Focus()
                Exit Sub
            Else
                Exit Sub
            End If
        End If

    End Sub

    Private Sub frmUtiOccuMast_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Single-key shortcuts are ignored while inserting or editing, so typing P or N into the
        ' text boxes does not move between records.
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        ' P and N press the navigator's Prev and Next buttons, so they go through its range check
        ' and audit logging. F1 opens the help topic for the whole form.
        If e.KeyCode = Keys.P Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "3006")
        End If
    End Sub

    Private Sub grConUTIOccuMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConUTIOccuMaster.KeyDown
   
        ' Grid keystrokes follow the same rule as clicks: outside insert and edit modes, the
        ' record under the focused grid row is loaded into the text boxes.
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim pcposition As Integer = Me.grVwUTIOccuMaster.GetFocusedDataSourceRowIndex()
        If pcposition >= 0 Then
            DNFillDisplay.Position = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(pcposition)(0).ToString)
        End If
    End Sub
End Class
