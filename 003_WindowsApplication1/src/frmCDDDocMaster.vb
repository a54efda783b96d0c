' Maintains a master list of document codes and descriptions. A grid and a data navigator show
' every row loaded into LDdt, and the ctxtDocCode and ctxtDocDesc boxes show one record fetched
' again by its code. Toolbar clicks and some keys raise private events that run the handlers
' below. pcMode records the current mode: it decides how Escape and the grid keys behave and is
' sent to sp_cdd_docmaster on save or delete. After each change the list is reloaded into LDdt,
' then the screen and grid are refilled from it, because row positions in the grid and navigator
' index straight into LDdt.Rows. Option Compare Text makes every string comparison here ignore
' case.
Option Compare Text
Imports CCMService.Authentication
Imports TORVEDOR
Imports DevExpress.XtraGrid
Imports System.Text.RegularExpressions
Public Class frmCDDDocMaster
    ''' <summary>
    ''' Builds the toolbar in Load and switches its buttons between the navigation, add and edit
    ''' layouts.
    ''' </summary>
    Dim LDobj As New LDToolBar
    Dim Conn As New LDconnection
    ''' <summary>
    ''' The full list of records, shared by the grid, the navigator and every navigation handler.
    ''' FillDNDisplay replaces it with a new table, so anything bound to the old table must be
    ''' rebound.
    ''' </summary>
    Dim LDdt As New DataTable
    Dim LDcmf As New LDcommonFunctions
    ''' <summary>
    ''' Empty until the first action, then one of the gConst modes or the literals "cancel" and
    ''' "search". It is passed as the mode parameter to sp_cdd_docmaster in SaveData and DeleteData.
    ''' </summary>
    Dim pcMode As String
    ''' <summary>
    ''' Stays False until the user confirms in FormClose, so FormClosing cancels every other attempt
    ''' to close the form.
    ''' </summary>
    Dim pnFormClick As Boolean
    ''' <summary>
    ''' Supplies the SQL text for both the full list and the single-record lookup through
    ''' getCDDDOcMaster.
    ''' </summary>
    Private eventProvider As New clsCompanySpecificMaster
    Public Sub New()
        ' Shown before the controls are built and hidden at the end of a successful Load.
        WaitForm.Instance(, Me) = True ' Show the wait form
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Each event is handled in this class by the method carrying the matching Handles clause, so
    ''' RaiseEvent runs that handler at once. The toolbar, Escape and the P/N keys all go through
    ''' these events.
    ''' </summary>
    Private Event pevNew()
    Private Event pevEdit()
    Private Event pevDelete()
    Private Event pevCancel()
    Private Event pevSave()
    Private Event pevFind()
    Private Event pevSearch()
    Private Event pevClose()
    Private Event pevPrint()

    ''' <summary>
    ''' Blocks closing by the title bar, Alt+F4 or any other route until FormClose has set
    ''' pnFormClick.
    ''' </summary>
    Private Sub frmCDDDocMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not pnFormClick Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmCDDDocMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Escape reaches the form from any control and in any mode. KeyDown
        ' raises the cancel while in New or Edit, so it is not raised here in those modes.
        If e.KeyChar = Chr(Keys.Escape) AndAlso Not (pcMode = gConst.ModeNew Or pcMode = gConst.ModeEdit) Then
            pcMode = "cancel"
            RaiseEvent pevCancel()
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the list must be loaded before the first row can be shown, and the
    ''' controls are locked only after they have been filled.
    ''' </summary>
    Private Sub frmCDDDocMaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ArrRowFlag As Integer

        LDcmf.LD_DisableCloseButton(Me.Handle)
        Top = 0
        Left = 0
        Try
            Dim arlToobar As New ArrayList

            ' Each entry is a $-separated descriptor, and LD_ToolBar reads its format to create
            ' the buttons on brMainMenu.
            With arlToobar
                .Add("1$5$0$0")
                ArrRowFlag = .Add("2$5$0$0")
                ArrRowFlag = .Add("3$5$0$0")
                .Add("4$5$0$0")
                .Add("11$5$0$0")
                ArrRowFlag = .Add("50$5$0$0")
                .Add("60$5$0$0")
                ArrRowFlag = .Add("999$5$0$0")
            End With
            LDobj.LD_ToolBar(Me, brMainMenu, Bar1, arlToobar)

            ' FillScreen receives the first column of the first list row as the record code, so
            ' LDdt must already be filled when it is called.
            FillDNDisplay()

            If LDdt.Rows.Count > 0 Then
                FillScreen(LDdt.Rows(0)(0).ToString)
                FillControl()
            End If

            LDcmf.LD_EnableChange(Me, False)

            ' Starts in navigation mode: every button is enabled except Save, because there are no
            ' pending changes.
            For Each obj In brMainMenu.Items
                If obj.Name = "Save" Then
                    obj.Enabled = False
                Else
                    obj.Enabled = True 'Enabling & Disabling Toolbar Buttons
                End If
            Next
            WaitForm.Instance() = False ' hide the form
        Catch ex As Exception
            Dim intpos As Integer
            ' The reported line is whatever Val reads starting six characters after the first
            ' "line" in the stack trace. intpos stays 0 when the trace has no such text or when
            ' the match is at index 0.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index) > 0 Then
                    intpos = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, vbCrLf & "Error Message => " & ex.Message & vbCrLf & "Error Method => " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Error Line => " & intpos, "Common Master")
        End Try
    End Sub

    ''' <summary>
    ''' Passing an empty code asks for the whole list, while FillScreen passes one code. Only the
    ''' navigator is rebound here, so the grid keeps showing the previous table until FillControl
    ''' runs.
    ''' </summary>
    Private Sub FillDNDisplay()
        'Fills Display Panel and Data Navigator
        Dim LCSql, ERR_MSG As String
        Try
            ERR_MSG = ""
            LCSql = eventProvider.getCDDDOcMaster(PubCompCode, 1, "", PubConnType)
            LDdt = LDConn.LD_ExecuteSQLRetDt(LCSql, PubServer, PubUserID, PubDBName(0), ERR_MSG, PubConnType)
            DNFillDisplay.DataSource = LDdt.DefaultView
        Catch ex As Exception
            ExtractErrorInfo(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up one record by its code and copies CDOCCODE and CDOCDESC into the text boxes. When
    ''' no row comes back, the boxes keep their previous text.
    ''' </summary>
    Private Sub FillScreen(ByVal pcTextString As String)
        Dim LcSql As String
        Dim LDScrDt As DataTable
        Dim ERR_MSG As String
        Try
            LcSql = ""
            ERR_MSG = ""

            ' In VB, comparing a String to Nothing with = treats Nothing as an empty string, so
            ' both Nothing and "" exit here without querying.
            If pcTextString = Nothing Then Exit Sub

            LcSql = eventProvider.getCDDDOcMaster(PubCompCode, 1, pcTextString.Trim, PubConnType)
            LDScrDt = LDConn.LD_ExecuteSQLRetDt(LcSql, PubServer, PubUserID, PubDBName(0), ERR_MSG, PubConnType)
            ' A successful call leaves ERR_MSG starting with "OK". Any other value is shown
            ' without its first two characters, and any rows that did come back are still
            ' displayed below.
            If Not (ERR_MSG.Trim().Substring(0, 2) = "OK") Then
                Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(ERR_MSG.Substring(2).Trim(), MsgCaption & Me.Text, MessageBoxButtons.OK)
            End If
            If LDScrDt.Rows.Count > 0 Then
                ctxtDocCode.Text = Trim(LDScrDt.Rows(0)("CDOCCODE").ToString)
                ctxtDocDesc.Text = Trim(LDScrDt.Rows(0)("CDOCDESC").ToString)
            End If
        Catch ex As Exception
            Dim intpos As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index) > 0 Then
                    intpos = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(Me, vbCrLf & "Error Message => " & ex.Message & vbCrLf & "Error Method => " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Error Line => " & intpos, "Common Master")
        End Try
    End Sub

    Private Sub BrMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names are matched without regard to case because of Option Compare Text. An item not
            ' listed here does nothing.
            Select Case e.Item.Name
                Case "New"
                    RaiseEvent pevNew()
                Case "Edit"
                    RaiseEvent pevEdit()
                Case "Save"
                    RaiseEvent pevSave()
                Case "Cancel"
                    RaiseEvent pevCancel()
                Case "Exit"
                    RaiseEvent pevClose()
                Case "Delete"
                    RaiseEvent pevDelete()
                Case "Find"
                    RaiseEvent pevFind()
                Case "Search"
                    RaiseEvent pevSearch()
                Case "Print"
                    RaiseEvent pevPrint()
            End Select
        Catch ex As Exception
            Dim intpos As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index) > 0 Then
                    intpos = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(Me, vbCrLf & "Error Message => " & ex.Message & vbCrLf & "Error Method => " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Error Line => " & intpos, "Common Master")
        End Try
    End Sub

    Private Sub NewData() Handles Me.pevNew
        Try
            ' The user's rights are checked by LD_CheckLevel with an action name and a screen
            ' name. If it returns False, the form is left unchanged.
            If LD_CheckLevel("New Record", "CDD DocMaster") = False Then Exit Sub
            LDcmf.LD_ClearControls(Me)
            pcMode = gConst.ModeNew
            LDcmf.LD_EnableChange(Me, True)
            LDobj.LD_EnableDisableToolBar(brMainMenu, gConst.ModeAdd)
            ' Cancel and Exit are disabled while a new record is entered, so this mode is left
            ' through Save's dialog or through Escape, which KeyDown turns into a cancel in New
            ' mode.
            For Each obj In brMainMenu.Items
                If obj.Name = "Cancel" Or obj.Name = "Exit" Then
                    obj.Enabled = False
                End If
            Next
        Catch ex As Exception
            Dim intpos As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index) > 0 Then
                    intpos = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", System.Text.RegularExpressions.RegexOptions.None, System.TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(Me, vbCrLf & "Error Message => " & ex.Message & vbCrLf & "Error Method => " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Error Line => " & intpos, "Common Master")
        End Try
    End Sub

    Private Sub FrmCast_pevFind() Handles Me.pevFind
        Dim FrmCommonBrowse As New FrmCommonBrowse
        Dim LCSql As String

        ' The browse dialog runs the full-list query itself and returns the chosen code in
        ' pcBrowRetString and its row in pnNetPosition.
        LCSql = eventProvider.getCDDDOcMaster(PubCompCode, 1, "", Nothing)
        FrmCommonBrowse.pcBrowFormCap = "CDD DocMaster : Browse"
        FrmCommonBrowse.pcColWidth = "calc,60*"
        FrmCommonBrowse.pcBrowQuery = LCSql
        FrmCommonBrowse.pcBrowseInputString = "CDOCCODE"

        Dim dlgResult As DialogResult = FrmCommonBrowse.ShowDialog(Me)
        ' An empty return string means the dialog closed without a selection, so the current
        ' record stays on screen.
        If FrmCommonBrowse.pcBrowRetString = String.Empty Then
            Exit Sub
        Else
            FillScreen(FrmCommonBrowse.pcBrowRetString)
            DNFillDisplay.Position = FrmCommonBrowse.pnNetPosition
            ' When the focused row changes, FocusedRowChanged fires and calls FillScreen again for
            ' that grid row. This keeps the text boxes, navigator and grid on the same record.
            grVwCDDDocMaster.FocusedRowHandle = FrmCommonBrowse.pnNetPosition
        End If
    End Sub
    Private Sub DeleteData() Handles Me.pevDelete
        If LD_CheckLevel("Delete Record", "CDD DocMaster") = False Then Exit Sub

        ' An empty list means there is no record on screen to delete.
        If LDdt.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Firstly Add New Record...", MsgCaption & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        Else
            If DevExpress.XtraEditors.XtraMessageBox.Show("Can we Save Record ?", MsgCaption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                pcMode = gConst.ModeDelete
                WaitForm.Instance("Processing...", Me) = True
                Dim arlstParam As New ArrayList
                arlstParam.Add("1$5$0$0")
                ' The mode and the two field values travel as $-separated descriptors. Their
                ' layout is read by LD_ExecuteSQLRet, which passes them to sp_cdd_docmaster.
                arlstParam.Add("0$0$0$7$" & pcMode)
                arlstParam.Add("1$3$0$1$" & ctxtDocCode.Text.Trim()) 'Parameter1
                arlstParam.Add("2$3$0$0$" & ctxtDocDesc.Text.Trim()) 'Parameter2
                WaitForm.Instance() = False
                Dim RetStr As String = LDConn.LD_ExecuteSQLRet("sp_cdd_docmaster", arlstParam, PubServer, PubUserID, PubDBName(0), 1)
                ' The result starts with "OK" on success. Otherwise the first "~"-separated part,
                ' minus its two leading characters, is shown as the error, and the screen is left
                ' as it was.
                Dim RetString() As String = Split(RetStr, "~")
                If Not (RetStr.Substring(0, 2) = "OK") Then
                    Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(RetString(0).Substring(2), MsgCaption & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                FillDNDisplay()
                If pcMode = gConst.ModeDelete Then
                    Dim result = DevExpress.XtraEditors.XtraMessageBox.Show("Record Updated...", MsgCaption & Me.Text, MessageBoxButtons.OK)
                End If
                ' After the delete succeeds, the list is already reloaded. The toolbar and
                ' controls go back to the locked navigation state, and the first remaining row is
                ' shown. If no rows remain, the grid is unbound instead.
                LDobj.LD_EnableDisableToolBar(brMainMenu, "Save")
                LDcmf.LD_ClearControls(Me)
                LDcmf.LD_EnableChange(Me, False)
                If LDdt.Rows.Count <> 0 Then
                    FillScreen(LDdt.Rows(0)(0).ToString)
                    FillControl()
                    DNFillDisplay.Enabled = True
                Else
                    grConCDDDocMaster.DataSource = Nothing
                End If
            End If
        End If
    End Sub
    Private Sub EditData() Handles Me.pevEdit
        If LD_CheckLevel("Edit Record", "CDD DocMaster") = False Then Exit Sub
        ' Editing needs at least one loaded record. The code box is disabled because the code
        ' identifies the record sent to the procedure. The navigator is disabled so the record on
        ' screen cannot change during the edit.
        If LDdt.Rows.Count > 0 Then
            pcMode = gConst.ModeEdit
            LDcmf.LD_EnableChange(Me, True)
            LDobj.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each obj In brMainMenu.Items
                If obj.Name = "Cancel" Or obj.Name = "Exit" Then
                    obj.Enabled = False
                End If
            Next
            ctxtDocCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtDocDesc.Focus()
        Else
            Dim result = DevExpress.XtraEditors.XtraMessageBox.Show("Firstly Add New Record...", MsgCaption & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub
    Private Sub FormClose() Handles Me.pevClose
        ' Only a confirmed close sets pnFormClick, which is what lets FormClosing allow the close.
        ' It also re-enables the menu entries on frmMenu and records an Exit action for the audit.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Can close from this Screen... ?", MsgCaption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            pnFormClick = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuCDDDocMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuCDDDocMaster)
            End With
            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)
            Me.Close()
        End If
    End Sub
    Private Sub CancelData() Handles Me.pevCancel
        ' A confirmed cancel discards any typed values, returns the toolbar to navigation with
        ' Save disabled, reloads the list and shows its first record.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Can Cancel from this Screen... ?", MsgCaption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            pcMode = "cancel"
            LDcmf.LD_ClearControls(Me)
            LDcmf.LD_EnableChange(Me, False)
            For Each obj In brMainMenu.Items
                If obj.Name = "Save" Then
                    obj.Enabled = False
                Else
                    obj.Enabled = True
                End If
            Next
            FillDNDisplay()
            If LDdt.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                FillScreen(LDdt.Rows(0)(0).ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Save offers three answers. Yes sends pcMode, which holds New or Edit, together with the two
    ''' fields to sp_cdd_docmaster. No keeps the form editable. Cancel discards the changes and
    ''' returns to navigation.
    ''' </summary>
    Private Sub SaveData() Handles Me.pevSave
        Dim objResult As String
        objResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete this Profile?", MsgCaption & Me.Text, MessageBoxButtons.YesNoCancel)
        If objResult = vbYes Then
            WaitForm.Instance("Processing...", Me) = True
            Dim arlstParam As New ArrayList
            arlstParam.Add("1$5$0$0")
            arlstParam.Add("0$0$0$7$" & pcMode)
            arlstParam.Add("1$3$0$1$" & ctxtDocCode.Text.Trim()) 'Parameter1
            arlstParam.Add("2$3$0$0$" & ctxtDocDesc.Text.Trim()) 'Parameter2
            WaitForm.Instance() = False
            ' The result uses the same convention as in DeleteData. If it fails, the form stays in
            ' its editable state so the user can correct the values and save again.
            Dim RetStr As String = LDConn.LD_ExecuteSQLRet("sp_cdd_docmaster", arlstParam, PubServer, PubUserID, PubDBName(0), 1)
            Dim RetString() As String = Split(RetStr, "~")
            If Not (RetStr.Substring(0, 2) = "OK") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(RetString(0).Substring(2), MsgCaption & Me.Text, MessageBoxButtons.OK)
            Else
                Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(RetStr.Substring(2), MsgCaption & Me.Text, MessageBoxButtons.OK)
                arlstParam.Clear()
                FillDNDisplay()
                ' The record is fetched again by the code just saved, so the screen shows the
                ' stored values. FillControl then rebinds the grid to the reloaded LDdt.
                FillScreen(ctxtDocCode.Text)
                FillControl()
                LDobj.LD_EnableDisableToolBar(brMainMenu, "Save")
                LDcmf.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf objResult = vbNo Then
            LDcmf.LD_EnableChange(Me, True)
            ' For example, a record started with New keeps its code box editable, while a record
            ' in Edit keeps it disabled.
            ctxtDocCode.Enabled = IIf(pcMode = gConst.ModeNew, True, False)
            ' Once pcMode is Navigation, KeyDown no longer turns Escape into a cancel, but
            ' KeyPress now does.
            pcMode = gConst.ModeNavigation
        ElseIf objResult = vbCancel Then
            pcMode = gConst.ModeNavigation
            LDcmf.LD_ClearControls(Me)
            LDcmf.LD_EnableChange(Me, False)
            For Each obj In brMainMenu.Items
                If obj.Name = "Save" Then
                    obj.Enabled = False
                Else
                    obj.Enabled = True
                End If
            Next
            FillDNDisplay()
            If LDdt.Rows.Count > 0 Then
                ' The record focused in the grid is restored after the reload. When no data row is
                ' focused (a negative index), the first row is shown instead.
                Dim pnRow As Integer = grVwCDDDocMaster.GetFocusedDataSourceRowIndex
                If pnRow >= 0 Then
                    DNFillDisplay.Position = grVwCDDDocMaster.GetFocusedDataSourceRowIndex
                    FillScreen(LDdt.Rows(pnRow)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    FillScreen(LDdt.Rows(0)(0).ToString)
                End If
                FillControl()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub PrintData() Handles Me.pevPrint
        ' The grid's current contents go to ExportGridView, and the flags passed decide how it
        ' exports.
        ExportGridView(grVwCDDDocMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub searchData() Handles Me.pevSearch
        Try
            ' Search is refused when the code box is empty.
            If Not ctxtDocCode.Text.Trim() = "" Then
                Dim FrmSrh As New frmCommonSearch
                pcMode = "search"
                Dim arrResult() As String
                Dim LCSql As String = ""

                LCSql = eventProvider.getCDDDOcMaster(PubCompCode, 1, "", PubConnType)
                With FrmSrh
                    ' PubSearchString is reset before the dialog opens so that text left over from
                    ' an earlier search is not reused.
                    PubSearchString = ""
                    .Text = "CDD DocMaster : Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "CDOCCODE"
                    .SearchSQL = LCSql
                    Dim searchText = FrmSrh.ctxtSreachText.Text.ToUpper()
                    .OrderBy = "CDOCCODE"
                    Dim result = .ShowDialog()
                    ' An empty ResultList means nothing was chosen. Otherwise the "^"-separated
                    ' return string carries the code in its first part.
                    If .ResultList.Trim() = "" Then
                        Exit Sub
                    Else
                        arrResult = Split(FrmSrh.pcSearchRetString, "^")
                        FillScreen(arrResult(0).ToString())
                        DNFillDisplay.Position = FrmSrh.pnNetPosition
                        grVwCDDDocMaster.FocusedRowHandle = FrmSrh.pnNetPosition
                    End If
                End With
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Code Cannot be Blank..", MsgCaption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            ExtractErrorInfo(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Starts from the navigator's current position and works out the target row from the
            ' button pressed. Any other button type keeps the current position, so that record is
            ' simply shown again.
            Dim pnNavigate As Integer = DNFillDisplay.Position
            ' ButtonType.ToString gives names such as "First" and "Next". They match these
            ' lowercase cases only because of Option Compare Text.
            Select Case e.Button.ButtonType.ToString
                Case "first"
                    pnNavigate = 0
                Case "last"
                    pnNavigate = LDdt.Rows.Count - 1
                Case "next"
                    pnNavigate = pnNavigate + 1
                Case "prev"
                    pnNavigate = pnNavigate - 1
            End Select
            ' Targets outside the list are ignored. For example, with 5 rows at position 4, "next"
            ' gives 5, which is greater than 4, so nothing is refilled or audited.
            If pnNavigate >= 0 And pnNavigate <= LDdt.Rows.Count - 1 Then
                FillScreen(LDdt.Rows(pnNavigate)(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuCDDDocMaster)
            End If
        Catch ex As Exception
            ExtractErrorInfo(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to the current LDdt, so grid data-source indices match LDdt.Rows. Call it
    ''' after each FillDNDisplay whenever the grid should show the reloaded rows.
    ''' </summary>
    Private Sub FillControl()
        grConCDDDocMaster.DataSource = LDdt.DefaultView
        grVwCDDDocMaster.OptionsBehavior.Editable = False
    End Sub

    Private Sub grConCDDDocMaster_Click(sender As Object, e As EventArgs) Handles grConCDDDocMaster.Click
        ' A negative index means no data row is focused, so clicks on empty space leave the screen
        ' unchanged.
        Dim pnRow As Integer = grVwCDDDocMaster.GetFocusedDataSourceRowIndex
        If pnRow >= 0 Then
            DNFillDisplay.Position = grVwCDDDocMaster.GetFocusedDataSourceRowIndex
            FillScreen(LDdt.Rows(pnRow)(0).ToString)
        End If

    End Sub

    Private Sub grVwCDDDocMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwCDDDocMaster.FocusedRowChanged
        Dim pnRow As Integer = grVwCDDDocMaster.GetFocusedDataSourceRowIndex
        ' The index is negative when no data row is focused, and indexing LDdt.Rows with it would
        ' fail.
        If pnRow < 0 Then
            Exit Sub
        End If
        DNFillDisplay.Position = pnRow

        FillScreen(LDdt.Rows(pnRow)(0).ToString)
    End Sub

    Private Sub frmCDDDocMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' In New or Edit mode only Escape is handled, and it raises the cancel confirmation.
            ' In every other mode, P and N press the navigator's Prev and Next buttons, which run
            ' DNFillDisplay_ButtonClick.
            If pcMode = gConst.ModeNew Or pcMode = gConst.ModeEdit Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent pevCancel()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            ExtractErrorInfo(ex, Me)
        End Try
    End Sub
    Private Sub grConCDDDocMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConCDDDocMaster.KeyDown
        Dim pnRow As Integer
        Try

            ' In New or Edit mode the text boxes hold unsaved input, so grid keys must not
            ' overwrite them with a stored record.
            If pcMode = gConst.ModeNew Or pcMode = gConst.ModeEdit Then
                Exit Sub
            End If
            pnRow = grVwCDDDocMaster.GetFocusedDataSourceRowIndex
            If pnRow >= 0 Then
                FillScreen(LDdt.Rows(pnRow)(0).ToString)
                DNFillDisplay.Position = pnRow
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ExtractErrorInfo(ex, Me)
        End Try
    End Sub
End Class
