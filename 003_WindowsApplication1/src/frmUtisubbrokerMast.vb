' Maintains the rows of utisubbroker_mast through a toolbar-driven form that shows one record's
' code and name in two text boxes, with a data navigator and a read-only grid both bound to the
' same in-memory table for moving between rows. Toolbar clicks are routed through private events
' to one handler each, and pcMode holds the value last set by the New, Edit, Delete, Cancel or
' Save path, which the leave validators, grid handlers and keyboard shortcuts all read. Reads
' build SQL text that may be passed through CommonCryptoEngine before SqlConnectionclass runs it,
' while writes send mode, code and name to one named routine. After every write,
' GetSubBrokerDetail reloads tbLabel so navigator positions and grid row indexes keep pointing at
' its rows. Option Compare Text makes every string comparison here, such as the mode and item-name
' checks, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Data
Imports DevExpress.Utils
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Data.SqlClient
Public Class frmUtisubbrokerMast
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the toolbar in Form_Load and switches whole groups of its items on or off when the
    ''' mode changes.
    ''' </summary>
    Dim ldTBar As New LDToolBar
    ''' <summary>
    ''' Holds every sub broker row in code/name order. The navigator position, the grid's
    ''' data-source row index and FillDisplay's lookups all index into these rows, so it must be
    ''' reloaded after each write.
    ''' </summary>
    Dim tbLabel As New System.Data.DataTable
    Dim ldCmF As New LDcommonFunctions
    ''' <summary>
    ''' Set by New_Click, Edit_Click, Delete_Click, Cancel_Click and Save_Click. The grid and key
    ''' handlers compare it against the two values that New_Click and Edit_Click set, and skip their
    ''' work while either one is active.
    ''' </summary>
    Private pcMode As String
    ''' <summary>
    ''' Raised only from toolbarbuttonclick (Cancel also from Escape), each event being handled by
    ''' exactly one method of this form.
    ''' </summary>
    Private Event BrowseClick()
    Private Event NewClick()
    Private Event EditClick()
    Private Event DeleteClick()
    Private Event SaveClick()
    Private Event CancelClick()
    Private Event SearchClick()
    Private Event CloseClick()
    Private Event ExportClick()

    Dim ldCtrlLeave As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
    ''' <summary>
    ''' Stays False until Close_Click confirms. FormClosing cancels any close while it is False, and
    ''' both leave validators skip their checks once it is True.
    ''' </summary>
    Dim allowFormClose As Boolean

    Public Sub New()
        ' Shows the wait form before the controls are built. Form_Load hides it with the same key
        ' at the end of a successful load.
        WaitForm.Instance(AT(1213146), Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmUtisubbrokerMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is only allowed through Close_Click, which sets the flag first. Any other close
        ' request, such as one from the system menu, is cancelled here.
        If allowFormClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtisubbrokerMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape goes through the same CancelClick path as the toolbar, so the user still gets the
        ' confirmation prompt.
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent CancelClick()
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disables the window close button and pins the form to the top-left corner before
        ' building the toolbar from the list of item keys below.
        ldCmF.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Dim tmpToolArr As System.Collections.ArrayList
        Dim index As Integer
        Dim chkButton As Object
        Try
            tmpToolArr = New System.Collections.ArrayList
            With tmpToolArr
                index = .Add(AT(1331368))
                index = .Add(AT(1331381))
                index = .Add(AT(1331417))
                .Add(AT(1331436))
                .Add(AT(1897656))
                index = .Add(AT(1897673))
                index = .Add(AT(1897688))
                index = .Add(AT(1897707))
            End With
            ldTBar.LD_ToolBar(Me, brMainMenu, Bar1, tmpToolArr)
            ' Loads tbLabel first. The first row is displayed only when rows exist, and on an
            ' empty table the text boxes and grid stay unfilled.
            Call GetSubBrokerDetail()


            If tbLabel.Rows.Count > 0 Then
                Call FillDisplay(tbLabel.Rows(0).Item(0).ToString())
                Call FillGrid()
            End If
            ' Starts in read-only mode. Every toolbar item is enabled except the one that
            ' toolbarbuttonclick routes to SaveClick, because there is nothing to save yet.
            ldCmF.LD_EnableChange(Me, False)
            For Each chkButton In brMainMenu.Items
                If chkButton.Name = AT(71280) Then
                    chkButton.Enabled = False
                Else
                    chkButton.Enabled = True
                End If
            Next
            WaitForm.Instance(AT(1213146), Nothing) = False
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the shared tbLabel with every row, ordered by cop_flag and then name, and binds the
    ''' navigator to its DefaultView. Callers then use tbLabel.Rows(0) or a grid index to pick a
    ''' record to show.
    ''' </summary>
    Private Sub GetSubBrokerDetail()
        Try
            Dim SQLStmt As String
            SQLStmt = ""
            SQLStmt = SQLStmt & "select   s.nsubbrokercode ,s.cop_flag , "
            SQLStmt = SQLStmt & "  s.csubbrokername"
            SQLStmt = SQLStmt & " from utisubbroker_mast s "
            SQLStmt = SQLStmt & "order by s.cop_flag,s.csubbrokername asc  "

            ' When the global flag is "TRUE", a random key is appended after an "&EncDecKey="
            ' marker and the statement is logged both before and after EncryptSql. The same block
            ' appears before every query in this form.
            If GstrEncSEC_KEY = "TRUE" Then
                EncDecKey = Rnd()
                SQLStmt = SQLStmt + "&EncDecKey=" + EncDecKey
                Logger.WriteLog(LogCategory.Debug, AT(38023) & SQLStmt)
                SQLStmt = CommonCryptoEngine.EncryptSql(SQLStmt, "CBA")
                Logger.WriteLog(LogCategory.Debug, AT(38089) & SQLStmt)
            End If
            Dim strError As String = String.Empty
            tbLabel = SqlConnectionclass.GetDataTable(SQLStmt, GstrConnectionString, GstrProviderName, CommonDBCommand(0), strError, GstrEncSEC_KEY)

            ' A result string that does not start with the two characters "13" is shown to the
            ' user without its first two characters, and the method exits before the navigator is
            ' rebound.
            If Not strError.Trim.Substring(0, 2) = "13" Then
                XtraMessageBox.Show(strError.Substring(2).Trim, AT(1127371) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If tbLabel.Rows.Count > 0 Then
                DNFillDisplay.DataSource = tbLabel.DefaultView
            End If
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Shows a single record by its code. It queries the table again rather than reading tbLabel,
    ''' so the boxes always reflect the stored row.
    ''' </summary>
    Private Sub FillDisplay(ByVal nval As String)
        Try
            Dim tbData As DataTable
            Dim SQLStmt As String = ""
            ' Both Nothing and any text that is not a whole number, such as "" or "abc", leave the
            ' current display unchanged. Only the parsed Long's own text, for example "12" for
            ' input "12", goes into the WHERE clause.
            If nval = Nothing Then
                Exit Sub
            End If
            Dim nCode As Long
            If Not Long.TryParse(nval, nCode) Then
                Exit Sub
            End If
            SQLStmt = ""
            SQLStmt = SQLStmt & "select s.nsubbrokercode ,s.cop_flag , "
            SQLStmt = SQLStmt & "  s.csubbrokername"
            SQLStmt = SQLStmt & " from utisubbroker_mast s "
            SQLStmt = SQLStmt + " where NSUBBROKERCODE=" + nCode.ToString()
            If GstrEncSEC_KEY = "TRUE" Then
                EncDecKey = Rnd()
                SQLStmt = SQLStmt + "&EncDecKey=" + EncDecKey
                Logger.WriteLog(LogCategory.Debug, AT(38023) & SQLStmt)
                SQLStmt = CommonCryptoEngine.EncryptSql(SQLStmt, "CBA")
                Logger.WriteLog(LogCategory.Debug, AT(38089) & SQLStmt)
            End If

            Dim strError As String = String.Empty
            tbData = SqlConnectionclass.GetDataTable(SQLStmt, GstrConnectionString, GstrProviderName, CommonDBCommand(0), strError, GstrEncSEC_KEY)

            ' Unlike GetSubBrokerDetail, an error result is only reported here. The method then
            ' continues to the row check.
            If Not strError.Trim.Substring(0, 2) = "13" Then
                Dim rei As DialogResult = XtraMessageBox.Show(strError.Substring(2).Trim, AT(1127371) & Me.Text, MessageBoxButtons.OK)
            End If

            ' A code with no matching row leaves the text boxes as they were. Only code and name
            ' are copied to the controls.
            If tbData.Rows.Count = 0 Then Exit Sub
            ntxtSubBrokerCode.Text = Trim(tbData(0).Item("nsubbrokercode").ToString())
            ctxtSubBrokerName.Text = Trim(tbData(0).Item("csubbrokername").ToString())
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Translates the clicked toolbar item's name into one of the private events, so the action
    ''' handlers run the same way whether they are reached from here or from a keystroke. Names that
    ''' match no case are ignored.
    ''' </summary>
    Private Sub toolbarbuttonclick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case AT(1331807)
                    RaiseEvent NewClick()
                Case AT(71262)
                    RaiseEvent EditClick()
                Case AT(71280)
                    RaiseEvent SaveClick()
                Case AT(71298)
                    RaiseEvent CancelClick()
                Case AT(1280714)
                    RaiseEvent DeleteClick()
                Case AT(1331825)
                    RaiseEvent BrowseClick()
                Case AT(1331838)
                    RaiseEvent SearchClick()
                Case AT(71289)
                    RaiseEvent CloseClick()
                Case AT(1331814)
                    RaiseEvent ExportClick()
            End Select
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try
    End Sub


    Private Sub New_Click() Handles Me.NewClick
        Dim pcMenuName As String = AT(6489243)
        Dim pcRight As String = AT(5403)
        Dim ToolbarButtonIndex As Object
        ' The rights check uses this form's menu key with the right key. When it fails, nothing
        ' changes.
        If Not CheckUserRights(pcMenuName, pcRight) Then Exit Sub
        ' Clears and unlocks the controls, then sets the toolbar state. The items matching the
        ' Cancel and Close cases of toolbarbuttonclick are switched off in addition.
        ldCmF.LD_ClearControls(Me)
        pcMode = AT(135876)
        ldCmF.LD_EnableChange(Me, True)
        ldTBar.LD_EnableDisableToolBar(Me.brMainMenu, AT(1884))
        For Each ToolbarButtonIndex In Me.brMainMenu.Items
            If ToolbarButtonIndex.Name = AT(71298) Or ToolbarButtonIndex.Name = AT(71289) Then
                ToolbarButtonIndex.Enabled = False
            End If
        Next
        ' The navigator is locked so that moving to another row cannot overwrite the new entry.
        ' The grid handlers also skip their work while pcMode holds this value.
        Me.DNFillDisplay.Enabled = False
        Me.ntxtSubBrokerCode.Text = ""
        Me.ntxtSubBrokerCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over code and name. When it returns a code, the method
    ''' displays that record and moves the navigator and grid focus to the position the dialog
    ''' reports.
    ''' </summary>
    Private Sub browse_Click() Handles Me.BrowseClick
        Dim frm As New FrmCommonBrowse
        Dim SqlStmt As String = ""

        SqlStmt = SqlStmt & "SELECT Distinct "
        SqlStmt = SqlStmt & " NSUBBROKERCODE,"
        SqlStmt = SqlStmt & " CSUBBROKERNAME "
        SqlStmt = SqlStmt & " from UTISUBBROKER_MAST "
        If GstrEncSEC_KEY = "TRUE" Then
            EncDecKey = Rnd()
            SqlStmt = SqlStmt + "&EncDecKey=" + EncDecKey
            Logger.WriteLog(LogCategory.Debug, AT(38023) & SqlStmt)
            SqlStmt = CommonCryptoEngine.EncryptSql(SqlStmt, "CBA")
            Logger.WriteLog(LogCategory.Debug, AT(38089) & SqlStmt)
        End If

        With frm
            .pcBrowFormCap = AT(6489693)
            .pcColWidth = AT(968753)
            .pcBrowQuery = SqlStmt
            .pcBrowseInputString = "nsubbrokercode"
            Dim ei As DialogResult = .ShowDialog(Me)
            ' An empty return string means nothing was chosen, so the display and positions stay
            ' as they were.
            If .pcBrowRetString = String.Empty Then Exit Sub
            Call FillDisplay(frm.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
            Me.grVwUTISubBroker.FocusedRowHandle = .pnNetPosition
        End With
    End Sub

    Private Sub Edit_Click() Handles Me.EditClick
        Dim pcMenuName As String = AT(6489920)
        Dim pcRight As String = AT(5403)
        Dim ToolbarButtonIndex As Object
        If Not CheckUserRights(pcMenuName, pcRight) Then Exit Sub
        ' Edit needs at least one loaded row. Otherwise the user only gets a message and pcMode is
        ' left unchanged.
        If tbLabel.Rows.Count > 0 Then
            pcMode = AT(149407)
            ldCmF.LD_EnableChange(Me, True)
            ldTBar.LD_EnableDisableToolBar(Me.brMainMenu, AT(71262))
            For Each ToolbarButtonIndex In Me.brMainMenu.Items
                If ToolbarButtonIndex.Name = AT(71298) Or ToolbarButtonIndex.Name = AT(71289) Then
                    ToolbarButtonIndex.Enabled = False
                End If
            Next
            ' The code field is locked because the save routine receives the displayed code as the
            ' record to update. Only the name can change in this mode.
            ntxtSubBrokerCode.Enabled = False
            Me.DNFillDisplay.Enabled = False
            ctxtSubBrokerName.Focus()
        Else
            Dim rei As DialogResult = XtraMessageBox.Show(AT(1923607), AT(1127371) & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' After a rights check and a Yes confirmation, the method sends the delete mode with the
    ''' displayed code and name to the same routine Save_Click uses, then reloads and shows the
    ''' first remaining row.
    ''' </summary>
    Private Sub Delete_Click() Handles Me.DeleteClick
        Dim pcMenuName As String = AT(6489762)
        Dim pcRight As String = AT(5403)
        Dim index As Integer
        If Not CheckUserRights(pcMenuName, pcRight) Then Exit Sub
        If tbLabel.Rows.Count = 0 Then
            Dim rei As DialogResult = XtraMessageBox.Show(AT(1923607), AT(1127371) & Me.Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show(AT(1895483), AT(1127371) & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance(AT(1332259), Me) = True
                pcMode = AT(68899)
                ' Each parameter is a key string from AT with its value appended. Mode, code and
                ' name are built in the same order as in Save_Click, so the routine tells the
                ' operations apart by mode alone.
                Dim MyArrary As New ArrayList
                Dim RetString As String
                Dim LocArr() As String
                With MyArrary
                    .Add(AT(68702))
                    index = .Add(AT(752308) & pcMode)
                    .Add(AT(6489787) & ntxtSubBrokerCode.Text)
                    index = .Add(AT(6489828) & ctxtSubBrokerName.Text.Trim)
                End With
                RetString = SqlConnectionclass.ExecuteNonQueryStringPro(AT(6489869), MyArrary, GstrConnectionString, GstrProviderName, CommonDBCommand(0), 1)
                WaitForm.Instance(AT(1213146), Nothing) = False
                LocArr = Split(RetString, AT(742841))
                ' On failure, the first piece of the split result, without its two-character
                ' prefix, is shown, and the form stays in delete mode with the record still
                ' displayed.
                If RetString.Substring(0, 2) <> "13" Then
                    XtraMessageBox.Show(LocArr(0).Substring(2), AT(1127371) & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                GetSubBrokerDetail()
                ' pcMode still holds the value set before the call, because GetSubBrokerDetail
                ' does not touch it, so the confirmation message follows each successful delete.
                If pcMode = AT(68899) Then
                    Dim rei As DialogResult = XtraMessageBox.Show(AT(1923654), AT(1127371) & Me.Text, MessageBoxButtons.OK)
                End If
                MyArrary.Clear()
                ldTBar.LD_EnableDisableToolBar(Me.brMainMenu, AT(71280))
                ldCmF.LD_ClearControls(Me)
                ldCmF.LD_EnableChange(Me, False)
                ' When the last row has been deleted, the grid is unbound so it does not keep
                ' showing the old view.
                If tbLabel.Rows.Count <> 0 Then
                    FillDisplay(tbLabel.Rows(0).Item(0).ToString())
                    Call FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    Me.grConUTISubBroker.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub Close_Click() Handles Me.CloseClick
        ' allowFormClose must be set before Close so FormClosing lets it through. The parent menu
        ' items are re-enabled and the grid unbound before the form is disposed.
        If XtraMessageBox.Show(AT(1800114), AT(1127371) & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            allowFormClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutisubbrok.Enabled = True
            End With
            Me.grConUTISubBroker.DataSource = Nothing
            GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, discards any entry, returns to read-only mode and reloads tbLabel.
    ''' It then displays the first row, or unbinds the grid if the table is now empty.
    ''' </summary>
    Private Sub Cancel_Click() Handles Me.CancelClick
        If XtraMessageBox.Show(AT(1814868), AT(1127371) & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' This is the same value Save_Click sets after a successful save, so neither the grid
            ' handlers nor the key handlers treat it as an entry mode.
            pcMode = AT(68896)
            Dim chkButton As Object
            ldCmF.LD_ClearControls(Me)
            ldCmF.LD_EnableChange(Me, False)
            For Each chkButton In brMainMenu.Items
                If chkButton.Name = AT(71280) Then
                    chkButton.Enabled = False
                Else
                    chkButton.Enabled = True
                End If
            Next
            GetSubBrokerDetail()

            If tbLabel.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                FillDisplay(tbLabel.Rows(0).Item(0).ToString())
                FillGrid()
            Else
                Me.grConUTISubBroker.DataSource = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' The prompt's result is stored in a String and compared with DialogResult values: Yes (6)
    ''' validates and saves, No (7) returns to editing, and Cancel (2) abandons the entry.
    ''' </summary>
    Private Sub Save_Click() Handles Me.SaveClick
        Dim RetString As String
        Dim nChoice As String
        Dim index As Integer
        nChoice = XtraMessageBox.Show(AT(1896365), AT(1127371) & Me.Text, MessageBoxButtons.YesNoCancel)

        If nChoice = DialogResult.Yes Then
            ' Checks run in this order: code present, then name not starting with a digit, then
            ' name present. Each failure refocuses the offending field and stops the save.
            If LD_IsEmpty(ntxtSubBrokerCode.Text) Then
                Dim rei As DialogResult = XtraMessageBox.Show(AT(5143991), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ntxtSubBrokerCode.Focus()
                Exit Sub
            End If

            ' Comparing with Nothing in VB treats Nothing as an empty string, so a blank name
            ' skips the first-character test. This avoids Substring(0, 1) on an empty string. A
            ' name like "1ABC" is rejected.
            If ctxtSubBrokerName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtSubBrokerName.Text.Trim.Substring(0, 1)) Then
                    Dim rei As DialogResult = XtraMessageBox.Show(AT(4890238), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSubBrokerName.Focus()
                    Exit Sub
                End If
            End If

            If LD_IsEmpty(ctxtSubBrokerName.Text) = True Then
                XtraMessageBox.Show(AT(4991951), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubBrokerName.Focus()
                Exit Sub
            End If


            WaitForm.Instance(AT(1256281), Me) = True

            Dim MyArrary As New ArrayList
            With MyArrary
                index = .Add(AT(68702))
                .Add(AT(752308) & pcMode)
                index = .Add(AT(6489787) & ntxtSubBrokerCode.Text)
                index = .Add(AT(6489828) & ctxtSubBrokerName.Text.Trim)
            End With
            ' One routine serves both insert and update. pcMode, taken from New_Click or
            ' Edit_Click, tells it which to do.
            RetString = SqlConnectionclass.ExecuteNonQueryStringPro(AT(6489869), MyArrary, GstrConnectionString, GstrProviderName, CommonDBCommand(0), 1)
            WaitForm.Instance(AT(1213146), Nothing) = False
            Dim LocArr() As String = Split(RetString, AT(742841))
            If RetString.Substring(0, 2) <> "13" Then
                Dim rei As DialogResult = XtraMessageBox.Show(LocArr(0).Substring(2), AT(1127371) & Me.Text, MessageBoxButtons.OK)
            Else
                ' On success, the returned text after the two-character prefix is shown. The
                ' method then reloads tbLabel and redisplays the saved code so the display matches
                ' the stored row.
                XtraMessageBox.Show(RetString.Substring(2), AT(1127371) & Me.Text, MessageBoxButtons.OK)
                MyArrary.Clear()
                GetSubBrokerDetail()
                FillDisplay(ntxtSubBrokerCode.Text)
                FillGrid()
                pcMode = AT(68896)
                ldTBar.LD_EnableDisableToolBar(Me.brMainMenu, AT(71280))
                ldCmF.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf nChoice = 7 Then
            ldCmF.LD_EnableChange(Me, True)

            ' pcMode keeps its mode so the entry can continue. The code field stays editable only
            ' if a new record was being added.
            Me.ntxtSubBrokerCode.Enabled = IIf(pcMode = AT(135876), True, False)

        ElseIf nChoice = 2 Then
            ' Abandoning reloads the table and tries to keep the record that the grid still has
            ' focused. A negative data-source index, for example when no row is focused, falls
            ' back to the first row.
            pcMode = AT(1142767)
            ldCmF.LD_ClearControls(Me)
            ldCmF.LD_EnableChange(Me, False)
            Dim chkButton As Object
            For Each chkButton In brMainMenu.Items
                If chkButton.Name = AT(71280) Then
                    chkButton.Enabled = False
                Else
                    chkButton.Enabled = True
                End If
            Next
            Call GetSubBrokerDetail()
            If tbLabel.Rows.Count > 0 Then
                Dim rrr As Int32
                rrr = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
                If rrr >= 0 Then
                    DNFillDisplay.Position = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
                    FillDisplay(tbLabel.Rows.Item(rrr).Item(0).ToString())
                Else
                    DNFillDisplay.Position = 0
                    FillDisplay(tbLabel.Rows(0).Item(0).ToString())
                End If
                Call FillGrid()

            End If

            DNFillDisplay.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog over code and name. The chosen code is displayed and the grid
    ''' focus follows it, either by the returned position or by looking the code up in the grid.
    ''' </summary>
    Private Sub Search_Click() Handles Me.SearchClick
        Dim frmSrch As New frmCommonSearch
        Dim narrSrch() As String
        Dim nPosition As Integer = 0
        Dim SearchSql As String
        Dim nDecryparr() As String
        frmSrch.pcSearchFormCap = AT(6489947)
        SearchSql = ""
        SearchSql = SearchSql & "select s.nsubbrokercode ,s.cop_flag ,s.csubbrokername"
        SearchSql = SearchSql & " from utisubbroker_mast s order by nsubbrokercode"
        If GstrEncSEC_KEY = "TRUE" Then
            EncDecKey = Rnd()
            SearchSql = SearchSql + "&EncDecKey=" + EncDecKey
            Logger.WriteLog(LogCategory.Debug, AT(38023) & SearchSql)
            SearchSql = CommonCryptoEngine.EncryptSql(SearchSql, "CBA")
            Logger.WriteLog(LogCategory.Debug, AT(38089) & SearchSql)
        End If

        ' With the flag on, the statement just encrypted is passed through DecryptSql, and only
        ' the text before the "&EncDecKey=" marker is kept. frmCommonSearch therefore receives the
        ' statement without the suffix.
        If GstrEncSEC_KEY = "TRUE" Then
            SearchSql = CommonCryptoEngine.DecryptSql(SearchSql, AT(69177))
            nDecryparr = Split(SearchSql, "&EncDecKey=")
            SearchSql = nDecryparr(0).ToString
        End If


        GCHelpStr = ""
        With frmSrch
            .pcSearchFormCap = AT(6490353)
            .pcColWidth = AT(968753)
            .Height = 348
            .SearchSQL = SearchSql
            .OrderBy = "1"
            .SearchFiledsList = "0-1#65#Code" & Chr(2) & "1-1#65#sub broker name" & Chr(2)
            Dim iRes As DialogResult = .ShowDialog(Me)
        End With
        ' An empty return string splits into one empty element. FillDisplay ignores it because it
        ' is not a number, and Val gives 0.
        narrSrch = Split(frmSrch.pcSearchRetString, AT(5304))
        FillDisplay(narrSrch(0))
        nPosition = Val(narrSrch(0).ToString)
        ' A reported position of 0 triggers a lookup of the grid row whose NSUBBROKERCODE equals
        ' the chosen code. Int32.MinValue from that lookup means no match, and the focus is left
        ' unchanged.
        If frmSrch.pnNetPosition = 0 Then
            Dim Idx As Int32
            Idx = LD_GridViewGetRowHandleByRowValue(grVwUTISubBroker, "NSUBBROKERCODE", nPosition)
            If Idx <> Int32.MinValue Then
                Me.grVwUTISubBroker.FocusedRowHandle = Idx
            End If
        Else
            DNFillDisplay.Position = frmSrch.pnNetPosition
            Me.grVwUTISubBroker.FocusedRowHandle = frmSrch.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's current position and the button type (first,
    ''' last, next or previous), then displays that tbLabel row and focuses the same grid row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim i As Integer
        Dim nCmdType As String
        Try
            i = DNFillDisplay.Position
            nCmdType = e.Button.ButtonType.ToString
            Select Case nCmdType
                Case AT(1791585)
                    i = 0
                Case AT(1791634)
                    i = tbLabel.Rows.Count - 1
                Case AT(1919984)
                    i = i + 1
                Case AT(1919993)
                    i = i - 1
            End Select
            ' Targets outside 0 to Count-1 are ignored. For example, "next" from position 4 of 5
            ' rows gives 5, so the display stays put. The navigation is audited whether or not the
            ' row changed.
            If i >= 0 And i < tbLabel.Rows.Count Then
                FillDisplay(tbLabel.Rows(i).Item(0).ToString())
                Me.grVwUTISubBroker.FocusedRowHandle = i
            End If
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutisubbrok)
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try
    End Sub
    Private Sub SubBrokerCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ntxtSubBrokerCode.KeyDown
        Try
            ' F1 opens the help file under the startup folder, at a topic chosen by the control's
            ' name.
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ntxtSubBrokerCode"
                        Help.ShowHelp(Me, Application.StartupPath & AT(809727), HelpNavigator.TopicId, AT(6490717))
                    Case "ctxtSubBrokerName"
                        Help.ShowHelp(Me, Application.StartupPath & AT(809727), HelpNavigator.TopicId, AT(6490726))
                End Select
            End If
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only while the form is not closing and pcMode holds the value New_Click sets. Focus
    ''' goes back to the code field until it is non-blank and not already stored.
    ''' </summary>
    Private Sub SubBrokerCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ntxtSubBrokerCode.Leave
        If allowFormClose = False Then
            If pcMode = AT(135876) Then

                If ntxtSubBrokerCode.Text.ToString.Trim = "" Then
                    Dim rei As DialogResult = XtraMessageBox.Show(AT(4976058), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ntxtSubBrokerCode.Focus()
                    Exit Sub
                Else
                    If LD_IsEmpty(ntxtSubBrokerCode.Text) = True Then
                        Dim rei As DialogResult = XtraMessageBox.Show(AT(5143991), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.ntxtSubBrokerCode.Focus()
                        Exit Sub
                    End If
                    ' SubBrokerCodeExist returns False when a row with this code already exists,
                    ' after it has shown its own message. The text is converted to Integer by the
                    ' call.
                    If SubBrokerCodeExist(ntxtSubBrokerCode.Text) = False Then
                        Me.ntxtSubBrokerCode.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In either entry mode, the name must be non-blank, must not start with a digit and must pass
    ''' LD_IsEmpty. The blank check comes first so Substring(0, 1) never runs on an empty string.
    ''' </summary>
    Private Sub Com_LeavE(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtSubBrokerName.Leave
        If allowFormClose = False Then
            If pcMode = AT(135876) Or pcMode = AT(149407) Then
                If ctxtSubBrokerName.Text.Trim = "" Then
                    XtraMessageBox.Show(AT(4891569), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtSubBrokerName.Focus()
                    Exit Sub
                End If
                If IsNumeric(ctxtSubBrokerName.Text.Trim.Substring(0, 1)) Then
                    Dim rei As DialogResult = XtraMessageBox.Show(AT(4890238), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtSubBrokerName.Focus()
                    Exit Sub
                End If

                If LD_IsEmpty(ctxtSubBrokerName.Text) = True Then
                    Dim rei As DialogResult = XtraMessageBox.Show(AT(4991951), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtSubBrokerName.Focus()
                    Exit Sub
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when no row has this code, meaning the code is free to use. When a row is
    ''' found, it shows a message, refocuses the code field and returns False.
    ''' </summary>
    Public Function SubBrokerCodeExist(ByVal nSubBrokerCode As Integer) As Boolean
        Dim tb_CheckExist As DataTable
        Dim SQLStmt As String = "Select nsubbrokercode"
        SQLStmt = SQLStmt & " from utisubbroker_mast s "
        SQLStmt = SQLStmt & " where NSUBBROKERCODE=" & nSubBrokerCode
        If GstrEncSEC_KEY = "TRUE" Then
            EncDecKey = Rnd()
            SQLStmt = SQLStmt + "&EncDecKey=" + EncDecKey
            Logger.WriteLog(LogCategory.Debug, AT(38023) & SQLStmt)
            SQLStmt = CommonCryptoEngine.EncryptSql(SQLStmt, "CBA")
            Logger.WriteLog(LogCategory.Debug, AT(38089) & SQLStmt)
        End If
        Dim strError As String = String.Empty
        tb_CheckExist = SqlConnectionclass.GetDataTable(SQLStmt, GstrConnectionString, GstrProviderName, CommonDBCommand(0), strError, GstrEncSEC_KEY)

        If tb_CheckExist.Rows.Count > 0 Then
            XtraMessageBox.Show(AT(6490858), AT(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ntxtSubBrokerCode.Focus()
            SubBrokerCodeExist = False

        Else
            SubBrokerCodeExist = True

        End If

    End Function

    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator, so grid data-source indexes and
    ''' navigator positions refer to the same tbLabel rows. With no rows, the previous binding is
    ''' left as it is.
    ''' </summary>
    Private Sub FillGrid()
        Me.grVwUTISubBroker.ColumnPanelRowHeight = 30
        If tbLabel IsNot Nothing Then
            If tbLabel.Rows.Count > 0 Then
                grConUTISubBroker.DataSource = tbLabel.DefaultView

                Me.grVwUTISubBroker.OptionsBehavior.Editable = False
                LDFormatGridView(Me.grVwUTISubBroker)
            End If
        End If
    End Sub

    Private Sub grConUTISubBroker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConUTISubBroker.Click
        Dim nCurrentRow As Int32
        ' In either entry mode, grid clicks are ignored so a selection cannot overwrite the values
        ' being typed.
        If pcMode = AT(135876) Or pcMode = AT(149407) Then
            Exit Sub
        End If
        ' GetFocusedDataSourceRowIndex gives the index into tbLabel rather than the visible row
        ' handle, so the lookup stays correct when the grid is sorted. A negative value means
        ' there is no data row, and nothing is changed.
        nCurrentRow = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
        If nCurrentRow >= 0 Then
            DNFillDisplay.Position = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
            FillDisplay(tbLabel.Rows.Item(nCurrentRow).Item(0).ToString())
        End If
    End Sub

    Private Sub grvwPortfolioMST_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTISubBroker.FocusedRowChanged
        Dim nCurrentRow As Int32

        ' Keeps the navigator and text boxes in step with the grid focus, with the same entry-mode
        ' guard and negative-index check as the click handler.
        If pcMode = AT(135876) Or pcMode = AT(149407) Then
            Exit Sub
        End If
        nCurrentRow = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
        If nCurrentRow >= 0 Then
            DNFillDisplay.Position = nCurrentRow
            FillDisplay(tbLabel.Rows.Item(nCurrentRow).Item(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Queries code and name again through LD_GetDataTable and hands the result to the shared
    ''' exporter. Nothing is exported when the query returns no rows or Nothing.
    ''' </summary>
    Private Sub ExporttoExcel() Handles Me.ExportClick
        Try
            Dim tbFill As DataTable
            Dim SQLStmt As String = ""
            Dim SqlStmtEx As String = ""

            SQLStmt = ""
            SQLStmt = SQLStmt & "SELECT Distinct "
            SQLStmt = SQLStmt & " NSUBBROKERCODE,"
            SQLStmt = SQLStmt & " CSUBBROKERNAME "
            SQLStmt = SQLStmt & " from UTISUBBROKER_MAST "
            If GstrEncSEC_KEY = "TRUE" Then
                EncDecKey = Rnd()
                SQLStmt = SQLStmt + "&EncDecKey=" + EncDecKey
                Logger.WriteLog(LogCategory.Debug, AT(38023) & SQLStmt)
                SQLStmt = CommonCryptoEngine.EncryptSql(SQLStmt, "CBA")
                Logger.WriteLog(LogCategory.Debug, AT(38089) & SQLStmt)
            End If

            tbFill = LD_GetDataTable(SQLStmt, GstrEncSEC_KEY)

            If tbFill IsNot Nothing Then
                If tbFill.Rows.Count > 0 Then
                    ControlAlignments.LDExport(tbFill, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            SFormOralces(ex, Me)
        End Try
    End Sub

    Private Sub LDFrmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the parent menu's logo and motto controls are sent behind
        ' it.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Or Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub

    Private Sub frmUtisubbrokerMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Outside both entry modes, P and N press the navigator's previous and next buttons.
        ' DoClick raises DNFillDisplay_ButtonClick, so bounds checking and auditing happen there.
        ' F1 opens this form's help topic.
        If pcMode <> AT(135876) And pcMode <> AT(149407) Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & AT(809727), HelpNavigator.TopicId, AT(6490911))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keyboard moves in the grid update the display in the same way as a click, and are likewise
    ''' ignored during entry.
    ''' </summary>
    Private Sub grConUTISubBroker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTISubBroker.KeyDown
        If pcMode = AT(135876) Or pcMode = AT(149407) Then
            Exit Sub
        End If
        Dim nCurrentRow As Int32
        nCurrentRow = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
        If nCurrentRow >= 0 Then
            DNFillDisplay.Position = Me.grVwUTISubBroker.GetFocusedDataSourceRowIndex
            FillDisplay(tbLabel.Rows.Item(nCurrentRow).Item(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Reports the parent menu item that opens this form, through the IMenuDetails interface.
    ''' </summary>
    Public Shadows ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuutisubbrok
        End Get
    End Property
End Class
