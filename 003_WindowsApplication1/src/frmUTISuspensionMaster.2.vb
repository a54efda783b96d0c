' A maintenance form for suspension codes, each with a reason and an active flag, stored in
' tblutisuspension. Toolbar clicks raise private events, and each event has its own handler;
' mCucat records the current mode and decides whether navigation, grid clicks and keys may change
' the displayed record. FillDNFillDisplay loads every row into moDataTable, and the navigator and
' grid both bind to its DefaultView, so their positions are indexes into that table.
' DisplayRecords queries one row by code to fill the editors. Save and delete send the editor
' values to a stored procedure whose result starts with "99" on success. Option Compare Text makes
' every string comparison here case-insensitive, so "y", "i" or "save" match "Y", "I" and "Save".
Option Compare Text
Imports system.Data
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid
Imports System.Text.RegularExpressions
Public Class frmUTISuspensionMaster
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds all rows, ordered by code. FillDNFillDisplay replaces it with a new table, so row
    ''' indexes from the navigator or grid are only valid for the table loaded most recently.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode letter: "I" insert, "U" update, "D" delete, "R" refresh, "S" search, "X" idle after
    ''' save or discard. While it is "I" or "U", grid and key navigation leave the editors alone so
    ''' unsaved input is not overwritten.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Private events raised only by this class and handled by the frm* handlers below, so toolbar
    ''' clicks and keys share one handler per action.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmSearch()
    Private Event frmExit()
    Private Event frmExcel()
    ''' <summary>
    ''' FormClosing cancels every close while this is False; only frmExit sets it, after the user
    ''' confirms.
    ''' </summary>
    Private IsExiting As Boolean
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The wait form shown here is hidden at the end of Load, on both the success path and the
        ' error path.
        WaitForm.Instance("Loading...", Me) = True
    End Sub

    ''' <summary>
    ''' Blocks closing by any route except the Exit action, which sets IsExiting first.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Escape outside insert or update mode asks to clear and reload. Escape during insert or
    ''' update is handled in KeyDown instead.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) And mCucat <> "I" And mCucat <> "U" Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmUTISuspensionMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the close button disabled, the toolbar Exit action becomes the normal way out of
        ' the form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim oArrList As New ArrayList

            ' Each entry is a caption, with "&" marking the access key, followed by "$" and a
            ' number from 0 to 7 in listed order. Handlers later match items by names such as
            ' "Save" and "Exit".
            With oArrList
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, oArrList)

            ' Loads all rows first. The first record is shown and the grid is bound only when at
            ' least one row exists.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If

            ' Starts in browse state: editors read-only, Save disabled and every other toolbar
            ' item enabled.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobjitem In brMainMenu.Items
                If lobjitem.name = "Save" Then
                    lobjitem.enabled = False
                Else
                    lobjitem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            Dim LnNo As Integer
            ' The digits after the first ":line" go into LnNo. LnNo stays 0 when
            ' the trace has no line information.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Microsoft.VisualBasic.Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    LnNo = Microsoft.VisualBasic.Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                End If
            End If

            ' The same pattern appears in each Catch block below. It shows the message, the name
            ' of the current method and the line number pulled from the trace.
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & LnNo, "ZENSATRO Error")
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Replaces moDataTable with a fresh query and rebinds the navigator to it. The grid keeps the
    ''' previous table's view until FillGrid runs, which is why most callers follow this with
    ''' FillGrid.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrStr As String = ""
            Dim lcQuery As String = " "
            lcQuery += " Select Trim(tblutisuspension.csuspensioncode) as CSUSPENSIONCODE ,Trim(tblutisuspension.creason) as CREASON, "
            lcQuery += " Trim(tblutisuspension.cactive) as CACTIVE from tblutisuspension"
            lcQuery += " Order by tblutisuspension.csuspensioncode"
            moDataTable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one code and copies its fields into the editors. If no row matches, the editors
    ''' keep whatever they held before.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcquery As String = ""
            Dim lcErrStr As String = ""

            Dim ODTDisDetail As DataTable
            ' In VB a string compared with Nothing also matches "", so an empty code returns here
            ' as well.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            lcquery = " "
            lcquery += " Select Trim(tblutisuspension.csuspensioncode) as CSUSPENSIONCODE ,Trim(tblutisuspension.creason) as CREASON ,"
            lcquery += "  Trim(tblutisuspension.cactive) as CACTIVE from tblutisuspension "
            ' Quotes are doubled, so a code such as O'B is sent as 'O''B'. The code is trimmed on
            ' both sides of the comparison.
            lcquery += " Where Trim(tblutisuspension.csuspensioncode) =  '" & Lcstr.Trim.Replace("'", "''") & "' "
            ODTDisDetail = ModDataCall.LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' A result whose first two characters are "99" means success; any other prefix is
            ' stripped and the rest is shown. For example, "01No data" shows "No data". A string
            ' shorter than two characters makes Substring throw, and that lands in the Catch
            ' below.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            If ODTDisDetail.Rows.Count > 0 Then
                ctxtSuspensionCode.Text = Trim(ODTDisDetail.Rows(0)("CSUSPENSIONCODE").ToString)
                ctxtReason.Text = Trim(ODTDisDetail.Rows(0)("CREASON").ToString)
                ' Only "Y" (or "y", under Option Compare Text) checks the box; any other value,
                ' including empty, unchecks it.
                If ODTDisDetail.Rows(0)("CACTIVE").ToString = "Y" Then
                    chkActive.CheckState = CheckState.Checked
                Else
                    chkActive.CheckState = CheckState.Unchecked
                End If
            End If
        Catch ex As Exception
            Dim LnNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Microsoft.VisualBasic.Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    LnNo = Microsoft.VisualBasic.Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                End If
            End If

            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & LnNo, "ZENSATRO Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar item's Name. An unmatched name does nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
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
            ElseIf e.Item.Name = "Search" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Dim LnNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Microsoft.VisualBasic.Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    LnNo = Microsoft.VisualBasic.Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                End If
            End If

            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & LnNo, "ZENSATRO Error")
        Finally

        End Try

    End Sub

    Private Sub frmUTISuspensionMaster_frmAdd() Handles Me.frmAdd
        Dim lcstr As String = ""
        Try
            ' The role check runs before any state changes, so a refused user keeps the current
            ' record and mode.
            If Not Checkrole("SUSPENSIONMASTERADD", "UTI Suspension Master") Then
                Exit Sub
            End If
            ' Clears the editors and enters insert mode. Refresh and Exit are disabled, so the
            ' user must either save or press Escape, which raises frmRefresh through KeyDown.
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            For Each lobjitem In brMainMenu.Items
                If lobjitem.name = "Refresh" Or lobjitem.name = "Exit" Then
                    lobjitem.enabled = False
                End If
            Next
        Catch ex As Exception
            Dim LnNo As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Microsoft.VisualBasic.Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    LnNo = Microsoft.VisualBasic.Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                End If
            End If

            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & LnNo, "ZENSATRO Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over the same rows and order as moDataTable. Using disposes
    ''' the dialog even on the early Exit Sub.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmBrowse() Handles Me.frmBrowse
        Using FrmFind As New FrmCommonBrowse
        Dim pcBrowQuery As String = ""
        pcBrowQuery += " Select Trim(tblutisuspension.csuspensioncode) as ""Suspension Code"" ,Trim(tblutisuspension.creason) as ""Reason"", "
        pcBrowQuery += " Trim(tblutisuspension.cactive) as ""Active""  from tblutisuspension "
        pcBrowQuery += " Order by tblutisuspension.csuspensioncode "
        FrmFind.pcBrowFormCap = "Browse : UTI Suspension Master"
        FrmFind.pcColWidth = "100,200"
        FrmFind.pcBrowQuery = pcBrowQuery
        FrmFind.pcBrowseInputString = "csuspensioncode"
        FrmFind.ShowDialog(Me)

        ' An empty return string leaves the current record displayed.
        If FrmFind.pcBrowRetString = String.Empty Then
            Exit Sub
        End If
        DisplayRecords(FrmFind.pcBrowRetString)
        ' The dialog's pnNetPosition serves as both navigator position and grid row handle. That
        ' works because the browse query and FillDNFillDisplay both order by csuspensioncode.
        DNFillDisplay.Position = FrmFind.pnNetPosition
        grVwSuspensionMaster.FocusedRowHandle = FrmFind.pnNetPosition
        End Using
    End Sub

    ''' <summary>
    ''' Order matters: role check, then at least one row must exist, then confirmation. Only after
    ''' all three is the procedure called, with action "D" and the values currently in the editors.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmDelete() Handles Me.frmDelete
        If Not Checkrole("SUSPENSIONMASTERDEL", "UTI Suspension Master") Then
            Exit Sub
        End If
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim lcResult As String
            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True
            Dim LrSavArr As New ArrayList
            LrSavArr.Add("oresult¥O¥C¥")
            LrSavArr.Add("iuact¥I¥C¥" & mCucat)
            LrSavArr.Add("icsuspensioncode¥I¥C¥" & ctxtSuspensionCode.Text.Trim)
            LrSavArr.Add("icreason¥I¥C¥" & ctxtReason.Text.Trim)
            LrSavArr.Add("icactive¥I¥C¥" & IIf(chkActive.Checked, "Y", "N"))
            WaitForm.Instance("Loading...", Nothing) = False
            lcResult = ModDataCall.LD_ExecProcedure("zensatro.sp_UTISuspensionMaster", LrSavArr, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim strSRetArr() As String
            ' The procedure result may hold several "~"-separated parts. On failure, only the
            ' first part, minus its two-character status, is shown.
            strSRetArr = Split(lcResult, "~")
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(strSRetArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Reloads after the delete so the removed row disappears from moDataTable before the
            ' first remaining row is picked.
            FillDNFillDisplay()
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' With rows left, shows the first one and rebinds the grid. With none left, the grid
            ' is unbound so it does not show the old view.
            If Not moDataTable.Rows.Count = 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConSuspensionMaster.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing needs a displayed record. The code editor and navigator are disabled so the key
    ''' cannot change and the record cannot move while unsaved.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmEdit() Handles Me.frmEdit
        If Not Checkrole("SUSPENSIONMASTEREDIT", "UTI Suspension Master") Then
            Exit Sub
        End If
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each lobjitem In brMainMenu.Items
                If lobjitem.name = "Refresh" Or lobjitem.name = "Exit" Then
                    lobjitem.enabled = False
                End If
            Next
            ctxtSuspensionCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtReason.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, re-enables the menu entries on frmMenu and records an Exit action.
    ''' IsExiting is set before Close so FormClosing lets this close through.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuUTISuspensionMaster.Enabled = True
            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, WindowsApplication1.frmMenu.mnuUTISuspensionMaster)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Asks before discarding, then returns to browse state and reloads, showing the first row if
    ''' any exists.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobjitem In brMainMenu.Items
                If lobjitem.name = "Save" Then
                    lobjitem.enabled = False
                Else
                    lobjitem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A three-way prompt. Yes saves with the current mCucat as the action, No discards and returns
    ''' to browsing, and Cancel resumes editing.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmSave() Handles Me.frmSave
        Dim lcErrStr As String = ""
        Dim lcResult As String = ""
        Dim Ans As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If Ans = vbYes Then
            WaitForm.Instance("Saving...", Me) = True
            Dim LrSavArr As New ArrayList
            LrSavArr.Add("oresult¥O¥C¥")
            LrSavArr.Add("iuact¥I¥C¥" & mCucat)
            LrSavArr.Add("icsuspensioncode¥I¥C¥" & ctxtSuspensionCode.Text.Trim)
            LrSavArr.Add("icreason¥I¥C¥" & ctxtReason.Text.Trim)
            LrSavArr.Add("icactive¥I¥C¥" & IIf(chkActive.Checked, "Y", "N"))
            WaitForm.Instance("Loading...", Nothing) = False
            lcResult = ModDataCall.LD_ExecProcedure("zensatro.sp_UTISuspensionMaster", LrSavArr, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim strSRetArr() As String
            strSRetArr = Split(lcResult, "~")
            ' Failure shows the first "~" part without its status and stays in edit mode. Success
            ' shows the whole result after the first two characters.
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(strSRetArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' Reloads, redisplays the code just saved, rebinds the grid and ends in mode "X"
                ' with editing off.
                FillDNFillDisplay()
                DisplayRecords(ctxtSuspensionCode.Text)
                FillGrid()
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
                mCucat = "X"
            End If
        ElseIf Ans = vbCancel Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' Cancel keeps the editors open. The code editor is enabled only for insert, since an
            ' update must not change the key.
            ctxtSuspensionCode.Enabled = IIf(mCucat = "I", True, False)
            If mCucat <> "I" And mCucat <> "U" Then mCucat = "X"

        ElseIf Ans = vbNo Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobjitem In brMainMenu.Items
                If lobjitem.name = "Save" Then
                    lobjitem.enabled = False
                Else
                    lobjitem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' The focused grid row picks which record to show after discarding. A negative
                ' index, meaning no data row is focused, falls back to row 0.
                Dim lnFocusedRow As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
                If lnFocusedRow >= 0 Then
                    DNFillDisplay.Position = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnFocusedRow).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub frmUTISuspensionMaster_frmExcel() Handles Me.frmExcel
        ' Hands the grid view to the shared spreadsheet form for export.
        FrmSpreadSheet.ShowDocument(grVwSuspensionMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Runs only while a code is displayed; otherwise a message is shown and nothing else changes.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_frmSearch() Handles Me.frmSearch
        Try
            If Not ctxtSuspensionCode.Text.Trim = "" Then
                Using frmF As New frmCommonSearch
                mCucat = "S"
                Dim lcstr As String
                lcstr = ""
                lcstr += " Select Trim(tblutisuspension.csuspensioncode) as ""Suspension Code"" ,Trim(tblutisuspension.creason) as ""Reason"","
                lcstr += " Trim(tblutisuspension.cactive) as ""Active""  from tblutisuspension"
                With frmF

                    pHelpon = ""
                    .Text = "UTI Suspension Master"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Entries are separated by "¥"; each joins a display name and the column
                    ' expression it searches with "§".
                    .SearchFiledsList = "Suspension Code§tblutisuspension.csuspensioncode¥Reason§Trim(tblutisuspension.creason)¥Active§Trim(tblutisuspension.cactive)"
                    .SearchSQL = lcstr
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblutisuspension.csuspensioncode "
                    .ShowDialog()
                    ' An empty ResultList means nothing was chosen, and the displayed record
                    ' stays.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    Dim Resp() As String
                    ' The returned string is "¥"-separated, and its first item is the suspension
                    ' code.
                    Resp = Split(frmF.pcSearchRetString, "¥")
                    DisplayRecords(Resp(0).ToString)
                    DNFillDisplay.Position = frmF.pnNetPosition
                    grVwSuspensionMaster.FocusedRowHandle = frmF.pnNetPosition
                End With
                End Using
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Computes the target index from the button type. Any other button type keeps the current
    ''' position and redisplays it.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles _
         DNFillDisplay.ButtonClick
        Try
            Dim lnposition As Integer
            lnposition = DNFillDisplay.Position
            Dim buttonClicked As String = e.Button.ButtonType.ToString
            If buttonClicked = "First" Then
                lnposition = 0
            ElseIf buttonClicked = "Last" Then
                lnposition = moDataTable.Rows.Count - 1
            ElseIf buttonClicked = "Next" Then
                lnposition = lnposition + 1
            ElseIf buttonClicked = "Prev" Then
                lnposition = lnposition - 1
            End If
            ' Targets outside the table are ignored. For example, with 5 rows, Next on index 4
            ' gives 5, which fails the check, so nothing changes and no Navigate action is
            ' recorded.
            If lnposition >= 0 And lnposition <= (moDataTable.Rows.Count - 1) Then
                DisplayRecords(moDataTable.Rows(lnposition).Item(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, WindowsApplication1.frmMenu.mnuUTISuspensionMaster)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to the current moDataTable view and makes it read-only, so records change
    ''' only through the editors.
    ''' </summary>
    Private Sub FillGrid()
        grConSuspensionMaster.DataSource = moDataTable.DefaultView
        grVwSuspensionMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Keeps the navigator and editors in step with the clicked grid row. This is skipped during
    ''' insert or update so unsaved input survives.
    ''' </summary>
    Private Sub grConSuspensionMaster_Click(sender As Object, e As EventArgs) Handles grConSuspensionMaster.Click
        ' Retrieve the current focused row index in the view	    
        Dim nRowHandle As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
        ' Check whether the current dataRow is selected	
        If nRowHandle >= 0 And mCucat <> "I" And mCucat <> "U" Then
            DNFillDisplay.Position = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(nRowHandle).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Does the same sync on keyboard or programmatic focus changes. Negative handles, such as when
    ''' no data row is focused, are ignored.
    ''' </summary>
    Private Sub grVwSuspensionMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSuspensionMaster.FocusedRowChanged
        Dim nRowHandle As Integer
        nRowHandle = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
        If nRowHandle >= 0 And mCucat <> "I" And mCucat <> "U" Then
            DNFillDisplay.Position = nRowHandle
            DisplayRecords(moDataTable.Rows(nRowHandle).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' During insert or update, Escape asks to discard the changes. Otherwise P and N simulate
    ''' clicks on the navigator's Prev and Next buttons.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent frmRefresh()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Any key in the grid outside insert or update mode redisplays the focused row and moves the
    ''' navigator to it. A negative row index is skipped.
    ''' </summary>
    Private Sub grConSuspensionMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConSuspensionMaster.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            Dim nRowHandle As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
            If nRowHandle < 0 Then
                Exit Sub
            End If
            DisplayRecords(moDataTable.Rows(nRowHandle).Item(0).ToString)
            DNFillDisplay.Position = nRowHandle
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
