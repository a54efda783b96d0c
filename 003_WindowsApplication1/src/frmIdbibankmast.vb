' Maintains the IDBIBANKMAST list of bank codes and names on one form: a grid and a data navigator
' show every row, and two text boxes show the current record. Toolbar clicks become private events
' whose handlers switch the form between browsing and Add/Edit modes. FillGrid loads the whole
' list into the form-level DataTable, and Filldisplay re-reads one code into the text boxes, so
' navigation, grid focus and both search dialogs end by passing a code to Filldisplay. Saves and
' deletes send the action, code and name to a stored procedure through GBDoTransaction and then
' reload the grid. Option Compare Text makes every string comparison here, on item names, actions
' and codes, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR

Public Class frmIdbibankmast

    ''' <summary>
    ''' Holds the full list from FillGrid and is replaced on each reload; a row's index here is the
    ''' position used by the navigator and the grid's data-source row index, so Filldisplay callers
    ''' pick a code by indexing into it.
    ''' </summary>
    Private DataTable As System.Data.DataTable = New System.Data.DataTable
    Dim cFunction As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Mode flag: "Add", "Edit", "Delete", "Cancel", "Save", or Nothing before any action. While it
    ''' is "Add" or "Edit", grid clicks, focus changes and P/N keys are ignored so the record being
    ''' typed is not overwritten, and its value is sent to the stored procedure as the action on
    ''' Save.
    ''' </summary>
    Dim cCurrentAction As String
    ''' <summary>
    ''' FormClosing refuses every close until the Exit handler sets this, so leaving the form goes
    ''' through the confirmed Exit path; the Leave validators also check it so they stay silent
    ''' during closing.
    ''' </summary>
    Dim bFormClosed As Boolean
    Dim tb As LDToolBar = New LDToolBar

    ''' <summary>
    ''' Each event has exactly one Handles-bound handler in this class, so RaiseEvent here acts as a
    ''' direct call to that handler.
    ''' </summary>
    Private Event evntAddHandle()
    Private Event evntDeleteHandle()
    Private Event evntEditHandle()
    Private Event evntSearchHandle()
    Private Event evntBrowseHandle()
    Private Event evntCancel()
    Private Event evntSave()
    Private Event evntExit()
    Private Event evntPrint()

    Public Sub New()
        ' The wait form is shown before the controls are built and is hidden at the end of a
        ' successful Load.
        WaitForm.Instance("Please Wait...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmIdbibankmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Together with LD_DisableCloseButton in Load, this keeps the window open until the Exit
        ' handler has confirmed and set bFormClosed.
        If bFormClosed = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmIdbibankmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape; it raises Cancel only while the mnuCancel item is enabled, and Add
        ' and Edit disable that item.
        If e.KeyChar = Chr(27) Then
            For Each cItem In Me.brMainMenu.Items
                If cItem.Name = "mnuCancel" AndAlso cItem.Enabled Then
                    RaiseEvent evntCancel()
                End If
            Next
        End If
    End Sub
    Private Sub frmIdbibankmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cFunction.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim aryTLStrip As New ArrayList
            With aryTLStrip
                .Add("mnuAdd")
                .Add("mnuEdit")
                .Add("mnuSave")
                .Add("mnuEdit")
                .Add("mnuCancel")
                .Add("mnuPrint")
                .Add("mnuRollBack")
                .Add("mnuExit")
            End With
            tb.LD_ToolBar(Me, brMainMenu, Bar1, aryTLStrip)
            FillGrid()
            ' With an empty table nothing is displayed and the grid stays unbound; otherwise the
            ' first code is shown and the grid is bound.
            If DataTable.Rows.Count > 0 Then
                Filldisplay(DataTable.Rows(0).Item(0).ToString)
                FillData()
            End If
            cFunction.LD_EnableChange(Me, False)
            ' Browse mode: every toolbar item is enabled except Save, which only makes sense after
            ' Add or Edit.
            For Each cItem In Me.brMainMenu.Items
                If cItem.Name = "mnuSave" Then
                    cItem.Enabled = False
                Else
                    cItem.Enabled = True
                End If
            Next
            WaitForm.Instance("Please Wait...", Nothing) = False
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
    Private Sub FillGrid()
        Try
            Dim cErrormsg As String = ""
            Dim cQuery As String = ""
            ' Distinct code and name, ordered by code; this order fixes the row positions that the
            ' navigator, grid and Filldisplay callers rely on.
            cQuery = cQuery & "Select Distinct CBANKCODE,CBANKNAME  From IDBIBANKMAST"
            cQuery = cQuery & " Order by cbankcode"
            ' Under the BODDSQL role the query gets two spaces and a Rnd() value appended, is
            ' logged in plain form, is encrypted, and is logged again. gStrEncryptedRandomNo is a
            ' shared global overwritten by each query.
            If gStrSQLRole = BODDSQL Then
                gStrEncryptedRandomNo = Rnd()
                cQuery = cQuery & "  " & gStrEncryptedRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: Before passing Query " & cQuery)
                cQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(cQuery, "<sql-crypto-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: After passing Query " & cQuery)
            End If
            DataTable = LDFillDataTable(cQuery, BothDBCon, ODPBothDBCon, PBothDBCon(0), cErrormsg, gStrSQLRole)
            ' Status convention: cErrormsg begins with "OK" on success; otherwise the first two
            ' characters are dropped and the rest is shown. The text must hold at least two
            ' characters after trimming, and on failure the navigator is not rebound.
            If cErrormsg.Trim.Substring(0, 2) <> "OK" Then
                Dim nResponse = XtraMessageBox.Show(cErrormsg.Trim.Substring(2), ControlChars.CrLf & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With no rows the navigator keeps its previous data source.
            If DataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = DataTable.DefaultView
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up one code again and copies its trimmed code and name into the text boxes; callers
    ''' pass the first column of a DataTable row or a code returned by a dialog.
    ''' </summary>
    Private Sub Filldisplay(ByVal pcBankcode As String)
        Try
            ' In Visual Basic a String compared with Nothing is also equal when it is empty, so
            ' both Nothing and "" return without querying.
            If pcBankcode = Nothing Then
                Exit Sub
            End If
            Dim NorbenoTable As System.Data.DataTable
            Dim cErrormsg As String = ""
            Dim cQuery As String
            ' Apostrophes are doubled, so a code such as O'K is sent as 'O''K'; the code is
            ' trimmed first.
            cQuery = " Select CBANKCODE,CBANKNAME from IDBIBANKMAST where cbankcode ='" & pcBankcode.Trim.Replace("'", "''") & "'"
            If gStrSQLRole = BODDSQL Then
                gStrEncryptedRandomNo = Rnd()
                cQuery = cQuery & "  " & gStrEncryptedRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: Before passing Query " & cQuery)
                cQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(cQuery, "<sql-crypto-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: After passing Query " & cQuery)
            End If
            NorbenoTable = LDFillDataTable(cQuery, BothDBCon, ODPBothDBCon, PBothDBCon(0), cErrormsg, gStrSQLRole)
            ' Unlike FillGrid, an error is only reported here; the row check below then decides
            ' whether anything is shown.
            If cErrormsg.Trim.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(cErrormsg.Trim.Substring(2), ControlChars.CrLf & Text, MessageBoxButtons.OK)
            End If
            ' When no row matches, the text boxes keep whatever they held before.
            If NorbenoTable.Rows.Count = 0 Then
                Exit Sub
            End If
            Me.ctxtBankCode.Text = Trim(NorbenoTable(0).Item("CBANKCODE").ToString)
            Me.ctxtBankName.Text = Trim(NorbenoTable(0).Item("CBANKNAME").ToString)
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the clicked item's name to its event; names not listed are ignored.
    ''' </summary>
    Private Sub mnuToolStrip_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "mnuAdd"
                    RaiseEvent evntAddHandle()
                Case "mnuEdit"
                    RaiseEvent evntEditHandle()
                Case "mnuSave"
                    RaiseEvent evntSave()
                Case "mnuCancel"
                    RaiseEvent evntCancel()
                Case "mnuDelete"
                    RaiseEvent evntDeleteHandle()
                Case "mnuBrowse"
                    RaiseEvent evntBrowseHandle()
                Case "mnuSearch"
                    RaiseEvent evntSearchHandle()
                Case "mnuExit"
                    RaiseEvent evntExit()
                Case "mnuPrint"
                    RaiseEvent evntPrint()
            End Select
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the user's Add right for this screen, then clears and unlocks the fields. Cancel and
    ''' Exit are disabled and the navigator is locked, so the only way out of Add is the Save
    ''' dialog.
    ''' </summary>
    Private Sub evntAddHandler() Handles Me.evntAddHandle
        If Not LD_IsUserAuthorised("NORBENO Bank Master", "Add") Then
            Exit Sub
        End If
        cFunction.LD_ClearControls(Me)
        cCurrentAction = "Add"
        cFunction.LD_EnableChange(Me, True)
        tb.LD_EnableDisableToolBar(brMainMenu, "Add")
        For Each cItem In Me.brMainMenu.Items
            If cItem.Name = "mnuCancel" _
                   Or cItem.Name = "mnuExit" Then
                cItem.Enabled = False
            End If
        Next
        DNFillDisplay.Enabled = False
        ctxtBankName.Text = ""
        ctxtBankCode.Focus()
    End Sub
    ''' <summary>
    ''' Opens FrmCommonBrowse over the same list query. An empty return string means nothing was
    ''' chosen; otherwise the chosen code is displayed and the returned position is applied to both
    ''' the navigator and the grid's row handle.
    ''' </summary>
    Private Sub evntBrowseHandler() Handles Me.evntBrowseHandle
        Dim oSearch As New FrmCommonBrowse
        Dim cSearchStr As String = ""
        cSearchStr = cSearchStr & "Select distinct CBANKCODE,CBANKNAME from IDBIBANKMAST"
        cSearchStr = cSearchStr & " Order by CBANKCODE"
        If gStrSQLRole = BODDSQL Then
            gStrEncryptedRandomNo = Rnd()
            cSearchStr = cSearchStr & "  " & gStrEncryptedRandomNo
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: Before passing Query " & cSearchStr)
            cSearchStr = CCMService.Common.CommonCryptoEngine.EncryptSql(cSearchStr, "<sql-crypto-key>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: After passing Query " & cSearchStr)
        End If
        With oSearch
            .pcBrowFormCap = "Search NORBENO Bank Master"
            ' Column widths for the browse grid; the first column is hidden at width 0.
            .pcColWidth = "0,110,465"
            .pcBrowQuery = cSearchStr
            .pcBrowseInputString = "CBANKCODE"

            Dim oRes As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            Filldisplay(oSearch.pcBrowRetString)
            ' Navigator position and grid row handle agree only while the grid's rows are in
            ' DataTable order.
            DNFillDisplay.Position = CInt(.pnNetPosition)
            grVwNORBENOBankMaster.FocusedRowHandle = CInt(.pnNetPosition)
        End With
    End Sub
    ''' <summary>
    ''' Checks the Delete right, asks for confirmation, then sends "Delete" with the displayed code
    ''' and name; on success it reloads and shows the first remaining row.
    ''' </summary>
    Private Sub evntDeleteHandler() Handles Me.evntDeleteHandle
        If Not LD_IsUserAuthorised("NORBENO Bank Master", "Delete") Then
            Exit Sub
        End If
        If XtraMessageBox.Show("Are You Sure To Delete The Current Record(s)? ", ControlChars.CrLf & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            cCurrentAction = "Delete"
            WaitForm.Instance("Please Wait...", Me) = True
            Dim aryList As New ArrayList
            Dim cErrormsg As String
            Dim arrErrmsg() As String
            With aryList
                .Add("IDBIBANKMAST")
                ' Each parameter after the table name gets a "#~#" prefix, for example
                ' "IDBIBANKMAST", "#~#Delete", "#~#B01", "#~#Some Bank".
                .Add("#~#" + cCurrentAction)
                .Add("#~#" + ctxtBankCode.Text.Trim())
                .Add("#~#" + ctxtBankName.Text.Trim())
            End With
            WaitForm.Instance("Please Wait...", Nothing) = False
            cErrormsg = GBDoTransaction("CCM_UPDATE_IDBIBANKMAST", aryList, BothDBCon, ODPBothDBCon, PBothDBCon(0), 1)
            ' The transaction result is split on form feeds; on failure the first segment, minus
            ' its two-character status, is shown.
            arrErrmsg = Split(cErrormsg, ControlChars.FormFeed)
            If cErrormsg.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(arrErrmsg(0).Substring(2), ControlChars.CrLf & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            aryList.Clear()
            FillGrid()
            If cCurrentAction = "Delete" Then
                XtraMessageBox.Show("Currently The Display Holds The First Record", ControlChars.CrLf & Text, MessageBoxButtons.OK)
            End If
            tb.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
            cFunction.LD_ClearControls(Me)
            cFunction.LD_EnableChange(Me, False)
            ' When the last row has been deleted, the grid is unbound so it no longer shows the
            ' removed row.
            If DataTable.Rows.Count <> 0 Then
                Filldisplay(DataTable.Rows(0).Item(0).ToString)
                FillData()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOBankMaster.DataSource = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the Edit right and unlocks the fields, but keeps the code locked because it
    ''' identifies the row being changed. Cancel, Exit and the navigator are disabled until Save.
    ''' </summary>
    Private Sub evntEditHandler() Handles Me.evntEditHandle
        If Not LD_IsUserAuthorised("NORBENO Bank Master", "Edit") Then
            Exit Sub
        End If
        cCurrentAction = "Edit"
        cFunction.LD_EnableChange(Me, True)
        tb.LD_EnableDisableToolBar(brMainMenu, "mnuEdit")
        For Each cItem In Me.brMainMenu.Items
            If cItem.Name = "mnuCancel" _
                  Or cItem.Name = "mnuExit" Then
                cItem.Enabled = False
            End If
        Next
        Me.ctxtBankCode.Enabled = False
        Me.DNFillDisplay.Enabled = False
        Dim bval As Boolean = ctxtBankName.Focus()
    End Sub
    ''' <summary>
    ''' After confirmation, sets bFormClosed so FormClosing lets the close through, re-enables five
    ''' items on frmMenu, and releases the helper objects and the table before closing.
    ''' </summary>
    Private Sub evntExitHandle() Handles Me.evntExit
        If XtraMessageBox.Show("Are You Sure To Close The Active Window", ControlChars.CrLf & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            bFormClosed = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuidbisourcebank.Enabled = True
            End With
            cFunction = Nothing
            tb = Nothing
            DataTable = Nothing
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' On confirmation, discards the entry and returns to browse mode: clears and locks the fields,
    ''' enables every item except Save, reloads, and shows the first row or unbinds the grid if the
    ''' list is empty.
    ''' </summary>
    Private Sub evntCancelHandle() Handles Me.evntCancel
        If XtraMessageBox.Show("Are You Sure To Print Current Screen ? ", ControlChars.CrLf & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            cCurrentAction = "Cancel"
            cFunction.LD_ClearControls(Me)
            cFunction.LD_EnableChange(Me, False)
            For Each cItem In Me.brMainMenu.Items
                If cItem.Name = "mnuSave" Then
                    cItem.Enabled = False
                Else
                    cItem.Enabled = True
                End If
            Next
            FillGrid()
            If DataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Filldisplay(DataTable.Rows(0).Item(0).ToString)
                FillData()
            Else
                grConNORBENOBankMaster.DataSource = Nothing
            End If
        End If

    End Sub
    ''' <summary>
    ''' Yes validates the entry and sends it; No goes back to editing; Cancel abandons the entry and
    ''' returns to browse mode on the focused grid row.
    ''' </summary>
    Private Sub evntSaveHandle() Handles Me.evntSave
        Dim nResponse As String = XtraMessageBox.Show("Are You Sure To Save Current Record(s)? ", ControlChars.CrLf & Text, MessageBoxButtons.YesNoCancel)
        Dim aryList As ArrayList
        Dim cErrormsg As String

        If nResponse = DialogResult.Yes Then
            ' The code is checked first, and the dialog ends here without sending anything.
            If LD_IsTextEmpty(Me.ctxtBankCode.Text) Then
                XtraMessageBox.Show("Please Enter Bank Code", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Dim bval As Boolean = ctxtBankCode.Focus()
            Else
                ' Because the name is trimmed first, both "1st Bank" and " 1st Bank" are rejected,
                ' since IsNumeric("1") is True; an empty name skips this check and is caught just
                ' below.
                If Me.ctxtBankName.Text.Trim <> Nothing Then
                    If IsNumeric(Me.ctxtBankName.Text.Trim.Substring(0, 1)) = True Then
                        XtraMessageBox.Show("Bank Name Can't Start with Numeric Value", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Dim bval As Boolean = ctxtBankName.Focus()
                        Exit Sub
                    End If
                End If
                ''#### If The Name Is Not Given ####'
                If LD_IsTextEmpty(Me.ctxtBankName.Text) = True Then
                    XtraMessageBox.Show("Please Enter Bank Name ", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtBankName.Focus()
                Else
                    WaitForm.Instance("Please Wait...", Me) = True
                    aryList = New ArrayList
                    With aryList
                        .Add("IDBIBANKMAST")
                        ' The action is "Add" or "Edit" as set by those handlers; after a
                        ' successful send it becomes "Save", which re-enables grid navigation.
                        .Add("#~#" + cCurrentAction)
                        .Add("#~#" + ctxtBankCode.Text.Trim())
                        .Add("#~#" + ctxtBankName.Text.Trim())
                    End With
                    WaitForm.Instance("Please Wait...", Nothing) = False
                    cErrormsg = GBDoTransaction("CCM_UPDATE_IDBIBANKMAST", aryList, BothDBCon, ODPBothDBCon, PBothDBCon(0), 1)
                    Dim arrErrmsg() As String = Split(cErrormsg, ControlChars.FormFeed)
                    If cErrormsg.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(arrErrmsg(0).Substring(2), ControlChars.CrLf & Text, MessageBoxButtons.OK)
                    Else
                        ' The server's success text after the "OK" prefix is shown to the user.
                        XtraMessageBox.Show(cErrormsg.Substring(2), ControlChars.CrLf & Text, MessageBoxButtons.OK)
                        aryList.Clear()
                        FillGrid()
                        ' The saved record is shown again from the code still in the text box,
                        ' after the reload has placed it in DataTable.
                        Filldisplay(ctxtBankCode.Text)
                        FillData()
                        tb.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
                        cFunction.LD_EnableChange(Me, False)
                        DNFillDisplay.Enabled = True
                        cCurrentAction = "Save"
                    End If
                End If
            End If

        ElseIf nResponse = DialogResult.No Then
            cFunction.LD_EnableChange(Me, True)
            ' This reads cCurrentAction, so the code field is re-enabled only when the record
            ' being entered is new.
            Me.ctxtBankCode.Enabled = IIf(cCurrentAction = "Add", True, False)
            ' The form stays in Add or Edit, so the next Save sends the same action.

        ElseIf nResponse = DialogResult.Cancel Then
            ' Setting the action to "Save" leaves Add/Edit mode, so the grid and the P/N keys
            ' respond again.
            cCurrentAction = "Save"
            cFunction.LD_ClearControls(Me)
            cFunction.LD_EnableChange(Me, False)
            For Each cItem In Me.brMainMenu.Items
                If cItem.Name = "mnuSave" Then
                    cItem.Enabled = False
                Else
                    cItem.Enabled = True
                End If
            Next
            FillGrid()
            If DataTable.Rows.Count > 0 Then
                ' GetFocusedDataSourceRowIndex is negative when no row is focused, in which case
                ' the display falls back to the first row.
                Dim pnnewrow As Integer = Me.grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex
                If pnnewrow >= 0 Then
                    DNFillDisplay.Position = Me.grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex
                    Filldisplay(DataTable.Rows(pnnewrow).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    Filldisplay(DataTable.Rows(0).Item(0).ToString)

                End If
                FillData()

            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens frmCommonSearch over the list query. The return string is split on cSearchString, and
    ''' its first piece is taken as the code to display.
    ''' </summary>
    Private Sub evntSearchHandler() Handles Me.evntSearchHandle
        Dim frmSearchForm As New frmCommonSearch
        frmSearchForm.pcSearchFormCap = "Search NORBENO Bank Master"
        Dim cSearchStr As String = " "
        cSearchStr = cSearchStr & "Select distinct CBANKCODE,CBANKNAME from IDBIBANKMAST"
        cSearchStr = cSearchStr & " Order by CBANKCODE"
        If gStrSQLRole = BODDSQL Then
            gStrEncryptedRandomNo = Rnd()
            cSearchStr = cSearchStr & "  " & gStrEncryptedRandomNo
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: Before passing Query " & cSearchStr)
            cSearchStr = CCMService.Common.CommonCryptoEngine.EncryptSql(cSearchStr, "<sql-crypto-key>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: After passing Query " & cSearchStr)
        End If

        ' Global search position, reset before each search.
        pnSearchpos = ""
        Dim strval() As String
        With frmSearchForm
            .pcColWidth = "0,110,465"
            .Height = 348
            .SearchSQL = cSearchStr
            .SearchFiledsList = "Bank Code,Bank Name"
            .ShowDialog(Me)
        End With
        strval = Split(frmSearchForm.pcSearchRetString, cSearchString)
        Filldisplay(strval(0))

        ' A returned position of 0 means the row is found by matching CBANKCODE in the grid; any
        ' other value is used directly as the navigator position and row handle.
        If frmSearchForm.pnNetPosition = 0 Then
            Dim nRowHandle As Integer = GetGridRowhandle(Me.grVwNORBENOBankMaster, "CBANKCODE", strval(0))
            If nRowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                Me.grVwNORBENOBankMaster.FocusedRowHandle = nRowHandle
            End If
        Else
            DNFillDisplay.Position = frmSearchForm.pnNetPosition
            Me.grVwNORBENOBankMaster.FocusedRowHandle = frmSearchForm.pnNetPosition
        End If
    End Sub
    ''' <summary>
    ''' Works out the target row from the button type: First is 0, Last is Count - 1, Next and Prev
    ''' step by one from the current position. Targets outside the table are ignored; for example,
    ''' Next on the last of 5 rows gives 5, which is greater than 4, so nothing changes.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim nPos As Integer = Me.DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case Is = "First"
                    nPos = 0
                Case Is = "Last"
                    nPos = DataTable.Rows.Count - 1
                Case Is = "Next"
                    nPos = nPos + 1
                Case Is = "Prev"
                    nPos = nPos - 1
            End Select
            If nPos >= 0 And nPos <= DataTable.Rows.Count - 1 Then
                Filldisplay(DataTable.Rows(nPos).Item(0).ToString)
                Me.grVwNORBENOBankMaster.FocusedRowHandle = nPos
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the name each time focus leaves it during Add or Edit. The name must not be empty and
    ''' must not start with a digit, and focus is sent back to the field when either check fails.
    ''' </summary>
    Private Sub ctxtBankName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtBankName.Leave
        If bFormClosed = True Then
            Exit Sub
        End If
        If cCurrentAction = "Add" Or cCurrentAction = "Edit" Then
            If Me.ctxtBankName.Text.Trim = "" Then
                Dim nResponse = XtraMessageBox.Show("Bank Name Can't Be Empty", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.ctxtBankName.Focus()
            ElseIf IsNumeric(Me.ctxtBankName.Text.Trim.Substring(0, 1)) = True Then
                XtraMessageBox.Show("Bank Name Can't Start with Numeric Value", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Dim pcbankname As Boolean = Me.ctxtBankName.Focus()
            ElseIf LD_IsTextEmpty(Me.ctxtBankName.Text) = True Then
                Dim nResponse = XtraMessageBox.Show("Please Enter Bank Name ", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.ctxtBankName.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' F1 in either text box opens that field's help topic in the help file at
    ''' Application.StartupPath &amp; cChmFileName; sender is used late-bound to read its Name.
    ''' </summary>
    Private Sub grVwNORBENOBankMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtBankName.KeyDown, ctxtBankCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ctxtBankCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & cChmFileName, HelpNavigator.TopicId, CType("NORBENO Bank Master-Bank code", Object))
                    Case "ctxtBankName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & cChmFileName, HelpNavigator.TopicId, CType("NORBENO Bank Master-Bank Name", Object))
                End Select
            End If
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Only a new code is validated, because Edit locks the code field. An empty code is rejected,
    ''' then BankCodeExist refuses a code that is already stored.
    ''' </summary>
    Private Sub ctxtBankCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtBankCode.Leave
        If bFormClosed = True Then
            Exit Sub
        End If
        If cCurrentAction = "Add" Then
            If Me.ctxtBankCode.Text.ToString.Trim = "" Then
                Dim nResponse = XtraMessageBox.Show("Bank Code Can't Be Empty", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.ctxtBankCode.Focus()
            ElseIf LD_IsTextEmpty(Me.ctxtBankCode.Text) = True Then
                XtraMessageBox.Show("Empty Bank Code Not Allowed", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.ctxtBankCode.Focus()
            Else
                ' Fun to check bank code already exist or not
                Dim pcbankexist As Boolean = BankCodeExist(Me.ctxtBankCode.Text)
                If pcbankexist = False Then
                    Dim pcbankcode As Boolean = Me.ctxtBankCode.Focus()
                End If

            End If
        End If


    End Sub
    ''' <summary>
    ''' Returns True when the code is not yet in IDBIBANKMAST and False when it is, and in that case
    ''' shows the message and refocuses the code box itself. The code is trimmed and its apostrophes
    ''' doubled as in Filldisplay.
    ''' </summary>
    Public Function BankCodeExist(ByVal cBankcode As String) As Boolean
        Dim NorbenoTable As System.Data.DataTable
        Dim cQuery
        Dim cErrormsg As String = ""
        cQuery = ""
        cQuery &= " Select distinct cbankcode"
        cQuery &= " From IDBIbankmast"
        cQuery &= " WHERE cbankcode='" & cBankcode.Trim.Replace("'", "''") & "'"
        If gStrSQLRole = BODDSQL Then
            gStrEncryptedRandomNo = Rnd()
            cQuery &= "  " & gStrEncryptedRandomNo
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: Before passing Query " & cQuery)
            cQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(cQuery, "<sql-crypto-key>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Data: After passing Query " & cQuery)
        End If
        NorbenoTable = LDFillDataTable(cQuery, BothDBCon, ODPBothDBCon, PBothDBCon(0), cErrormsg, gStrSQLRole)
        ' Only the row count decides the result; the status text in cErrormsg is not read.
        If NorbenoTable.Rows.Count > 0 Then
            Dim nResponse = XtraMessageBox.Show("Bank Code Already Exist", ControlChars.CrLf & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Dim pcbankcode As Boolean = Me.ctxtBankCode.Focus()
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator so both show the same rows in the
    ''' same order; the grid is made read-only because edits go through the text boxes.
    ''' </summary>
    Private Sub FillData()
        grConNORBENOBankMaster.DataSource = DataTable.DefaultView
        grVwNORBENOBankMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' In browse mode a click shows the grid's focused row and moves the navigator to match.
    ''' </summary>
    Private Sub grConNORBENOBankMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConNORBENOBankMaster.Click
        If cCurrentAction = "Add" Or cCurrentAction = "Edit" Then
            Exit Sub
        End If
        Dim pnnewrow As Integer = Me.grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex
        If pnnewrow >= 0 Then
            DNFillDisplay.Position = Me.grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex
            Filldisplay(DataTable.Rows(pnnewrow).Item(0).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Setting FocusedRowHandle elsewhere in this form also runs this handler when it changes the
    ''' row. In Add/Edit mode it returns early so the record being typed is kept.
    ''' </summary>
    Private Sub grVwNORBENOBankMaster_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOBankMaster.FocusedRowChanged
        If cCurrentAction = "Add" Or cCurrentAction = "Edit" Then
            Exit Sub
        End If
        Dim pnnewrow As Integer = Me.grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex
        If pnnewrow >= 0 Then
            DNFillDisplay.Position = pnnewrow
            Filldisplay(DataTable.Rows(pnnewrow).Item(0).ToString)
        End If
    End Sub
    Private Sub evntPrintHandle() Handles Me.evntPrint
        ' Prints the grid of bank codes through the shared LD_PrintGrid routine.
        LD_PrintGrid(grVwNORBENOBankMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub frmIdbibankmast_FormSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' When this form is maximised, three logo controls on frmMenu are sent to the back.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
    ''' <summary>
    ''' In browse mode, P and N press the navigator's Prev and Next buttons, and F1 opens the
    ''' screen's general help topic.
    ''' </summary>
    Private Sub frmIdbibankmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If cCurrentAction <> "Add" And cCurrentAction <> "Edit" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & cChmFileName, HelpNavigator.TopicId, CType("NORBENO Bank Master", Object))
            End If
        End If
    End Sub
End Class
