Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmUtiStateMast
    Implements IMenuDetails

    ''' <summary>
    ''' Toolbar helper that builds the bar in Load and switches button groups after Add, Edit, Save
    ''' and Delete.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Full state list reloaded by FillDNFillDisplay after every change; its row order is the index
    ''' space shared by navigator positions and grid data-source indexes.
    ''' </summary>
    Private moDataTable As DataTable = New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String

    ''' <summary>
    ''' Each toolbar action is raised as a private event and handled by a frmUtiStateMast_ method
    ''' further down, so a button click and the Escape key reach the same refresh handler.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Event frmAdd As frmAddEventHandler
    Private Delegate Sub frmEditEventHandler()
    Private Event frmEdit As frmEditEventHandler
    Private Delegate Sub frmDeleteEventHandler()
    Private Event frmDelete As frmDeleteEventHandler
    Private Delegate Sub frmRefreshEventHandler()
    Private Event frmRefresh As frmRefreshEventHandler
    Private Delegate Sub frmSaveEventHandler()
    Private Event frmSave As frmSaveEventHandler
    Private Delegate Sub frmBrowseEventHandler()
    Private Event frmBrowse As frmBrowseEventHandler
    Private Delegate Sub frmFindEventHandler()
    Private Event frmFind As frmFindEventHandler
    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler

    ''' <summary>
    ''' Stays False until the user confirms Exit; while False the closing handler cancels every
    ''' close and the two Leave validators run.
    ''' </summary>
    Dim IsExiting As Boolean

    Public Sub New()
        ' The wait form shown here is hidden at the end of Load once the first record and grid are
        ' on screen.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    'Form Closing
    Private Sub frmUtiStateMast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only frmExit sets IsExiting, so the window's other close routes are refused.
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub

    'Form KeyPress
    Private Sub frmUtiStateMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Because of Option Compare Text, mode comparisons here and elsewhere ignore case.
        Select Case e.KeyChar
            Case ChrW(Keys.Escape) ' / ESC
                ' Outside insert or update the mode becomes R before the refresh prompt appears.
                ' During an entry the mode is kept unless the user answers Yes.
                If mCucat <> "I" And mCucat <> "U" Then mCucat = "R"
                RaiseEvent frmRefresh()
        End Select
    End Sub

    'Form Load
    Private Sub frmUtiStateMast_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Turning off the close button leaves the Exit action as the only way out, which is the
        ' path that lets FormClosing pass.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' BarManager_ItemClick dispatches on item names such as Add, Save and Exit, and the
            ' loop below matches the name Save.
            Dim loObjectCollection As ArrayList = New ArrayList
            With loObjectCollection
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loObjectCollection)
            ' Loads moDataTable first, because showing row 0 and binding the grid both read it.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' Column 0 of each row is the state code, which DisplayRecords takes as a numeric
                ' string.
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString) 'nProCoCode
                FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Starts in browse mode: every toolbar item is enabled except Save until Add or Edit
            ' begins an entry.
            For Each ToolBarItem In brMainMenu.Items
                If ToolBarItem.name = "Save" Then
                    ToolBarItem.enabled = False
                Else
                    ToolBarItem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    'Used to Fill up DataNavigator with data
    Private Sub FillDNFillDisplay()
        ' Replaces moDataTable with the full list ordered by code; callers then read row 0 or an
        ' index from it.
        Try
            Dim lcSQLstr As String = ""
            Dim cErrormsg As String

            lcSQLstr &= " Select tblUtiStateMast.nStateCode As NSTATECODE,tblUtiStateMast.cStatename As CSTATENAME "
            lcSQLstr &= " From tblUtiStateMast tblUtiStateMast Order by tblUtiStateMast.nStateCode "

            cErrormsg = String.Empty
            moDataTable = ModDataCall.LD_DataTable(lcSQLstr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)

            ' A status text that does not begin with "99" counts as an error; its text from the
            ' fourth character on is shown and the navigator is left unbound.
            If cErrormsg.Trim.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(cErrormsg.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' With zero rows the navigator keeps whatever source it had, so callers clear the grid
            ' themselves in that case.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    'Procedure used to fill display
    Private Sub DisplayRecords(ByVal Lcstr As String)
        ' Loads one record by code and copies its trimmed code and name into the two text boxes; a
        ' code with no matching row leaves the boxes unchanged.
        Try
            Dim lcSQLstr As String = ""
            Dim cErrormsg As String
            Dim ldDatarow As DataTable
            ' In VB an empty string also equals Nothing, so a blank selection from Find or Browse
            ' ends here.
            If Lcstr = Nothing Then Exit Sub
            If Not IsNumeric(Lcstr) Then Exit Sub

            lcSQLstr = " "
            lcSQLstr &= " Select tblUtiStateMast.nStateCode As nStateCode,tblUtiStateMast.cStatename As cStatename "
            ' The string is numeric by this point, and CLng turns it into a number before it is
            ' joined into the SQL.
            lcSQLstr &= " From tblUtiStateMast tblUtiStateMast Where tblUtiStateMast.nStateCode =  " & CLng(Lcstr)

            cErrormsg = String.Empty
            ldDatarow = ModDataCall.LD_DataTable(lcSQLstr, gcUserId, gcUserPass, gcDataString(0), cErrormsg)

            ' The error text is shown, but the code still goes on to read whatever table came
            ' back.
            If cErrormsg.Trim.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(cErrormsg.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            If ldDatarow.Rows.Count = 0 Then
                Exit Sub
            End If

            ntxtStateCode.Text = Trim(ldDatarow(0)("nStateCode").ToString)
            ctxtStateName.Text = Trim(ldDatarow(0)("cStatename").ToString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Names not listed here, such as Refresh when no such item exists, do nothing; Escape raises
    ''' frmRefresh directly.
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

    'Used to Add the new record  
    Private Sub frmUtiStateMast_frmAdd() Handles Me.frmAdd
        ' Each action first checks a role code; a False result from Checkrole ends the action with
        ' nothing changed.
        Dim lcPCode = "STATEADD"
        Dim lcPdesc = " "
        If Not Checkrole(lcPCode, lcPdesc) Then Exit Sub

        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        ' Refresh and Exit are also disabled during an entry, so the user must finish it with Save
        ' before leaving.
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each ToolBarItem In brMainMenu.Items
            If ToolBarItem.name = "Refresh" Or ToolBarItem.name = "Exit" Then
                ToolBarItem.enabled = False
            End If
        Next
        ' The navigator is locked so the record on screen cannot change while a new code is typed.
        DNFillDisplay.Enabled = False
        ctxtStateName.Text = ""

        ntxtStateCode.Focus()
    End Sub

    'Browse Option
    Private Sub frmUtiStateMast_frmBrowse() Handles Me.frmBrowse
        Dim lcSql As String
        Dim BrowseFormObject As FrmCommonBrowse
        BrowseFormObject = New FrmCommonBrowse
        lcSql = ""
        lcSql &= " Select tblUtiStateMast.nStateCode as ""State-Code"",tblUtiStateMast.cStateName as ""State Name"" "
        lcSql &= " from tblUtiStateMast tblUtiStateMast Order by tblUtiStateMast.nStateCode "

        ' The browse dialog returns the chosen code in pcBrowRetString and its row in
        ' pnNetPosition; an empty string means nothing was picked.
        With BrowseFormObject
            .pcBrowFormCap = "Browse : UTI-State Master Details"
            .pcColWidth = "100,200"
            .pcBrowQuery = lcSql
            .pcBrowseInputString = "nStateCode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                .Dispose()
                Exit Sub
            End If
            Call DisplayRecords(BrowseFormObject.pcBrowRetString)
            ' One position value moves both the navigator and the grid, which relies on both being
            ' bound to the same row order of moDataTable.
            DNFillDisplay.Position = CType(.pnNetPosition, Integer)
            grVwUTIStateMaster.FocusedRowHandle = CType(.pnNetPosition, Integer)
        End With
        BrowseFormObject.Dispose()

    End Sub

    'Used to delete the record
    Private Sub frmUtiStateMast_frmDelete() Handles Me.frmDelete
        Dim cMsg() As String
        Dim lnretValue As String
        Dim ar As ArrayList

        Dim lcPCode = "STATEDEL"
        Dim lcPdesc = " "
        If Not Checkrole(lcPCode, lcPdesc) Then Exit Sub
        ' Checked against the cached list, so with no rows at all nothing is sent to the database.
        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            ' D is sent as the action code, with the code and name currently shown as the key of
            ' the row to remove.
            mCucat = "D"
            ar = New ArrayList
            With ar
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("instatecode¥I¥N¥" & ntxtStateCode.Text)
                .Add("icstatename¥I¥C¥" & ctxtStateName.Text.Trim)
            End With
            lnretValue = LD_ExecProcedure("ZENSATRO.SP_UTISTATEMAST", ar, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            cMsg = Split(lnretValue, "~")
            ' Success is a result that starts with "99"; otherwise the first ~-separated part is
            ' shown without its first two characters.
            If lnretValue.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(cMsg(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Reloads the list so that the removed row drops out of the navigator and grid before
            ' row 0 is shown.
            FillDNFillDisplay()
            If mCucat = "D" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' After the last state is deleted the grid is unbound here, because FillGrid binds
            ' only when rows exist.
            If Not moDataTable.Rows.Count = 0 Then
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConUTIStateMaster.DataSource = Nothing
            End If
        End If
    End Sub

    'Used to edit the record
    Private Sub frmUtiStateMast_frmEdit() Handles Me.frmEdit
        Dim lcPCode = "STATEEDIT"
        Dim lcPdesc = " "
        If Not Checkrole(lcPCode, lcPdesc) Then Exit Sub

        ' Edit needs a loaded record; the code stays locked during an update so the key sent to
        ' the procedure matches the row being changed.
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each ToolBarItem In brMainMenu.Items
                If ToolBarItem.name = "Refresh" Or ToolBarItem.name = "Exit" Then
                    ToolBarItem.enabled = False
                End If
            Next
            ntxtStateCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtStateName.Focus()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    'Used to exit from the form
    Private Sub frmUtiStateMast_frmExit() Handles Me.frmExit
        ' IsExiting is set before Close so that FormClosing lets this close through and the Leave
        ' validators stay quiet while focus is lost.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            Dim fr As frmMenu = frmMenu
            ' These main-menu entries are enabled again on the way out.
            fr.mnucompparameter.Enabled = True
            fr.mnCompany.Enabled = True
            fr.mnumandatory.Enabled = True
            fr.mnuResetDisplay.Enabled = True
            fr.mnuutistatemaster.Enabled = True
            fr = Nothing
            Me.Close()
        End If
    End Sub

    ' Used to Refresh 
    Private Sub frmUtiStateMast_frmRefresh() Handles Me.frmRefresh
        ' Answering No leaves the controls and mode as they are, which keeps an insert or update
        ' in progress after Escape.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each ToolBarItem In brMainMenu.Items
                If ToolBarItem.name = "Save" Then
                    ToolBarItem.enabled = False
                Else
                    ToolBarItem.enabled = True
                End If
            Next
            ' The list is reloaded from the database, not from the cached table, so rows changed
            ' elsewhere show up.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString)
                FillGrid()
            Else
                grConUTIStateMaster.DataSource = Nothing
            End If
        End If
    End Sub

    'Used to save the details
    Private Sub frmUtiStateMast_frmSave() Handles Me.frmSave
        ' The answer is a DialogResult stored in a String; the tests below compare it with 6
        ' (Yes), 7 (No) and 2 (Cancel).
        Dim cMsg() As String
        Dim lcresult As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        Dim ar As ArrayList

        Dim cntStateCode As Boolean
        Dim cntctxtStateName As Boolean
        Dim Lcpcode As String
        Dim lnretValue As String
        Dim lcSQLstr As String
        If lcresult = 6 Then '------> YES
            ' A True result from Code_NoJunk rejects the value; for the code field the message
            ' calls it negative.
            cntStateCode = Code_NoJunk(ntxtStateCode.Text)
            If cntStateCode = True Then
                XtraMessageBox.Show("Master Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtStateCode.Focus()
                Exit Sub
            End If

            ' The IsNumeric guard runs first, so Substring(0, 1) is reached only when the trimmed
            ' name is not empty.
            If Not ctxtStateName.Text.Trim = Nothing Then
                If IsNumeric(ctxtStateName.Text.Trim.Substring(0, 1)) = True Then
                    ' The first character is tested as a digit, so any leading digit is
                    ' rejected. For example "5TH" and "0ABC" are both rejected.
                    Dim loName As Boolean = Char.IsDigit(ctxtStateName.Text.Trim, 0)
                    If loName = True Then
                        XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtStateName.Focus()
                        Exit Sub
                    End If
                End If
            End If
            cntctxtStateName = Code_NoJunk(ctxtStateName.Text)
            If cntctxtStateName = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStateName.Focus()
                Exit Sub
            End If
            'Logic To Validate state name 
            Dim oclsValidate As New clsValidate
            Lcpcode = ""
            lcSQLstr = " "
            ' The name must exactly match an entry in TBLCCMKRASTATES, compared upper-cased and
            ' trimmed on both sides, with single quotes doubled to fit the SQL literal.
            lcSQLstr &= " Select upper(trim(TBLCCMKRASTATES.CSTATEDESC)) as ""Name"" "
            lcSQLstr &= " from TBLCCMKRASTATES "
            lcSQLstr &= " Where upper(trim(TBLCCMKRASTATES.CSTATEDESC)) = '" & UCase(ctxtStateName.Text.Trim).Replace("'", "''") & "'"

            Lcpcode = oclsValidate.GetRecord(lcSQLstr)
            ' An empty result from GetRecord means there is no match, and the user is pointed to
            ' the F2 list.
            If Lcpcode = "" Then
                XtraMessageBox.Show("Invalid State Name, Press F2 For Help", Me.Text)
                ctxtStateName.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            ar = New ArrayList
            With ar
                .Add("oresult¥O¥C¥")
                ' mCucat tells the procedure to insert (I) or update (U); it is the same call that
                ' Delete makes with D.
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("instatecode¥I¥N¥" & ntxtStateCode.Text)
                .Add("icstatename¥I¥C¥" & ctxtStateName.Text.Trim)
            End With
            lnretValue = LD_ExecProcedure("ZENSATRO.SP_UTISTATEMAST", ar, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            cMsg = Split(lnretValue, "~")
            If lnretValue.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(cMsg(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the text after the two-character "99" prefix is shown as the
            ' confirmation.
            DevExpress.XtraEditors.XtraMessageBox.Show(lnretValue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)


            FillDNFillDisplay()
            ' Shows the record just saved by its typed code rather than row 0.
            DisplayRecords(ntxtStateCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' X ends the entry, so grid clicks and the P and N keys move between records again.
            mCucat = "X"

        ElseIf lcresult = 7 Then '------> NO

            moLdcommFunc.LD_EnableChange(Me, True)
            ' This reads mCucat, so the code field reopens only when an insert was under way.
            ' An insert or update mode is kept so that a later save still sends it.
            ntxtStateCode.Enabled = IIf(mCucat = "I", True, False)
            If mCucat <> "I" And mCucat <> "U" Then mCucat = "X"
        ElseIf lcresult = 2 Then '------> CANCEL
            mCucat = "X"

            ' Cancel throws away the entry and returns to browse mode with only Save disabled.
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each ToolBarItem In brMainMenu.Items
                If ToolBarItem.name = "Save" Then
                    ToolBarItem.enabled = False
                Else
                    ToolBarItem.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then

                If moDataTable.Rows.Count > 0 Then
                    Dim lnRecsFound As Integer
                    ' The focused index is read from the grid while it still shows the previous
                    ' list; both lists are ordered by code, so the index picks the row at the same
                    ' place in the reloaded table.
                    lnRecsFound = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
                    If lnRecsFound >= 0 Then
                        DNFillDisplay.Position = grVwUTIStateMaster.GetFocusedDataSourceRowIndex
                        DisplayRecords(moDataTable.Rows.Item(lnRecsFound).Item(0).ToString)
                    Else
                        ' With no focused grid row, for example after an Add cleared the screen,
                        ' the first state is shown.
                        DNFillDisplay.Position = 0
                        DisplayRecords(moDataTable.Rows.Item(0).Item(0).ToString)
                    End If

                    FillGrid()
                End If

                DNFillDisplay.Enabled = True
            End If
        End If
    End Sub

    'Used to find records
    Private Sub frmUtiStateMast_frmFind() Handles Me.frmFind
        Dim Lcstr As String()
        Dim lnMainPosition As Integer

        Dim frmSearchForm As New frmCommonSearch

        ' lnPosition is set to 0 and not used again in this method.
        Dim lnPosition As Integer : lnPosition = 0

        frmSearchForm.pcSearchFormCap = "Find : UTI-Tax State Master Details "

        Dim lcSQLstring As String = ""

        lcSQLstring &= " Select tblUtiStateMast.nStatecode as ""State-Code"",tblUtiStateMast.cStateName as ""State Name"" "
        lcSQLstring &= " From tblUtiStateMast tblUtiStateMast "

        pHelpon = ""
        With frmSearchForm
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSQLstring
            .OrderBy = "Order by tblUtiStateMast.nStatecode"
            .SearchFiledsList = "UTI-State Code§tblUtiStateMast.nStatecode¥UTI-State Name§tblUtiStateMast.cStateName"
            .ShowDialog(Me)

        End With

        ' The search returns ¥-separated fields with the code first; when nothing is chosen the
        ' field is empty, DisplayRecords exits, and Val gives 0.
        Lcstr = Split(frmSearchForm.pcSearchRetString, "¥")
        Call DisplayRecords(Lcstr(0))

        lnMainPosition = Val(Lcstr(0).ToString)

        ' A position of 0 sends the lookup to the grid by code value; a Integer.MinValue result is
        ' treated as no match and leaves the focus where it was.
        If frmSearchForm.pnNetPosition = 0 Then
            Dim rowHandle As Integer = GetRowHandleByColumnValue(grVwUTIStateMaster, "NSTATECODE", lnMainPosition)
            If rowHandle <> Integer.MinValue Then
                grVwUTIStateMaster.FocusedRowHandle = rowHandle
            End If
        Else
            ' A nonzero position is used directly for both the navigator and the grid, as Browse
            ' does.
            DNFillDisplay.Position = frmSearchForm.pnNetPosition
            grVwUTIStateMaster.FocusedRowHandle = CType(frmSearchForm.pnNetPosition, Integer)
        End If
        frmSearchForm.Dispose()
    End Sub

    'Used to move the record according to choice of user from datanavigator
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        ' Works out the target row from the navigator's current position instead of the move the
        ' navigator makes itself, and then displays that row's code.
        Dim ln As Integer
        Dim cMoveType As String
        Try
            ln = DNFillDisplay.Position

            cMoveType = e.Button.ButtonType.ToString

            If cMoveType = "First" Then
                ln = 0
            ElseIf cMoveType = "Last" Then
                ' Example: with 5 rows, Last gives index 4; Next from 4 gives 5, which fails the
                ' range check below, so the record stays put.
                ln = moDataTable.Rows.Count - 1
            ElseIf cMoveType = "Next" Then
                ln = ln + 1
            ElseIf cMoveType = "Prev" Then
                ln = ln - 1
            End If

            ' Other button types leave ln at the current position, so the current record is just
            ' shown again.
            If ln >= 0 And ln < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows.Item(ln).Item(0).ToString)
                grVwUTIStateMaster.FocusedRowHandle = ln
            End If
            ' The navigation is logged on every click, including one that is out of range.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutistatemaster)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Serves both text boxes: F1 opens the help topic for the control that has focus, and F2 opens
    ''' a picker whose chosen name goes into that same control.
    ''' </summary>
    Private Sub ctxtStateName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtStateName.KeyDown, ntxtStateCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                'Open Help
                Select Case CType(sender, Object).name
                    Case "ntxtStateCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", (HelpNavigator.TopicId), CType("2348", Object))

                    Case "ctxtStateName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", (HelpNavigator.TopicId), CType("2349", Object))
                End Select
            ElseIf e.KeyCode = Keys.F2 Then
                Dim objaddbulk As New frmAddBulkMasters
                objaddbulk.mcoption = "UTISTATE"
                objaddbulk.ShowDialog(Me)
                If objaddbulk.pcutimastername <> "" Then
                    CType(sender, Object).Text = objaddbulk.pcutimastername
                End If
                objaddbulk.Dispose()
                ' The list and grid are reloaded after the picker closes so that they match the
                ' database again.
                FillDNFillDisplay()
                FillGrid()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub ctxtStateName_Leave(sender As Object, e As System.EventArgs) Handles ctxtStateName.Leave
        ' Checks run only during an insert or update; moving focus back keeps the user in the
        ' field until the name passes.
        If IsExiting = False Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtStateName.Text.Trim = "" Then
                    XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                ElseIf Code_NoJunk(ctxtStateName.Text) = True Then
                    XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStateName.Focus()
                ElseIf IsNumeric(ctxtStateName.Text.Trim.Substring(0, 1)) = True Then
                    ' This is the same digit test as in Save: a name starting with any digit
                    ' raises the message here.
                    Dim loCmpName As Boolean = Char.IsDigit(ctxtStateName.Text.Trim, 0)
                    If loCmpName = True Then
                        XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtStateName.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    'Used to validate state code
    Private Sub ntxtStateCode_Leave(sender As Object, e As System.EventArgs) Handles ntxtStateCode.Leave
        ' Code checks apply only to inserts, because during an update the code box is disabled.
        If IsExiting = False Then

            If mCucat = "I" Then
                If ntxtStateCode.Text.ToString.Trim = "" And mCucat = "I" Then
                    XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtStateCode.Focus()
                ElseIf Code_NoJunk(ntxtStateCode.Text) = True Then
                    XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtStateCode.Focus()
                ElseIf StateCodeExist(CType(ntxtStateCode.Text, Integer)) = 0 Then
                    ntxtStateCode.Focus()
                End If
            End If
        End If
    End Sub

    ' Used to check state code whether it is present or not 
    Public Function StateCodeExist(ByVal nStateCode As Integer) As Integer
        Dim lcSqlString As String

        lcSqlString = " Select tblUtiStatemast.nStatecode as nStatecode "
        lcSqlString &= " from tblUtiStatemast tblUtiStatemast "
        lcSqlString &= " Where tblUtiStatemast.nStateCode = " & nStateCode

        Dim cErrormsg As String
        cErrormsg = String.Empty
        Dim ldDatarow As DataTable
        ldDatarow = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), cErrormsg)

        If ldDatarow.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtStateCode.Focus()
            StateCodeExist = 0
            Exit Function
        Else
            StateCodeExist = -1
        End If

    End Function

    'Fill up grid after all operation
    Private Sub FillGrid()
        ' Binds the grid to moDataTable's default view only when rows exist and makes it
        ' read-only; with no rows the previous binding is kept.
        grVwUTIStateMaster.ColumnPanelRowHeight = 30
        If Not moDataTable Is Nothing Then
            If (moDataTable.Rows.Count > 0) Then
                grConUTIStateMaster.DataSource = moDataTable.DefaultView
                grVwUTIStateMaster.OptionsBehavior.Editable = False
                Call SetGridFeatures(grVwUTIStateMaster)
            End If
        End If

    End Sub

    Private Sub grConUTICityMaster_Click(sender As Object, e As System.EventArgs) Handles grConUTIStateMaster.Click
        ' During an insert or update a grid click must not overwrite the fields being typed.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lnMains As Integer
        ' The data-source index ignores any sorting the user applied in the grid, so it indexes
        ' moDataTable rows directly.
        lnMains = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        If lnMains >= 0 Then
            DNFillDisplay.Position = grVwUTIStateMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows.Item(lnMains).Item(0).ToString)
        End If
    End Sub

    Private Sub grVwUTIStateMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTIStateMaster.FocusedRowChanged
        ' This handler also runs when code sets FocusedRowHandle, as Browse, Find and navigation
        ' do, so those moves redisplay the record as well.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lnMain As Integer
        lnMain = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        If lnMain >= 0 Then
            DNFillDisplay.Position = lnMain
            DisplayRecords(moDataTable.Rows.Item(lnMain).Item(0).ToString)
        End If
    End Sub

    'For open record on spreadsheet
    Private Sub frmUtiStateMast_frmExcel() Handles Me.frmExcel
        Try
            Dim strSQL As String = ""
            Dim strwhereClause As String = ""

            strSQL = ""
            strSQL &= " Select tblUtiStateMast.nStateCode as ""State-Code"",tblUtiStateMast.cStateName as ""State Name"" "
            strSQL &= " from tblUtiStateMast tblUtiStateMast Order by tblUtiStateMast.nStateCode "

            ' Runs its own query instead of reusing moDataTable, so the sheet gets the captioned
            ' column names; with no rows nothing is opened.
            Dim dt As DataTable = GetDataTable(strSQL)
            If Not dt Is Nothing Then
                If (dt.Rows.Count > 0) Then
                    FrmSpreadSheet.ShowDocument(dt, Me, True, Nothing, Nothing, False, True, False)
                End If

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmUtiStateMast_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged

        ' When maximized, the main menu's logo and motto controls are sent to the back; the other
        ' window states change nothing.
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

    Private Sub frmUtiStateMast_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' P and N go through the navigator's Prev and Next buttons, so they follow the same range
        ' checks as a click.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        If e.KeyCode = Keys.P Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            'Open Help
            System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", (HelpNavigator.TopicId), CType("2986", Object))
        End If


    End Sub

    Private Sub grConUTIStateMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConUTIStateMaster.KeyDown
        ' Keyboard moves in the grid update the fields the same way a click does, but not during
        ' an entry.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lnMain As Integer
        lnMain = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        If lnMain >= 0 Then
            DNFillDisplay.Position = grVwUTIStateMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows.Item(lnMain).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Gives the menu framework the main-menu item that belongs to this screen, the same item the
    ''' navigation audit records.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuutistatemaster
        End Get
    End Property



End Class
