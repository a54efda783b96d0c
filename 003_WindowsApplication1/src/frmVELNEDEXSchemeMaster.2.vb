' Maintains the rows of tblVelnedexScheme, a scheme code and its charges, in a DevExpress form
' with a toolbar, a record navigator, a read-only grid and two edit boxes. Toolbar clicks raise
' private events that this class handles itself. The mode flag mCucat is sent with the code and
' charges to ZENSATRO.SP_JRGSCHEME for saves and deletes. moDataTable holds every row ordered by
' code and is shared by the navigator, the grid and the record display, so it is reloaded after
' each change. Option Compare Text makes string comparisons here, such as mCucat = "I" and the
' toolbar item names, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System.Text.RegularExpressions

Public Class frmVELNEDEXSchemeMaster
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar from the menu list in Load and switches its items on and off between
    ''' modes.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    Private moLdconn As New LDconnection
    ''' <summary>
    ''' Every row loaded by FillDNFillDisplay, ordered by code. Navigator positions, grid
    ''' data-source indexes and the Rows(i)(0) lookups all index into this table, so it must be
    ''' reloaded after each save or delete to keep them pointing at the same record.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag. I = insert, U = update, D = delete, R = refresh, X = after a Save prompt answered
    ''' Cancel, and empty before any action and after a save. It is sent to the procedure as iuact and gates
    ''' the Leave checks, grid clicks and key navigation.
    ''' </summary>
    Private mCucat As String

    ''' <summary>
    ''' Each event is raised from BarManager_ItemClick, and frmRefresh also from the Escape key;
    ''' each has exactly one handler in this class.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmExcel()
    Private Event frmExit()

    ''' <summary>
    ''' Set only when the user confirms Exit. Until then FormClosing cancels every close, and once
    ''' it is set the Leave checks return at once so they show no messages while the form closes.
    ''' </summary>
    Private IsExiting As Boolean

    Sub New()
        InitializeComponent()
        ' Shown while the form is built and hidden at the end of Load, so it covers the first data
        ' fetch.
        WaitForm.Instance("Loading...", Me) = True
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close not started by the Exit handler is cancelled, so the user must confirm through
        ' Exit.
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            ' mCucat becomes R in the refresh handler only when the user confirms, so answering
            ' No keeps the current mode.
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' With the window's close button disabled, the Exit toolbar item is the way to close
            ' the form.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            Dim lcMenuArray As ArrayList
            lcMenuArray = New ArrayList
            With lcMenuArray
                ' The text after $ is the toolbar image index. It follows the image order in
                ' imgVELNEDEXSchemeMaster, from 0 (ADD) to 7 (exit).
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lcMenuArray)
            ' The table is ordered by code, so the record first shown is the lowest code; with no
            ' rows the fields stay empty and the grid stays unbound.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            End If
            ' The form opens read-only; editing is switched on only by Add, Edit or a No answer to
            ' the Save prompt.
            moLdcommFunc.LD_EnableChange(Me, False)

            ' Save stays off until Add or Edit enables it.
            For Each lcBarItem In brMainMenu.Items
                If lcBarItem.name = "Save" Then
                    lcBarItem.enabled = False
                Else
                    lcBarItem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrStr As String
            Dim lcSqlString As String
            lcErrStr = ""
            lcSqlString = ""
            lcSqlString = lcSqlString + " Select tblVelnedexScheme.cScheme as CSCHEME, "
            lcSqlString = lcSqlString + " tblVelnedexScheme.nSchemecharges as NSCHEMECHARGES "
            lcSqlString = lcSqlString + " from tblVelnedexScheme tblVelnedexScheme order by CSCHEME  "
            moDataTable = GetDataTable(lcSqlString)

            If lcErrStr.Trim <> "" AndAlso Not lcErrStr.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' When the query returns no rows, the navigator keeps whatever data source it had
            ' before.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Loads one row by exact code into the two edit boxes. Callers pass column 0 of a moDataTable
    ''' row, a browse or search result, or the code that was just saved.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)

        Try
            Dim lcsql As String
            Dim lcErrStr As String
            Dim lcdatareader As OracleDataReader
            lcsql = ""

            ' In VB a string compared with Nothing is also equal when it is empty, so both a null
            ' and an empty code return without querying.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            lcErrStr = ""
            lcsql = lcsql & " "
            lcsql = lcsql & " Select tblVelnedexScheme.cScheme as CSCHEME, "
            lcsql = lcsql & " tblVelnedexScheme.nSchemecharges as NSCHEMECHARGES "
            ' Quotes are doubled inside the literal, so a code O'K is sent as 'O''K'.
            lcsql = lcsql & " from tblVelnedexScheme tblVelnedexScheme Where tblVelnedexScheme.cScheme=" & "'" & Lcstr.Replace("'", "''") & "'"
            lcdatareader = moLdconn.LD_DataReader(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)

            ' A result that does not start with 99 is shown as an error, using the text after its
            ' first three characters, and the fields are left unchanged.
            If Not lcErrStr.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' When no row matches, both edit boxes keep their previous contents.
            If Not lcdatareader.HasRows Then
                lcdatareader.Close()
                Exit Sub
            End If

            lcdatareader.Read()
            ctxtSchemeCode.Text = Trim(lcdatareader.Item("CSCHEME").ToString)
            ntxtSchemeCharges.Text = Trim(lcdatareader.Item("NSCHEMECHARGES").ToString)
            lcdatareader.Close()

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add"
                    RaiseEvent frmAdd()
                Case "Edit"
                    RaiseEvent frmEdit()
                Case "Save"
                    RaiseEvent frmSave()
                Case "Refresh"
                    RaiseEvent frmRefresh()
                Case "Exit"
                    RaiseEvent frmExit()
                Case "Delete"
                    RaiseEvent frmDelete()
                Case "Browse"
                    RaiseEvent frmBrowse()
                Case "Find"
                    RaiseEvent frmFind()
                Case "Excel"
                    RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_frmAdd() Handles Me.frmAdd
        ' Without the add role nothing changes; the form stays in its current mode.
        If Not Checkrole("JVSCHEMEMASTERADD", "JV Scheme Master") Then
            Exit Sub
        End If
        moLdcommFunc.LD_ClearControls(Me)
        ' The insert mode makes the Leave checks run on both fields and is sent as iuact on Save.
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")

        For Each lcBarItem In brMainMenu.Items
            ' Refresh and Exit are turned off while inserting, so insert mode ends through Save's
            ' Yes or Cancel answers or the Escape key.
            If lcBarItem.name = "Refresh" Or lcBarItem.name = "Exit" Then
                lcBarItem.enabled = False
            End If
        Next
        ' A disabled navigator also makes FocusedRowChanged ignore row changes, so the half-typed
        ' record is not overwritten.
        DNFillDisplay.Enabled = False

        ctxtSchemeCode.Text = ""
        ctxtSchemeCode.Focus()

    End Sub

    Private Sub frmVELNEDEXSchemeMaster_frmBrowse() Handles Me.frmBrowse
        ' Opens a modal browse list of every code and charge and shows the row the user picks.
        Dim lcSqlstring As String
        Dim lcBrow As New FrmCommonBrowse


        lcSqlstring = ""

        lcSqlstring += " Select tblVelnedexScheme.cScheme as ""Scheme Code"", "
        lcSqlstring += " tblVelnedexScheme.nSchemecharges as ""Scheme Charges"" "
        lcSqlstring += " from tblVelnedexScheme tblVelnedexScheme Order by tblVelnedexScheme.cScheme "

        With lcBrow
            .pcBrowFormCap = "Browse : VELNEDEX Scheme Details"
            .pcColWidth = "100,200"
            .pcBrowQuery = lcSqlstring
            .pcBrowseInputString = "cScheme"
            .ShowDialog(Me)

            ' An empty return string means the dialog closed without a pick.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            DisplayRecords(lcBrow.pcBrowRetString)
            ' The one position from the browse form sets both the navigator and the grid focus,
            ' which assumes both follow the same code order as moDataTable.
            DNFillDisplay.Position = .pnNetPosition
            Me.grVwSchemeMaster.FocusedRowHandle = .pnNetPosition
        End With

    End Sub

    Private Sub frmVELNEDEXSchemeMaster_frmDelete() Handles Me.frmDelete
        If Not Checkrole("JVSCHEMEMASTERDEL", "JV Scheme Master") Then
            Exit Sub
        End If
        ' With no loaded rows there is nothing to delete and the database is not called.
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            Dim lcArggumentList As ArrayList
            Dim lcErrStr() As String
            Dim lcResult As String

            ' The mode is set before the argument list is built, because iuact carries it to the
            ' procedure.
            mCucat = "D"
            lcArggumentList = New ArrayList
            With lcArggumentList
                ' Each entry joins a parameter name, two flag letters and a value with ¥; oresult
                ' has an empty value.
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icscheme¥I¥C¥" & Me.ctxtSchemeCode.Text)
                .Add("inschemecharges¥I¥N¥" & Me.ntxtSchemeCharges.Text.Trim)
            End With
            ' The wait form is hidden before the procedure runs, so it is not visible during the
            ' call.
            WaitForm.Instance("Loading...", Nothing) = False
            lcResult = LD_ExecProcedure("ZENSATRO.SP_JRGSCHEME", lcArggumentList, gcUserId, gcUserPass, gcDataString(0), 1)
            lcErrStr = Split(lcResult, "~")
            ' A failure shows the first ~-separated piece after its first two characters and
            ' leaves the fields, the table and the mode D as they were.
            If Not lcResult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErrStr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Reloading here drops the deleted code before the first remaining row is shown.
            FillDNFillDisplay()

            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' When the last row was deleted, the grid is unbound and the navigator stays in its
            ' earlier state.
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConSchemeMaster.DataSource = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts an update of the displayed row if the user holds the edit role and rows exist.
    ''' </summary>
    Private Sub frmVELNEDEXSchemeMaster_frmEdit() Handles Me.frmEdit
        If Not Checkrole("JVSCHEMEMASTEREDIT", "JV Scheme Master") Then
            Exit Sub
        End If
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")

            For Each lcBarItem In brMainMenu.Items
                If lcBarItem.name = "Refresh" Or lcBarItem.name = "Exit" Then
                    lcBarItem.enabled = False
                End If
            Next
            ' The code is the row's key, so only the charges can change in an update.
            ctxtSchemeCode.Enabled = False
            DNFillDisplay.Enabled = False
            ntxtSchemeCharges.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, re-enables these main-menu entries and closes the form.
    ''' </summary>
    Private Sub frmVELNEDEXSchemeMaster_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before Close so FormClosing lets this close through.
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnujrgschmmaster.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears the edit boxes after confirmation, returns to read-only, reloads the rows and shows
    ''' the first one; FillGrid is not called here.
    ''' </summary>
    Private Sub frmVELNEDEXSchemeMaster_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each lcBarItem In brMainMenu.Items
                If lcBarItem.name = "Save" Then
                    lcBarItem.enabled = False
                Else
                    lcBarItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves, keeps editing or discards changes depending on the three-way answer.
    ''' </summary>
    Private Sub frmVELNEDEXSchemeMaster_frmSave() Handles Me.frmSave

        ' The DialogResult is stored as text holding its number; it still matches vbYes, vbNo and
        ' vbCancel because those share the numeric values of DialogResult's Yes, No and Cancel.
        Dim lcvalue As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If lcvalue = vbYes Then
            ' A True result from Code_NoJunk rejects the code before anything is sent.
            If Code_NoJunk(ctxtSchemeCode.Text) Then
                XtraMessageBox.Show("Master Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtSchemeCode.Focus()
                Exit Sub
            End If

            ' The check uses <= 0, so a charge of exactly 0 is also rejected, not only negative
            ' amounts.
            If ntxtSchemeCharges.Text <= 0 Then
                XtraMessageBox.Show("Scheme Charges Cannot be Less than Zero", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ntxtSchemeCharges.Focus()
                Exit Sub
            End If

            Dim lcArggumentList As ArrayList
            Dim lcErrStr() As String
            Dim lcResult As String

            lcArggumentList = New ArrayList
            WaitForm.Instance("Saving...", Me) = True
            With lcArggumentList
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icscheme¥I¥C¥" & ctxtSchemeCode.Text)
                .Add("inschemecharges¥I¥N¥" & Me.ntxtSchemeCharges.Text.Trim)
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            lcResult = LD_ExecProcedure("ZENSATRO.SP_JRGSCHEME", lcArggumentList, gcUserId, gcUserPass, gcDataString(0), 1)
            lcErrStr = Split(lcResult, "~")
            ' On failure the mode and the editable fields stay, so the user can correct the values
            ' and save again.
            If Not lcResult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcErrStr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the result text after its first two characters is shown as the
            ' confirmation.
            XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' Reloading and then displaying the saved code shows the values as stored rather than
            ' as typed.
            DisplayRecords(Me.ctxtSchemeCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' An empty mode turns off the charges key filter and the insert-only Leave checks
            ' until the next Add or Edit.
            mCucat = ""
        ElseIf lcvalue = vbNo Then

            moLdcommFunc.LD_EnableChange(Me, True)
            ' The code field stays editable only for an insert. mCucat keeps its mode so editing
            ' continues.
            ctxtSchemeCode.Enabled = IIf(mCucat = "I", True, False)

        ElseIf lcvalue = vbCancel Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each lcBarItem In brMainMenu.Items
                If lcBarItem.name = "Save" Then
                    lcBarItem.enabled = False
                Else
                    lcBarItem.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Dim intGridRow As Integer
                If moDataTable.Rows.Count > 0 Then
                    ' A negative index means no grid row is focused, so the first row is shown
                    ' instead.
                    intGridRow = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
                    If intGridRow >= 0 Then
                        DNFillDisplay.Position = Me.grVwSchemeMaster.GetFocusedDataSourceRowIndex
                        DisplayRecords(moDataTable.Rows(intGridRow)(0).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        DisplayRecords(moDataTable.Rows(0)(0).ToString)
                    End If
                    FillGrid()
                End If
                DNFillDisplay.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a search dialog over codes and charges and shows the chosen row.
    ''' </summary>
    Private Sub frmVELNEDEXSchemeMaster_frmFind() Handles Me.frmFind

        Dim lcSqlString As String
        Dim lcfrmSearch As New frmCommonSearch
        Dim lcReturnPos As Integer
        Dim lsarr() As String

        lcReturnPos = 0

        With lcfrmSearch
            .pcSearchFormCap = "Find : VELNEDEX-Scheme Master Details "
            lcSqlString = ""
            lcSqlString += " Select tblVelnedexScheme.cScheme as ""Scheme Code"", "
            lcSqlString += " tblVelnedexScheme.nSchemecharges as ""Scheme Charges"" "
            lcSqlString += " from tblVelnedexScheme tblVelnedexScheme  "

            pHelpon = ""
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSqlString
            .OrderBy = "Order by tblVelnedexScheme.cScheme"
            ' Each searchable field is a caption and a column joined by §, and the pairs are
            ' separated by ¥.
            .SearchFiledsList = "Scheme Code§tblVelnedexScheme.cScheme¥" & _
                                "Scheme Charges§tblVelnedexScheme.nSchemecharges"
            .ShowDialog(Me)

            If .pcSearchRetString = "" Then
                Exit Sub
            End If
            ' The dialog returns ¥-separated values, and the first one is the code passed to
            ' DisplayRecords.
            lsarr = Split(lcfrmSearch.pcSearchRetString, "¥")
            DisplayRecords(lsarr(0))
            Me.DNFillDisplay.Position = .pnNetPosition
            Me.grVwSchemeMaster.FocusedRowHandle = .pnNetPosition

        End With
    End Sub

    ''' <summary>
    ''' Works out the target index from the button type. Any other button type keeps the current
    ''' position and redisplays that row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim intCounter As Integer
            intCounter = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    intCounter = 0
                Case "Last"
                    intCounter = moDataTable.Rows.Count - 1
                Case "Next"
                    intCounter += 1
                Case "Prev"
                    intCounter -= 1
            End Select
            ' Targets outside the table are ignored; with 5 rows at position 4, Next gives 5,
            ' which is above 4, so nothing changes, and Prev at 0 gives -1.
            If intCounter >= 0 And intCounter <= (moDataTable.Rows.Count - 1) Then
                ' Only a navigation that stays inside the table is recorded in the audit, against
                ' this form's main-menu item.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnujrgschmmaster)
                DisplayRecords(moDataTable.Rows(intCounter)(0).ToString)
                ' Moving the grid focus keeps the grid on the same row as the navigator.
                Me.grVwSchemeMaster.FocusedRowHandle = intCounter
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the help topic that matches the field in focus; the control is found by its name.
    ''' </summary>
    Private Sub ctxtSchemeCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtSchemeCode.KeyDown, ntxtSchemeCharges.KeyDown
        Dim lnnumber As Integer
        Try
            Dim lcName As Object
            If e.KeyCode = Keys.F1 Then
                lcName = sender.name
                If lcName = "ctxtSchemeCode" Then
                    Call Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, CStr(2593))
                ElseIf lcName = "ntxtSchemeCharges" Then
                    Call Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, CStr(2594))
                End If
            End If
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnnumber = CInt((ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6)))
                End If
            End If

            XtraMessageBox.Show(Me, "Error Description : " + ex.Message + vbCrLf + "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbCrLf + "Line No : " + CStr(lnnumber), "LCCM Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Runs only in insert mode. A blank code, a code rejected by Code_NoJunk or a code already in
    ''' the table sends focus back to the field.
    ''' </summary>
    Private Sub ctxtSchemeCode_Leave1(sender As Object, e As EventArgs) Handles ctxtSchemeCode.Leave
        If IsExiting Then Return
        If mCucat = "I" Then
            If ctxtSchemeCode.Text.ToString.Trim = "" And mCucat = "I" Then
                XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSchemeCode.Focus()
            Else
                If Code_NoJunk(ctxtSchemeCode.Text) Then
                    XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSchemeCode.Focus()
                Else
                    ' SchemeCodeExist returns False when the code is already stored, and that is
                    ' the case that refocuses here.
                    If Not SchemeCodeExist(ctxtSchemeCode.Text) Then
                        ctxtSchemeCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ntxtSchemeCharges_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ntxtSchemeCharges.KeyPress
        ' Keys are filtered only while a mode is set, so after a save, when the mode is empty, any
        ' key reaches the field.
        If mCucat = "" Then Return

        Try
            Dim objClass As New clsValidate.CustomValidationRule
            Dim lcValidate As Boolean
            ' The validator takes its rule from the control's Properties.Tag.
            lcValidate = objClass.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)

            If Not lcValidate Then
                ' A rejected key has its character blanked, so it is dropped.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub ntxtSchemeCharges_Leave(sender As Object, e As EventArgs) Handles ntxtSchemeCharges.Leave
        If IsExiting Then Return
        If mCucat = "I" Then
            ' Val turns text that is not numeric into 0, so "abc" is rejected as well as 0 and
            ' negative amounts.
            If Val(ntxtSchemeCharges.Text) <= 0 And mCucat = "I" Then
                XtraMessageBox.Show("Scheme Charges Cannot be Less than Zero", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ntxtSchemeCharges.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no stored code matches the trimmed input. When one matches it shows a
    ''' message, moves focus to the code field and returns False.
    ''' </summary>
    Function SchemeCodeExist(tcSchemeCode As String) As Boolean
        Dim lcErrStr As String = ""
        Dim lcsqlstring As Object = ""
        'Code Primary/Unique Checking
        lcsqlstring += " Select tblVelnedexScheme.cScheme as cScheme " _
                     + "from tblVelnedexScheme tblVelnedexScheme Where Trim(tblVelnedexScheme.cScheme) = '" + tcSchemeCode.Trim.Replace("'", "''") + "'"
        Dim MoDataReader As OracleDataReader
        MoDataReader = moLdconn.LD_DataReader(lcsqlstring, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)
        ' The error string from the reader call is not checked; only whether any row came back is.
        If MoDataReader.HasRows Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MoDataReader.Close()
            ctxtSchemeCode.Focus()
            Return False
        Else
            MoDataReader.Close()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Binds the grid to the loaded rows as a read-only view; with no rows the previous binding
    ''' stays.
    ''' </summary>
    Private Sub FillGrid()

        If moDataTable Is Nothing Then Exit Sub
        If moDataTable.Rows.Count <= 0 Then Exit Sub

        grConSchemeMaster.DataSource = moDataTable.DefaultView
        grVwSchemeMaster.OptionsBehavior.Editable = False
        SetGridFeatures(grVwSchemeMaster)
    End Sub

    Private Sub grConSchemeMaster_Click(sender As Object, e As EventArgs) Handles grConSchemeMaster.Click
        ' Clicks are ignored while inserting or updating, so unsaved input is not replaced by a
        ' stored row.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim intGridRow As Integer
        intGridRow = grVwSchemeMaster.GetFocusedDataSourceRowIndex()
        If intGridRow >= 0 Then
            DNFillDisplay.Position = Me.grVwSchemeMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(intGridRow)(0).ToString)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub grVwSchemeMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSchemeMaster.FocusedRowChanged
        ' While inserting or updating the navigator is disabled, so unsaved input is kept.
        If (mCucat = "I" Or mCucat = "U") And Not DNFillDisplay.Enabled Then Exit Sub
        Dim intGridRow As Integer
        ' The data-source index maps the focused grid row back to the matching moDataTable row.
        intGridRow = Me.grVwSchemeMaster.GetFocusedDataSourceRowIndex()
        If intGridRow >= 0 Then
            DNFillDisplay.Position = intGridRow
            DisplayRecords(Me.moDataTable.Rows(intGridRow)(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Runs its own query, separate from moDataTable, and opens the rows in the spreadsheet form;
    ''' with no rows nothing opens.
    ''' </summary>
    Private Sub frmVELNEDEXSchemeMaster_frmExcel() Handles Me.frmExcel
        Try

            Dim lcSqlString As String
            Dim lcErrStr As String
            lcErrStr = ""
            lcSqlString = ""
            lcSqlString = ""
            lcSqlString += " Select tblVelnedexScheme.cScheme as ""Scheme Code"", "
            lcSqlString += " tblVelnedexScheme.nSchemecharges as ""Scheme Charges"" "
            lcSqlString += " from tblVelnedexScheme tblVelnedexScheme Order by tblVelnedexScheme.cScheme "
            Dim lcdatatable As DataTable = GetDataTable(lcSqlString)
            If lcdatatable Is Nothing Then Exit Sub
            If lcdatatable.Rows.Count <= 0 Then Exit Sub
            FrmSpreadSheet.ShowDocument(lcdatatable, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmVELNEDEXSchemeMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' P and N press the navigator's Prev and Next buttons, so the same range checks apply;
        ' nothing happens while inserting or updating.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        If e.KeyCode = Keys.P Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, CStr(3007))
        End If
    End Sub

    ''' <summary>
    ''' Gives the main-menu item for this form to IMenuDetails; the same item is used for the
    ''' navigation audit.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnujrgschmmaster
        End Get
    End Property

End Class
