' Runs a country master screen: a grid and record navigator list every row of the CUTICOUNTRY
' table, and two editors show one country's code and name. Toolbar clicks and keys raise the
' form's private events, and their handlers move the form between viewing and add or edit, then
' write through the SP_CUDUTICOUNTRY procedure. Reads go through FillGrid, which reloads the
' shared table; ShowData, which fills the editors for one code; and RGridbind, which binds the
' grid. The current mode lives in mcOption, and most handlers branch on it. Option Compare Text
' makes every = and <> string test in the file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmUtiCountryMast : Implements IMenuDetails


#Region "Form Level Variable Declaration"
    ''' <summary>
    ''' Builds and enables the toolbar buttons; Load passes it the list of buttons to create, and
    ''' later calls switch button states by mode name.
    ''' </summary>
    Private clstoolbar As LDToolBar = New LDToolBar()
    ''' <summary>
    ''' Replaced on every FillGrid call. Its rows are in CCOUNTRYNAME order with the code in column
    ''' 0, and the navigator, grid handlers, Delete and Edit all index into it by position.
    ''' </summary>
    Private dtUtiCountryMast As DataTable = New DataTable()
    Private clsCommon As LDcommonFunctions = New LDcommonFunctions()
    ''' <summary>
    ''' Mode flag: "Add", "Edit", "View"/"VIEW" or "DEL", and Nothing until the first action.
    ''' Nothing compares equal to "", so the tests for "Add" or "Edit" treat the start state as
    ''' viewing.
    ''' </summary>
    Private mcOption As String
    ''' <summary>
    ''' Set only after the close is confirmed. Until then FormClosing cancels every close, and the
    ''' Leave checks keep validating.
    ''' </summary>
    Private FormCanClose As Boolean
    Private Property GridControl As Object

    ''' <summary>
    ''' Raised by brMainMenu_ItemClick and by the Escape key, and handled in this same class, so
    ''' every toolbar action reaches its handler through a RaiseEvent.
    ''' </summary>
    Private Event New_Renamed()
    Private Event Edit()
    Private Event Delete_Renamed()
    Private Event Close_Renamed()
    Private Event Cancel()
    Private Event Save()
    Private Event Search()
    Private Event Print()
    Private Event Browse()
#End Region

#Region "Overidden Form Events"
    Public Sub New()
        MyBase.New()
        ' The wait form shown here stays up through InitializeComponent and Load, and the end of
        ' Load hides it.
        WaitForm.Instance("Loading", Me) = True
        InitializeComponent()
    End Sub

#End Region

#Region "Form Events"

    Private Sub frmUtiCountryMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Blocks every close, the system close box included, until frmUtiCountryMast_Close has set
        ' FormCanClose.
        If Not FormCanClose Then e.Cancel = True
    End Sub

    Private Sub frmUtiCountryMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Escape raises Cancel even while the Cancel and Exit buttons are disabled during add
            ' or edit. Outside those modes the flag is set to "View" first.
            If mcOption <> "Add" And mcOption <> "Edit" Then mcOption = "View"
            RaiseEvent Cancel()
        End If
    End Sub

    Private Sub frmUtiCountryMast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Window close is disabled here, so the form closes only through the toolbar Exit item.
        clsCommon.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim obar As New ArrayList

            With obar
                .Add("First")
                .Add("Previous")
                .Add("Next")
                .Add("Last")
                .Add("New")
                .Add("Edit")
                .Add("Delete")
                .Add("Search")

            End With
            ' The ArrayList holds toolbar button names; the handler in brMainMenu_ItemClick
            ' matches on these same names.
            clstoolbar.LD_ToolBar(Me, brMainMenu, Bar1, obar)

            Call FillGrid()
            ' The first row's code goes to ShowData, so the editors open on the alphabetically
            ' first country. With no rows the grid is left unbound.
            If dtUtiCountryMast.Rows.Count > 0 Then
                Call ShowData(dtUtiCountryMast.Rows(0)(0).ToString)
                Call RGridbind()
            End If
            clsCommon.LD_EnableChange(Me, False)

            ' Starts in view mode: every toolbar item except Save is enabled.
            For Each pobjMenuItem In brMainMenu.Items
                If pobjMenuItem.Name = "Save" Then
                    pobjMenuItem.Enabled = False
                Else
                    pobjMenuItem.Enabled = True
                End If
            Next pobjMenuItem
            WaitForm.Instance("Loading", Nothing) = False
        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try
    End Sub

#End Region
    Private Sub FillGrid()
        Try
            Dim strError As String = ""
            Dim strSelectQuery As String = ""

            strSelectQuery += " SELECT NCOUNTRYCODE,"
            strSelectQuery += "CCOUNTRYNAME "
            strSelectQuery += " FROM CUTICOUNTRY "
            strSelectQuery += " ORDER BY CCOUNTRYNAME"

            Call ApexConfigFillEncryption(strSelectQuery)

            ' The error text comes back through strError. Its first two characters are a status
            ' code compared against gblMySQLSucessCode, and the message text starts at index 3.
            dtUtiCountryMast = GetDataTable(strSelectQuery, GblExternalMySQLNewPWD, GBLDEFAULTMYSQLPWD, GblToDBName(0), strError, GblApexConfig)
            If strError.Trim.Substring(0, 2) <> gblMySQLSucessCode Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(strError.Substring(3).Trim, "Apex : " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is rebound only when rows exist. The grid binding is done separately
            ' by RGridbind, which callers run after this method.
            If dtUtiCountryMast.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtUtiCountryMast.DefaultView
            End If

        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The argument is matched against NCOUNTRYCODE, not the name. Every caller passes column 0 of
    ''' dtUtiCountryMast or a code from a dialog.
    ''' </summary>
    Private Sub ShowData(ByVal pcStrCountryName As String)
        Try
            Dim dtFillData As DataTable
            Dim strSelectQuery As String = ""

            ' In VB a string compared with Nothing equals it when empty, so both "" and Nothing
            ' return without a query.
            If pcStrCountryName = Nothing Then Exit Sub
            Dim strError As String = ""
            strSelectQuery = ""
            strSelectQuery += " SELECT NCOUNTRYCODE,CCOUNTRYNAME "
            ' Single quotes are doubled before the value is put inside the quoted literal. For
            ' example, O'X becomes 'O''X'.
            strSelectQuery += " FROM CUTICOUNTRY WHERE NCOUNTRYCODE = '" & pcStrCountryName.Trim.Replace("'", "''") & "'"
            Call ApexConfigFillEncryption(strSelectQuery)

            dtFillData = GetDataTable(strSelectQuery, GblExternalMySQLNewPWD, GBLDEFAULTMYSQLPWD, GblToDBName(0), strError, GblApexConfig)
            ' Unlike FillGrid, this does not exit after showing the error. It goes on to the row
            ' check below.
            If strError.Trim.Substring(0, 2) <> gblMySQLSucessCode Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(strError.Substring(3).Trim, "Apex : " & Me.Text, MessageBoxButtons.OK)
            End If

            ' An unknown code leaves the editors showing whatever they held before.
            If dtFillData.Rows.Count = 0 Then Exit Sub
            ntxtCountryCode.Text = Trim(dtFillData(0)("NCOUNTRYCODE").ToString())
            ctxtCountryName.Text = Trim(dtFillData(0)("CCOUNTRYNAME").ToString())

        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatches on the clicked item's Name. Names with no Case here are ignored,
            ' including the First, Previous, Next and Last buttons created in Load.
            Select Case e.Item.Name
                Case "New"
                    RaiseEvent New_Renamed()
                Case "Edit"
                    RaiseEvent Edit()
                Case "Save"
                    RaiseEvent Save()
                Case "Cancel"
                    RaiseEvent Cancel()
                Case "Exit"
                    RaiseEvent Close_Renamed()
                Case "Delete"
                    RaiseEvent Delete_Renamed()
                Case "Browse"
                    RaiseEvent Browse()
                Case "Search"
                    RaiseEvent Search()
                Case "Print"
                    RaiseEvent Print()
            End Select
        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try
    End Sub

    Private Sub frmUtiCountryMast_New() Handles Me.New_Renamed
        Dim strMenuName As String = "Country Master Addition"
        Dim strRights As String = "Addition"

        ' Exits silently when LD_INIVerification returns False for this menu name and right.
        If Not LD_INIVerification(strMenuName, strRights) Then Exit Sub

        clsCommon.LD_ClearControls(Me)
        mcOption = "Add"
        clsCommon.LD_EnableChange(Me, True)
        clstoolbar.LD_EnableDisableToolBar(Me.brMainMenu, "Add")

        For Each pobjMenuItem In brMainMenu.Items
            ' With Cancel and Exit disabled, the toolbar leaves Save as the way out of add mode.
            ' Save's Cancel answer and the Escape key both return the form to view mode.
            If (pobjMenuItem.Name = "Cancel" Or pobjMenuItem.Name = "Exit") Then
                pobjMenuItem.Enabled = False
            End If
        Next pobjMenuItem
        ' The navigator is disabled so record movement cannot replace the fields being typed.
        Me.DNFillDisplay.Enabled = False
        ctxtCountryName.Text = ""

        ntxtCountryCode.Focus()
    End Sub

    Private Sub frmUtiCountryMast_Browse() Handles Me.Browse
        Dim frmBrowse As FrmCommonBrowse = New FrmCommonBrowse
        Dim strSelectQuery As String = ""
        strSelectQuery += " SELECT NCOUNTRYCODE,CCOUNTRYNAME "
        strSelectQuery += " FROM CUTICOUNTRY"
        Call ApexConfigFillEncryption(strSelectQuery)

        With frmBrowse
            .pcBrowFormCap = "Browse Country"
            .pcColWidth = "150,250"
            .pcBrowQuery = strSelectQuery
            .pcBrowseInputString = "NCOUNTRYCODE"
            .ShowDialog(Me)
            ' An empty return string means nothing was chosen, so the position is left unchanged.
            If .pcBrowRetString = String.Empty Then Exit Sub
            Call ShowData(frmBrowse.pcBrowRetString)
            ' The navigator position and the grid row handle both take pnNetPosition directly, so
            ' the same index is used in both.
            DNFillDisplay.Position = .pnNetPosition
            Me.grVwUTICountryMaster.FocusedRowHandle = .pnNetPosition
        End With
    End Sub

    Private Sub frmUtiCountryMast_Delete() Handles Me.Delete_Renamed
        Dim strMenuName As String = "Country Master Deletion"
        Dim strRights As String = "Deletion"

        If Not LD_INIVerification(strMenuName, strRights) Then Exit Sub
        ' Deletes the record shown in the editors, not the grid's focused row. Those differ only
        ' if the two have gone out of step.
        If dtUtiCountryMast.Rows.Count = 0 Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show("No Record have been entered: ", "Apex : " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim dlgMyResult As DialogResult = XtraMessageBox.Show("Do You want to Delete  ", "Apex : " & Me.Text, MessageBoxButtons.YesNo)
        If (dlgMyResult = DialogResult.Yes) Then
            WaitForm.Instance("Deleting", Me) = True
            mcOption = "DEL"
            Dim pcColumnLIst As New ArrayList
            Dim pcStrout As String
            Dim ParameqOutput As String()
            With pcColumnLIst
                ' Each entry is "name|type|length|value". The company code is sent with an empty
                ' value, and the option slot carries "DEL", which selects deletion in the shared
                ' procedure that Save also calls.
                .Add("@pc_CompanyCode|VARCHAR|10|")
                .Add("@pc_Option|VARCHAR|3|" & mcOption)
                .Add("@pc_CountryCode|VARCHAR|5|" & ntxtCountryCode.Text)
                .Add("@pc_CountryName|VARCHAR|50|" & ctxtCountryName.Text.Trim)
            End With
            pcStrout = CallFnProcedure("SP_CUDUTICOUNTRY", pcColumnLIst, GblExternalMySQLNewPWD, GBLDEFAULTMYSQLPWD, GblToDBName(0), 1)
            WaitForm.Instance("Loading", Nothing) = False
            ParameqOutput = Split(pcStrout, gblSplitStr, , CompareMethod.Text)

            ' The first two characters of the procedure's reply are the status code. On failure,
            ' the first split segment from index 2 is shown and the form stays as it was.
            If pcStrout.Substring(0, 2) <> gblMySQLSucessCode Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(ParameqOutput(0).Substring(2), "Apex : " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            pcColumnLIst.Clear()
            Call FillGrid()
            If mcOption = "DEL" Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("Deletion has been made successfully: ", "Apex : " & Me.Text, MessageBoxButtons.OK)
            End If

            ' The toolbar is put back in its post-save state, the editors are cleared and locked,
            ' and then the first remaining row is shown.
            clstoolbar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            clsCommon.LD_ClearControls(Me)
            clsCommon.LD_EnableChange(Me, False)

            If dtUtiCountryMast.Rows.Count <> 0 Then
                Call ShowData(dtUtiCountryMast.Rows(0)(0).ToString)
                Call RGridbind()
                Me.DNFillDisplay.Enabled = True
            Else
                ' With no rows left, RGridbind would not rebind, so the grid's data source is
                ' cleared here.
                grConUTICountryMaster.DataSource = Nothing
            End If
        End If
    End Sub

    Private Sub frmUtiCountryMast_Edit() Handles Me.Edit
        Dim strMenuName As String = "Country Master Modification"
        Dim strRights As String = "Modification"

        If Not LD_INIVerification(strMenuName, strRights) Then Exit Sub
        ' Editing needs at least one loaded row. Otherwise only the message is shown and the mode
        ' does not change.
        If dtUtiCountryMast.Rows.Count > 0 Then
            mcOption = "Edit"
            clsCommon.LD_EnableChange(Me, True)
            clstoolbar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
            For Each pobjMenuItem In brMainMenu.Items
                If (pobjMenuItem.Name = "Cancel" Or pobjMenuItem.Name = "Exit") Then
                    pobjMenuItem.Enabled = False
                End If
            Next pobjMenuItem
            ' The code editor is locked, so an edit can change only the name of the code being
            ' shown.
            ntxtCountryCode.Enabled = False
            Me.DNFillDisplay.Enabled = False
            ctxtCountryName.Focus()
        Else
            Dim dlgResult As DialogResult = XtraMessageBox.Show("No Record have been entered: ", "Apex : " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub


    Private Sub frmUtiCountryMast_Close() Handles Me.Close_Renamed
        ' Answering No leaves FormCanClose False, so the form stays open.
        If XtraMessageBox.Show("Do you want to close", "Apex : " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            FormCanClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                ' Re-enables the main menu entries; the menu item this form reports through its
                ' Menu property is among them.
                .mnuuticountrymaster.Enabled = True

            End With
            MyBase.Close()
        End If
    End Sub
    Private Sub frmUtiCountryMast_Cancel() Handles Me.Cancel
        Dim strQuestion As String = "Do You want to Cancel the edit "
        Dim dlgCancelResult As DialogResult = XtraMessageBox.Show(strQuestion, "Apex : " & Me.Text, MessageBoxButtons.YesNo)

        ' Answering No returns with the mode and the fields unchanged. Answering Yes reloads the
        ' table and shows row 0 of the fresh data.
        If dlgCancelResult = DialogResult.Yes Then
            mcOption = "View"
            clsCommon.LD_ClearControls(Me)
            clsCommon.LD_EnableChange(Me, False)

            For Each pobjMenuItem In brMainMenu.Items
                If pobjMenuItem.Name = "Save" Then
                    pobjMenuItem.Enabled = False
                Else
                    pobjMenuItem.Enabled = True
                End If
            Next pobjMenuItem
            Call FillGrid()
            If dtUtiCountryMast.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                Call ShowData(dtUtiCountryMast.Rows(0)(0).ToString)
            End If
        End If
    End Sub
    Private Sub frmUtiCountryMast_Save() Handles Me.Save
        Dim intyesno As String
        intyesno = XtraMessageBox.Show("Do you want to save?", "Apex : " & Me.Text, MessageBoxButtons.YesNoCancel)
        ' Yes validates and saves. No goes back to editing with nothing saved. Cancel drops the
        ' edit and returns to view mode.
        If intyesno = vbYes Then
            If fnCheckEmpty(ntxtCountryCode.Text) Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("Country Code should not be Empty", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtCountryCode.Focus()
            Else
                ' The <> Nothing test is false for an empty trimmed name, so Substring(0, 1) only
                ' runs on text with at least one character. For example, "9X" is rejected and "X9"
                ' passes.
                If ctxtCountryName.Text.Trim <> Nothing Then
                    If IsNumeric(ctxtCountryName.Text.Trim.Substring(0, 1)) Then
                        Dim dlgResult As DialogResult = XtraMessageBox.Show("Country Name should not start with numeric", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtCountryName.Focus()
                        Exit Sub
                    End If
                End If
                If fnCheckEmpty(ctxtCountryName.Text) Then
                    XtraMessageBox.Show("Country Name  should not be empty ", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtCountryName.Focus()
                    Exit Sub
                End If

                Dim obclsValidate As New clsValidate
                Dim strReturn1 As String = ""

                Dim strSelectQuery As String = "SELECT "
                strSelectQuery += "* "
                strSelectQuery += "FROM cuticountry "
                ' The name is upper-cased and quote-escaped before the lookup. Under Option
                ' Compare Text the client-side tests here ignore case, but this one runs on the
                ' server.
                strSelectQuery = strSelectQuery & "WHERE ccountryname = '" & UCase(ctxtCountryName.Text.Trim).Replace("'", "''") & "'"
                Call ApexConfigFillEncryption(strSelectQuery)
                strReturn1 = obclsValidate.GetRecord(strSelectQuery, CInt(GblApexConfig))
                ' Save stops with "Already Exists" when GetRecord returns an empty string.
                If strReturn1 = "" Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Given Country Already Exists", Me.Text)
                    ctxtCountryName.Focus()
                    Exit Sub
                End If
                WaitForm.Instance("Saving", Me) = True
                Dim pcColumnLIst As New ArrayList
                With pcColumnLIst
                    .Add("@pc_CompanyCode|VARCHAR|10|")
                    ' mcOption ("Add" or "Edit") tells the shared procedure which operation to
                    ' run. The code and the trimmed name are sent as typed.
                    .Add("@pc_Option|VARCHAR|3|" & mcOption)
                    .Add("@pc_CountryCode|VARCHAR|5|" & ntxtCountryCode.Text)
                    .Add("@pc_CountryName|VARCHAR|50|" & ctxtCountryName.Text.Trim)
                End With
                Dim pcStrout As String = CallFnProcedure("SP_CUDUTICOUNTRY", pcColumnLIst, GblExternalMySQLNewPWD, GBLDEFAULTMYSQLPWD, GblToDBName(0), 1)
                WaitForm.Instance("Loading", Nothing) = False

                Dim ParameqOutput As String() = Split(pcStrout, gblSplitStr, , CompareMethod.Text)
                If pcStrout.Substring(0, 2) <> gblMySQLSucessCode Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show(ParameqOutput(0).Substring(2), "Apex : " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' On success the reply text after the two-character status code is shown as
                    ' the confirmation.
                    Dim dlgResult As DialogResult = XtraMessageBox.Show(pcStrout.Substring(2), "Apex : " & Me.Text, MessageBoxButtons.OK)
                End If

                pcColumnLIst.Clear()
                Call FillGrid()
                ' Shows the code just saved, rather than row 0 as Delete does, so the saved record
                ' stays on screen.
                Call ShowData(ntxtCountryCode.Text)
                Call RGridbind()
                clstoolbar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                clsCommon.LD_EnableChange(Me, False)
                Me.DNFillDisplay.Enabled = True
                mcOption = "View"
            End If
        ElseIf intyesno = vbNo Then
            clsCommon.LD_EnableChange(Me, True)
            ' The code editor is re-enabled only in add mode, which keeps the rule set by Edit
            ' that an existing code cannot change.
            ntxtCountryCode.Enabled = IIf(mcOption = "Add", True, False)
            ' "VIEW" and "View" compare equal under Option Compare Text, so the other mode checks
            ' treat both the same.
            If mcOption <> "Add" And mcOption <> "Edit" Then mcOption = "VIEW"
        ElseIf intyesno = vbCancel Then
            mcOption = "VIEW"
            clsCommon.LD_ClearControls(Me)
            clsCommon.LD_EnableChange(Me, False)
            For Each pobjMenuItem In brMainMenu.Items
                If pobjMenuItem.Name = "Save" Then
                    pobjMenuItem.Enabled = False
                Else
                    pobjMenuItem.Enabled = True
                End If
            Next pobjMenuItem

            Call FillGrid()
            If dtUtiCountryMast.Rows.Count > 0 Then
                Dim index As Integer
                ' Reselects the grid's focused data row if it has one. A negative index (no focus)
                ' falls back to row 0.
                index = Me.grVwUTICountryMaster.GetFocusedDataSourceRowIndex
                If index >= 0 Then
                    DNFillDisplay.Position = Me.grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
                    Call ShowData(dtUtiCountryMast.Rows(index)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    Call ShowData(dtUtiCountryMast.Rows(0)(0).ToString)
                End If
                Call RGridbind()
            End If
            Me.DNFillDisplay.Enabled = True
        End If
    End Sub
    Private Sub Frmsearch() Handles Me.Search
        Dim frmCommonSearch As frmCommonSearch = New frmCommonSearch
        Dim strselectquery As String
        Dim intRet As Integer = 0
        frmCommonSearch.pcSearchFormCap = "Search Country Name"
        strselectquery = ""
        strselectquery = strselectquery & " SELECT NCOUNTRYCODE as CountryCode,CCOUNTRYNAME as CountryName "
        strselectquery = strselectquery & " from cuticountry  "
        Call ApexConfigFillEncryption(strselectquery)
        ' pcSearchFiledsList is cleared before the search dialog opens.
        pcSearchFiledsList = ""
        Dim ParameqOutput As String()
        With frmCommonSearch
            .pcColWidth = "150,250"
            .Height = 348
            .SearchSQL = strselectquery
            .OrderBy = "CCOUNTRYNAME"
            .SearchFiledsList = "NCOUNTRYCODE,CCOUNTRYNAME"
            Dim result As DialogResult = .ShowDialog(Me)
        End With
        ' The dialog's return string is split on gblSplitStr, and its first segment is taken as
        ' the country code.
        ParameqOutput = Split(frmCommonSearch.pcSearchRetString, gblSplitStr, , CompareMethod.Text)

        Call ShowData(ParameqOutput(0))

        ' Val turns the code text into a number for LD_LocateByValue. For example, "12" becomes
        ' 12, and text with no leading digits becomes 0.
        intRet = Val(ParameqOutput(0).ToString)
        ' A position of 0 means the row is located by code in the grid. Otherwise the returned
        ' position is used for both the navigator and the grid.
        If frmCommonSearch.pnNetPosition = 0 Then
            Dim intFindRow As Integer = LD_LocateByValue(grVwUTICountryMaster, "NCOUNTRYCODE", intRet)
            If Not intFindRow = Integer.MinValue Then
                Me.grVwUTICountryMaster.FocusedRowHandle = intFindRow
            End If
        Else
            DNFillDisplay.Position = frmCommonSearch.pnNetPosition
            Me.grVwUTICountryMaster.FocusedRowHandle = frmCommonSearch.pnNetPosition
        End If
    End Sub
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Starts from the current position and works out the target. For example, at position
            ' 0, Prev gives -1, which fails the range check, so nothing moves. The audit entry is
            ' still recorded.
            Dim intLoop As Integer = DNFillDisplay.Position

            Select Case e.Button.ButtonType.ToString
                Case "First"
                    intLoop = 0
                Case "Last"
                    intLoop = dtUtiCountryMast.Rows.Count - 1
                Case "Next"
                    intLoop = intLoop + 1
                Case "Prev"
                    intLoop = intLoop - 1
            End Select
            If (intLoop >= 0 And intLoop < dtUtiCountryMast.Rows.Count) Then
                Call ShowData(dtUtiCountryMast.Rows(intLoop)(0).ToString)
                ' The table row index is also used as the grid row handle, so grid focus follows
                ' the navigator.
                Me.grVwUTICountryMaster.FocusedRowHandle = intLoop
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuuticountrymaster)
        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F1 opens a help topic chosen by the editor's Name. F2 opens the bulk master form for
    ''' countries.
    ''' </summary>
    Private Sub frmUtiCountryMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtCountryName.KeyDown, ntxtCountryCode.KeyDown

        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ntxtCountryCode"
                        Help.ShowHelp(Me, Application.StartupPath & HelpFileName, HelpNavigator.TopicId, "4286")
                    Case "ctxtCountryName"
                        Help.ShowHelp(Me, Application.StartupPath & HelpFileName, HelpNavigator.TopicId, "4328")
                End Select
            ElseIf e.KeyCode = Keys.F2 Then
                Dim ObjFrmAddBulkMasters As New frmAddBulkMasters
                ObjFrmAddBulkMasters.mcoption = "countrymaster"
                Dim result1 As DialogResult = ObjFrmAddBulkMasters.ShowDialog(Me)
                If ObjFrmAddBulkMasters.pcutimastername <> "" Then
                    ' The chosen name goes into the name editor, whichever of the two editors
                    ' raised F2.
                    ctxtCountryName.Text = ObjFrmAddBulkMasters.pcutimastername
                End If
                ' The table is reloaded and the grid rebound after the dialog closes, whether or
                ' not a name came back.
                Call FillGrid()
                Call RGridbind()
            End If
        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try
    End Sub

    Private Sub ctxtCountryName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtCountryName.Leave
        ' Checks run only in add or edit mode and never once a close has been confirmed, so
        ' leaving the field during shutdown shows no message.
        If Not FormCanClose Then
            If mcOption = "Add" Or mcOption = "Edit" Then
                If ctxtCountryName.Text.Trim = "" Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Country Name should not be empty", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtCountryName.Focus()
                Else
                    ' Trim has already made the text non-empty in this branch, so Substring(0, 1)
                    ' always has a character to read.
                    If IsNumeric(ctxtCountryName.Text.Trim.Substring(0, 1)) Then
                        XtraMessageBox.Show("Country Name should not start with numeric", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtCountryName.Focus()
                        Exit Sub
                    End If
                    If fnCheckEmpty(ctxtCountryName.Text) Then
                        XtraMessageBox.Show("Country Name should not be empty", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtCountryName.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ntxtCountryCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtCountryCode.Leave
        If Not FormCanClose Then
            ' Checked only when adding; in edit mode the code editor is disabled.
            If mcOption = "Add" Then
                If ntxtCountryCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Country Code should not be Empty", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtCountryCode.Focus()
                ElseIf fnCheckEmpty(ntxtCountryCode.Text) Then
                    XtraMessageBox.Show("Country Code should not be EXIST", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtCountryCode.Focus()
                Else
                    ' CountryCodeExist converts the typed text to Integer and shows its own
                    ' message when the code is taken. Its Boolean result becomes 0 for False, so 0
                    ' here means the code already exists.
                    If CountryCodeExist(ntxtCountryCode.Text) = 0 Then
                        ntxtCountryCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False (0 as Integer) when a row already has this code, after showing a message and
    ''' refocusing the editor. Returns True (-1) when none does. The number is put into the query
    ''' unquoted.
    ''' </summary>
    Public Function CountryCodeExist(ByVal nCountryCode As Integer) As Integer
        Dim dtCountryCodeExist As DataTable
        Dim strReturn As String = ""
        Dim strSelectQuery As String = "Select * "

        strSelectQuery += "FROM  cuticountry  "
        strSelectQuery = strSelectQuery & "Where ncountrycode = " & nCountryCode

        Call ApexConfigFillEncryption(strSelectQuery)
        dtCountryCodeExist = GetDataTable(strSelectQuery, GblExternalMySQLNewPWD, GBLDEFAULTMYSQLPWD, GblToDBName(0), strReturn, GblApexConfig)
        If dtCountryCodeExist.Rows.Count > 0 Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show("Country Code should not be EXIST", "Apex : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtCountryCode.Focus()
            Return False
        Else
            Return True
        End If

    End Function
    Private Sub RGridbind()
        ' Binds the grid to the current table's DefaultView, read-only, and applies
        ' DefineGridColumn. An empty or missing table leaves the previous binding in place.
        grVwUTICountryMaster.ColumnPanelRowHeight = 30
        If Not dtUtiCountryMast Is Nothing Then
            If (dtUtiCountryMast.Rows.Count > 0) Then

                grConUTICountryMaster.DataSource = dtUtiCountryMast.DefaultView
                grVwUTICountryMaster.OptionsBehavior.Editable = False
                Call DefineGridColumn(grVwUTICountryMaster)
            End If
        End If
    End Sub

    Private Sub grConUTICountryMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConUTICountryMaster.Click
        ' While adding or editing, grid clicks are ignored so the editors keep the entry in
        ' progress.
        If mcOption = "Add" Or mcOption = "Edit" Then
            Exit Sub
        Else
            ' The grid's data source row index is the same index used into dtUtiCountryMast, since
            ' the grid is bound to that table's DefaultView.
            Dim intFocusedRow As Integer = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
            If intFocusedRow >= 0 Then
                DNFillDisplay.Position = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
                Call ShowData(dtUtiCountryMast.Rows(intFocusedRow)(0).ToString)
            End If
        End If
    End Sub

    Private Sub frmUtiCountryMast_TabPrint() Handles Me.Print
        Try
            Dim dtPrinting As DataTable
            Dim strSelectQuery As String = ""
            Dim strError As String = ""

            strSelectQuery = ""
            strSelectQuery += " SELECT NCOUNTRYCODE,CCOUNTRYNAME "
            strSelectQuery += " FROM CUTICOUNTRY"

            Call ApexConfigFillEncryption(strSelectQuery)
            ' Prints every country in table order, without ORDER BY. Nothing is printed when the
            ' query returns no rows.
            dtPrinting = fnDataTable(strSelectQuery, GblApexConfig)

            If Not dtPrinting Is Nothing Then
                If (dtPrinting.Rows.Count > 0) Then
                    LD_PrintView(dtPrinting, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            Call DBMsgBox(ex, Me)
        End Try

    End Sub
    Private Sub frmUtiCountryMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When maximized, the main menu's logo and motto panels are sent behind other controls.
        ' The Minimized and Normal branch has no effect.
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

    Private Sub Combo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'Check for Function Key
        If mcOption <> "Add" And mcOption <> "Edit" Then
            ' Outside add and edit mode, P and N press the navigator's Prev and Next buttons, so
            ' the key goes through the same range check as a click.
            Select Case True
                Case e.KeyCode = Keys.P
                    Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                Case e.KeyCode = Keys.N
                    Me.DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)

                Case e.KeyCode = Keys.F1
                    Help.ShowHelp(Me, Application.StartupPath & HelpFileName, HelpNavigator.TopicId, "4286")
            End Select
        End If
    End Sub

    Private Sub grVwUTICountryMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTICountryMaster.FocusedRowChanged
        ' While adding or editing, focus changes do not reload the editors, so typed values are
        ' not overwritten.
        If mcOption = "Add" Or mcOption = "Edit" Then
            Exit Sub
        End If
        Dim intFocusedRow As Integer = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
        ' A negative index means no data row is focused, so the position and fields stay as they
        ' are.
        If intFocusedRow >= 0 Then
            DNFillDisplay.Position = intFocusedRow
            Call ShowData(dtUtiCountryMast.Rows(intFocusedRow)(0).ToString)
        End If
    End Sub

    Private Sub grConUTICountryMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTICountryMaster.KeyDown
        ' Refreshes the editors from the focused row after each key in the grid, the same way a
        ' click does.
        If mcOption = "Add" Or mcOption = "Edit" Then
            Exit Sub
        Else
            Dim intFocusedRow As Integer = Me.grVwUTICountryMaster.GetFocusedDataSourceRowIndex
            If intFocusedRow >= 0 Then
                DNFillDisplay.Position = Me.grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
                Call ShowData(dtUtiCountryMast.Rows(intFocusedRow)(0).ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives IMenuDetails the main menu item for this screen, the same item that
    ''' frmUtiCountryMast_Close re-enables.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Menu = frmMenu.mnuuticountrymaster

        End Get
    End Property

End Class
