' Maintains agent category records (code, name, remark) stored in tblNorbenoAgentCatg. Toolbar
' clicks are turned into private events that this same form handles. The mode letter in mCucat
' ("I", "U", "D", "R", "X") decides which validators run and which action the stored procedure is
' told to perform. moDataTable holds the full code-ordered list; the navigator and grid both bind
' to its DefaultView, so a row index means the same record in both. DisplayRecords re-queries one
' record by code to fill the text boxes. Option Compare Text makes every "=" string test here
' case-insensitive, so "save" would match "Save".
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmidbiagentcatagmast
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Builds and toggles the toolbar; set to Nothing by the exit handler just before the form
    ''' closes.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Replaced on every FillDNFillDisplay call; column 0 is the agent category code, which
    ''' Rows(i)(0) lookups throughout the form rely on.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Current mode: "I" insert, "U" update, "D" delete, "R" after refresh, "X" after a declined or
    ''' cancelled save; Leave validators and grid-click handling only act in "I" or "U".
    ''' </summary>
    Dim mCucat As String

    ''' <summary>
    ''' Blocks every close request until the Exit handler sets IsExiting, so the Exit confirmation
    ''' is the only way out.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The wait form is raised before the designer controls are built and is lowered near the end
    ''' of the Load handler.
    ''' </summary>
    Sub New()
        ' This call is required by the Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The mode is set to "R" before the refresh prompt, so the form leaves insert/update mode even
    ''' if the user then answers No.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub frmidbiagentcatagmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Together with the FormClosing guard this forces users through the Exit toolbar button.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' Each entry is a caption with "&" marking the access key, followed by "$" and a
            ' number; LD_ToolBar turns the list into bar items whose Name the ItemClick handler
            ' matches.
            Dim oToolBar As New ArrayList
            With oToolBar
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, oToolBar)

            ' Must run before DisplayRecords and FillGrid, which both read moDataTable.
            FillDNFillDisplay()

            ' With no rows the boxes stay empty and the grid is left unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            End If
            ' The form opens read-only in browse mode.
            moLdcommFunc.LD_EnableChange(Me, False)

            Dim moToolItem As Object
            ' Items are late-bound Objects; in browse mode there is nothing to save, so only Save
            ' is disabled.
            For Each moToolItem In brMainMenu.Items
                If moToolItem.name = "Save" Then
                    moToolItem.enabled = False
                Else
                    moToolItem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the whole category list, ordered by code, into moDataTable and binds it to the
    ''' navigator. LD_DataTable reports status in cerrmsg: a leading "99" means success; any other
    ''' prefix means an error whose text starts at the third character.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim cerrmsg As String = ""
            Dim cquerystring As String = ""
            cquerystring += " Select tblNorbenoAgentCatg.cAgentcatgcode as CAGENTCATGCODE, "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgname as CAGENTCATGNAME, "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgRemark as CAGENTCATGREMARK "
            cquerystring += " From tblNorbenoAgentCatg tblNorbenoAgentCatg "
            cquerystring += " Order by tblNorbenoAgentCatg.cAgentcatgcode "
            moDataTable = LD_DataTable(cquerystring, gcUserId, gcUserPass, gcDataString(0), cerrmsg)
            If cerrmsg.Trim().Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(cerrmsg.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is only rebound when rows came back.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches one category by code and copies its fields into the three text boxes; if no row
    ''' matches, the boxes keep their previous contents.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim cquerystring As String = ""
            Dim cerrmsg As String = ""
            Dim oDatatable As DataTable

            ' For a String, "= Nothing" also matches "", so an empty code exits here without
            ' querying.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            cquerystring = ""
            cquerystring += " Select tblNorbenoAgentCatg.cAgentcatgcode as cAgentcatgcode, "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgname as cAgentcatgname, "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgRemark as cAgentcatgRemark "
            cquerystring += " From tblNorbenoAgentCatg tblNorbenoAgentCatg "
            ' Both sides are trimmed so padded stored codes still match; single quotes are
            ' doubled, so a code O'K is sent as 'O''K'.
            cquerystring += " where Trim(tblNorbenoAgentCatg.cAgentcatgcode)=  '" & Lcstr.Trim().Replace("'", "''") & "' "
            oDatatable = LD_DataTable(cquerystring, gcUserId, gcUserPass, gcDataString(0), cerrmsg)
            ' An error is shown but does not stop the method; the row-count check below then
            ' decides whether anything is displayed.
            If cerrmsg.Trim().Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(cerrmsg.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            If oDatatable.Rows.Count = 0 Then
                Exit Sub
            End If
            ctxtAgentCatgCode.Text = Trim(oDatatable(0)("cAgentcatgcode").ToString)
            ctxtAgentCatgName.Text = Trim(oDatatable(0)("cAgentcatgname").ToString)
            ctxtAgentCatgRemark.Text = Trim(oDatatable(0)("cAgentcatgRemark").ToString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by item Name to the matching private event; names that match no
    ''' branch do nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()

            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()

            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()

            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()

            ElseIf e.Item.Name = "Delete" Then

                RaiseEvent frmDelete()

            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()

            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()

            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()

            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Enters insert mode with cleared, editable fields.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        Dim moToolItem As Object
        ' Refresh and Exit are disabled so insert mode can only be left through the Save prompt.
        For Each moToolItem In brMainMenu.Items
            If moToolItem.name = "Refresh" Or moToolItem.name = "Exit" Then
                moToolItem.enabled = False
            End If
        Next
        ' The navigator is disabled so moving between records cannot overwrite the entry fields.
        DNFillDisplay.Enabled = False
        ctxtAgentCatgName.Text = ""
        ' Focus starts on the code box, whose Leave handler validates the new code and checks it
        ' for duplicates.
        ctxtAgentCatgCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over all categories. An empty returned string means nothing
    ''' was chosen. Otherwise the chosen code is displayed and the returned position is applied to
    ''' both the navigator and the grid; that works because the browse query and moDataTable use the
    ''' same code ordering.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmBrowse() Handles Me.frmBrowse
        Dim oFrmCommonBrowse As New FrmCommonBrowse
        Dim cquerystring As String = ""
        With oFrmCommonBrowse
            cquerystring = ""
            cquerystring += " Select tblNorbenoAgentCatg.cAgentcatgcode as ""Agent-Code"", "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgname as ""Agent Category Name"", "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgRemark as ""Remarks"" "
            cquerystring += " From tblNorbenoAgentCatg tblNorbenoAgentCatg Order by tblNorbenoAgentCatg.cAgentcatgcode  "
            .pcBrowFormCap = "Browse : NORBENO-Agent Category Master Details"
            .pcColWidth = "100,200,200"
            .pcBrowQuery = cquerystring
            .pcBrowseInputString = "cAgentcatgcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            DisplayRecords(oFrmCommonBrowse.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
            grVwNORBENOAgentCategory.FocusedRowHandle = .pnNetPosition
        End With
    End Sub

    ''' <summary>
    ''' Deletes the displayed category through the same stored procedure and parameter list as Save,
    ''' with action "D", then reloads the list and shows its first row or unbinds the grid if the
    ''' list is now empty.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmDelete() Handles Me.frmDelete
        Dim cerrmsg As String
        Dim moError() As String
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance("Deleting...", Me) = True

            ' Each entry joins a parameter name, two flag letters and a value with "¥"; the first
            ' entry carries no value, and the code, name and remark are sent trimmed.
            Dim moInputData As New ArrayList
            With moInputData
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icagentcatgcode¥I¥C¥" & ctxtAgentCatgCode.Text.Trim())
                .Add("icagentcatgname¥I¥C¥" & ctxtAgentCatgName.Text.Trim())
                .Add("icagentcatgremark¥I¥C¥" & ctxtAgentCatgRemark.Text.Trim())

            End With
            WaitForm.Instance("Loading...", Nothing) = False
            cerrmsg = LD_ExecProcedure("ZENSATRO.SP_IDBIAGCATMAST", moInputData, gcUserId, gcUserPass, gcDataString(0), 1)
            ' The reply is split on "~"; on failure the first part, minus its two-character
            ' status, is shown.
            moError = Split(cerrmsg, "~", , CompareMethod.Text)
            If cerrmsg.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(moError(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            FillDNFillDisplay()
            ' mCucat was set to "D" above, so this message follows every successful delete.
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOAgentCategory.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enters update mode for the displayed record. The code box is locked because the code
    ''' identifies the row to update.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmEdit() Handles Me.frmEdit
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            Dim moToolItem As Object
            For Each moToolItem In brMainMenu.Items
                If moToolItem.name = "Refresh" Or moToolItem.name = "Exit" Then
                    moToolItem.enabled = False
                End If
            Next

            ctxtAgentCatgCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtAgentCatgName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' IsExiting is set before Close so FormClosing lets it through; the flag also stops the Leave
    ''' validators from firing while focus moves during closing.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmExit() Handles Me.frmExit

        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True

            ' Re-enables items on the main menu form.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuidbiagentcategory.Enabled = True
            End With

            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, clears the fields, returns to read-only browse mode, reloads the list
    ''' and shows its first record.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmRefresh() Handles Me.frmRefresh
        Dim moToolItem As Object
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each moToolItem In brMainMenu.Items
                If moToolItem.name = "Save" Then
                    moToolItem.enabled = False
                Else
                    moToolItem.enabled = True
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
    ''' Handles the three answers to the save prompt.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmSave() Handles Me.frmSave
        ' The DialogResult is stored as its numeric text, e.g. Yes becomes "6", and the
        ' comparisons below convert it back: 6 Yes saves, 7 No resumes editing, 2 Cancel discards.
        Dim lcmsg As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        Dim cerrmsg As String
        Dim moError() As String
        If lcmsg = 6 Then
            ' Code_NoJunk returning True is treated as a failure here.
            If Code_NoJunk(ctxtAgentCatgCode.Text) = True Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ctxtAgentCatgCode.Focus()
                Exit Sub
            End If
            ' Empty names are skipped to avoid Substring on "", and "9Agents" is rejected because
            ' its first character is numeric.
            If ctxtAgentCatgName.Text.Trim() <> "" AndAlso IsNumeric(ctxtAgentCatgName.Text.Trim().Substring(0, 1)) = True Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ctxtAgentCatgName.Focus()
                Exit Sub
            End If
            If Code_NoJunk(ctxtAgentCatgName.Text) = True Then
                XtraMessageBox.Show("Master City Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentCatgName.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            Dim moInputData As New ArrayList
            With moInputData
                .Add("oresult¥O¥C¥")
                ' The action flag is the current mode, so "I" asks the procedure to insert and "U"
                ' to update.
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icagentcatgcode¥I¥C¥" & ctxtAgentCatgCode.Text.Trim())
                .Add("icagentcatgname¥I¥C¥" & ctxtAgentCatgName.Text.Trim())
                .Add("icagentcatgremark¥I¥C¥" & ctxtAgentCatgRemark.Text.Trim())

            End With
            WaitForm.Instance("Loading...", Nothing) = False
            cerrmsg = LD_ExecProcedure("ZENSATRO.SP_IDBIAGCATMAST", moInputData, gcUserId, gcUserPass, gcDataString(0), 1)
            moError = Split(cerrmsg, "~", , CompareMethod.Text)
            If cerrmsg.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(moError(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the procedure's own text after the status prefix is shown.
            XtraMessageBox.Show(cerrmsg.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' Redisplays from the entered code, so the boxes show the values as stored.
            DisplayRecords(ctxtAgentCatgCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True

        ElseIf lcmsg = 7 Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ctxtAgentCatgCode.Enabled = IIf(mCucat = "I", True, False)
            mCucat = "X"
        ElseIf lcmsg = 2 Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            Dim moToolItem As Object
            For Each moToolItem In brMainMenu.Items
                If moToolItem.name = "Save" Then
                    moToolItem.enabled = False
                Else
                    moToolItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Dim liCurrPos As Integer = grVwNORBENOAgentCategory.GetFocusedDataSourceRowIndex()
                If liCurrPos >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOAgentCategory.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(liCurrPos)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0)(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog; pcSearchRetString is split on "¥" and its first element is
    ''' taken as the chosen code.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_frmFind() Handles Me.frmFind
        Dim oFrm As New frmCommonSearch
        Dim cquerystring As String = ""
        Dim arrSearchData() As String
        Dim lnCurrPos As Integer
        With oFrm
            .pcSearchFormCap = "Find : NORBENO-Agent Category Master Details "
            cquerystring = ""
            cquerystring += " Select tblNorbenoAgentCatg.cAgentcatgcode as ""Agent-Code"", "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgname as ""Agent-Category Name"", "
            cquerystring += " tblNorbenoAgentCatg.cAgentcatgRemark as ""Remarks"" "
            cquerystring += " From tblNorbenoAgentCatg tblNorbenoAgentCatg "
            pHelpon = ""
            .pcColWidth = "100,200,80"
            .Height = 348
            .SearchSQL = cquerystring
            .OrderBy = "Order by tblNorbenoAgentCatg.cAgentcatgcode"
            ' Fields are separated by "¥"; each holds a caption and a column separated by "§".
            .SearchFiledsList = "Agent Catg.Code§tblNorbenoAgentCatg.cAgentcatgcode¥Agent Catg. Name§tblNorbenoAgentCatg.cAgentcatgname"
            .ShowDialog(Me)
        End With
        ' If the dialog returns an empty string, Split yields one empty element and DisplayRecords
        ' exits on it.
        arrSearchData = Split(oFrm.pcSearchRetString, "¥", , CompareMethod.Text)
        DisplayRecords(arrSearchData(0))

        ' A returned position of 0 is ambiguous, so the grid row is looked up by code instead;
        ' Int32.MinValue marks a code that was not found.
        If oFrm.pnNetPosition = 0 Then
            lnCurrPos = GetRowHandleByColumnValue(grVwNORBENOAgentCategory, "CAGENTCATGCODE", arrSearchData(0))
            If lnCurrPos <> Int32.MinValue Then
                grVwNORBENOAgentCategory.FocusedRowHandle = lnCurrPos
            End If
        Else
            DNFillDisplay.Position = oFrm.pnNetPosition
            grVwNORBENOAgentCategory.FocusedRowHandle = oFrm.pnNetPosition
        End If
    End Sub
    ''' <summary>
    ''' Computes the target index from the navigator button type and displays that row if it lies
    ''' between 0 and Count-1. For example, with 5 rows, Next at position 4 gives 5, which fails the
    ''' check, so nothing changes. Other button types keep the current position.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim liCurrPos As Integer
            Dim lcOpera As String

            liCurrPos = DNFillDisplay.Position
            lcOpera = e.Button.ButtonType.ToString
            If lcOpera = "First" Then
                liCurrPos = 0
            ElseIf lcOpera = "Last" Then
                liCurrPos = moDataTable.Rows.Count - 1
            ElseIf lcOpera = "Next" Then
                liCurrPos = liCurrPos + 1
            ElseIf lcOpera = "Prev" Then
                liCurrPos = liCurrPos - 1
            End If
            If liCurrPos >= 0 And liCurrPos <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(liCurrPos)(0).ToString)
                grVwNORBENOAgentCategory.FocusedRowHandle = liCurrPos
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Validates the name whenever it loses focus in insert or update mode and returns focus on
    ''' failure: it must not be blank, must not start with a digit, and must pass Code_NoJunk.
    ''' </summary>
    Private Sub ctxtAgentCatgName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtAgentCatgName.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtAgentCatgName.Text.Trim() = "" Then
                    XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtAgentCatgName.Focus()
                ElseIf IsNumeric(ctxtAgentCatgName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtAgentCatgName.Focus()
                Else
                    If Code_NoJunk(ctxtAgentCatgName.Text) = True Then
                        XtraMessageBox.Show("Master City Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtAgentCatgName.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' F1 opens the help file next to the executable at a topic chosen by the sending control's
    ''' name.
    ''' </summary>
    Private Sub ctxtAgentCatgCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles ctxtAgentCatgCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtAgentCatgCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2548")
                    Case "ctxtAgentCatgName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2549")
                    Case "ctxtAgentCatgRemark"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2550")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' In insert mode only, checks the new code for blanks, rejected characters and duplicates, and
    ''' returns focus to the code box on any failure.
    ''' </summary>
    Private Sub ctxtAgentCatgCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ctxtAgentCatgCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then

                If ctxtAgentCatgCode.Text.ToString.Trim() = "" And (mCucat = "I" Or mCucat = "U") Then
                    XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtAgentCatgCode.Focus()
                Else
                    If Code_NoJunk(ctxtAgentCatgCode.Text) = True Then
                        XtraMessageBox.Show("Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        ctxtAgentCatgCode.Focus()
                    Else
                        Dim lbexist As Boolean
                        ' AgentCategoryCodeExist returns False when the code is already taken.
                        lbexist = AgentCategoryCodeExist(ctxtAgentCatgCode.Text)
                        If lbexist = False Then
                            ctxtAgentCatgCode.Focus()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no row has this trimmed code, and False after warning the user when one
    ''' does. The query's status text in cerrmsg is not examined.
    ''' </summary>
    Function AgentCategoryCodeExist(ByVal cAgentCategoryCode As String) As Boolean
        Dim cerrmsg As String = ""
        Dim cquerystring
        cquerystring = ""
        cquerystring &= " Select tblNorbenoAgentCatg.cAgentcatgcode as cAgentCatgCode "
        cquerystring &= " From tblNorbenoAgentCatg tblNorbenoAgentCatg "
        cquerystring &= " Where Trim(tblNorbenoAgentCatg.cAgentcatgcode) = '" & cAgentCategoryCode.Trim().Replace("'", "''") & "' "
        Dim oDatatable As DataTable
        oDatatable = LD_DataTable(cquerystring, gcUserId, gcUserPass, gcDataString(0), cerrmsg)
        If oDatatable.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtAgentCatgCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator, so grid data-source indexes equal
    ''' moDataTable row indexes; the grid is made read-only.
    ''' </summary>
    Private Sub FillGrid()
        grConNORBENOAgentCategory.DataSource = moDataTable.DefaultView
        grVwNORBENOAgentCategory.OptionsBehavior.Editable = False
    End Sub
    Private Sub grConNORBENOAgentCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConNORBENOAgentCategory.Click
        ' Clicks are ignored while inserting or updating so entered data is not overwritten.
        If mCucat = "I" Or mCucat = "U" Then

        Else
            Dim liCurrPos As Integer
            liCurrPos = grVwNORBENOAgentCategory.GetFocusedDataSourceRowIndex()
            If liCurrPos >= 0 Then
                DNFillDisplay.Position = grVwNORBENOAgentCategory.GetFocusedDataSourceRowIndex()
                DisplayRecords(moDataTable.Rows(liCurrPos)(0).ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the navigator and text boxes in step with the grid; a negative index, meaning no data
    ''' row is focused, is ignored. Code that sets FocusedRowHandle also triggers this handler.
    ''' </summary>
    Private Sub grVwNORBENOAgentCategory_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOAgentCategory.FocusedRowChanged
        Dim liCurrPos As Integer
        liCurrPos = grVwNORBENOAgentCategory.GetFocusedDataSourceRowIndex()
        If liCurrPos < 0 Then
            Exit Sub
        Else
            DNFillDisplay.Position = liCurrPos
            DisplayRecords(moDataTable.Rows(liCurrPos)(0).ToString)
        End If
    End Sub
    Private Sub frmidbiagentcatagmast_frmExcel() Handles Me.frmExcel
        ' Passes the grid view to the shared spreadsheet viewer.
        FrmSpreadSheet.ShowDocument(grVwNORBENOAgentCategory, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub frmidbiagentcatagmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' On maximize, the main menu's logo and motto controls are sent behind this form.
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
    ''' Outside insert and update mode, P and N click the navigator's Prev and Next buttons, so the
    ''' same bounds check applies; F1 opens the form-level help topic.
    ''' </summary>
    Private Sub frmidbiagentcatagmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                With DNFillDisplay.Buttons
                    .DoClick(DNFillDisplay.Buttons.Prev)
                End With
            ElseIf e.KeyCode = Keys.N Then
                With DNFillDisplay.Buttons
                    .DoClick(DNFillDisplay.Buttons.Next)
                End With
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3003")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Raised and handled within this class as an internal dispatch for the toolbar and keyboard
    ''' actions.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmBrowse()
    Private Event frmDelete()
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmSave()

    Private Event frmExcel()
    Private Event frmFind()
    Private Event frmExit()

    ''' <summary>
    ''' False until the user confirms Exit; checked by FormClosing and both Leave validators.
    ''' </summary>
    Dim IsExiting As Boolean
End Class
