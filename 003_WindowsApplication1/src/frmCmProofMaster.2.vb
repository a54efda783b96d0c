Option Compare Text
Imports DevExpress.XtraEditors

Public Class frmCmProofMaster
    Implements IMenuDetails

    Private moLDToolBar As LDToolBar           'Custom Tool Bar Class created for generic functions
    Private moGridSet As DataTable
    Private moLdcommFunc As LDcommonFunctions 'Custom common functions for this application

    ''' <summary>
    ''' Besides I, U and R it takes D during a delete, S after a search, and empty after a save or a
    ''' cancelled save. The value is passed as the action argument icUact to the stored procedure on
    ''' save and delete.
    ''' </summary>
    Private mCucat As String ' I - Insert , U - Update , R - Refresh State
    ''' <summary>
    ''' Only the Exit handler sets this. Until then FormClosing cancels every close request, so the
    ''' Exit toolbar item is the only path that closes the form.
    ''' </summary>
    Private mbFormClose As Boolean
#Region "Methods & events definitations"
    Public Sub New()
        MyBase.New()

        Me.moLDToolBar = New LDToolBar        'Custom Tool bar initialisation
        Me.moGridSet = New DataTable               'Initialisation of Data table object
        Me.moLdcommFunc = New LDcommonFunctions  'Creating Instance of the custom common LD function object
        ' Shows the loading indicator with this form as owner before the designer controls are
        ' built. Load switches it off at its end, so an exception inside Load skips that step.
        WaitForm.Instance("Loading...", Me) = True
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Closing is refused until mbFormClose is True. Load also disables the window's close button,
    ''' so the Exit handler is the intended route out.
    ''' </summary>
    Private Sub frmCmProofMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmSave()          'Used For - Save Evernt Handler
    Private Event frmBrowse()
    ''' <summary>
    ''' Opens the shared browse dialog over all proof rows and loads the picked code into the edit
    ''' controls. It then moves the navigator and the grid to the dialog's returned position, which
    ''' matches moGridSet because both queries order by cProofid.
    ''' </summary>
    Private Sub frmCmProofMaster_frmBrowse() Handles Me.frmBrowse
        Dim llDialog As FrmCommonBrowse
        Dim lcQuery As String
        Try
            ' An empty code box is used as the sign that the table has no rows, since Load only
            ' fills it through DisplayRecords when moGridSet has data.
            If ctxtGroupcode.Text.Trim() <> "" Then
                llDialog = New FrmCommonBrowse
                lcQuery = ""
                lcQuery += " Select tblCmProof.cProofid as ""Proof Code"","
                lcQuery += " tblCmProof.cProofdesc as ""Proof Description"","
                lcQuery += " tblCmProof.cProofdesc as ""Proof Description"",ckracategory as ""KRA Entity"""
                lcQuery += " From tblCmProof tblCmProof"
                lcQuery += " Order by tblCmProof.cProofid"
                With llDialog
                    .pcBrowFormCap = "Browse :Document Proof Details"
                    .pcColWidth = "100,200"
                    .pcBrowQuery = lcQuery
                    .pcBrowseInputString = "CPROOFID"
                    .ShowDialog(Me)
                    ' An empty return string means the dialog was closed without a choice, so the
                    ' current record stays on screen.
                    If .pcBrowRetString = String.Empty Then Exit Sub
                    DisplayRecords(llDialog.pcBrowRetString)
                    Me.dnFillDisplay.Position = .pnNetPosition
                    Me.grvwDocumentProofMaster.FocusedRowHandle = .pnNetPosition
                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reads one row by code and copies its fields into the edit controls. It returns quietly when
    ''' the code is empty, when the query returns Nothing, or when the query finds no row, which
    ''' leaves the controls as they were.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcProofid As String)
        Dim lcWhere As String
        Dim lcSql As String
        Dim loDt As DataTable
        Try
            lcWhere = ""
            ' In Visual Basic a String compared with Nothing is also equal for an empty string, so
            ' both a null code and "" end here.
            If lcProofid = Nothing Then Exit Sub
            ' The stored code is trimmed in SQL and the argument is trimmed here, and single
            ' quotes are doubled. For example, an input of " AB " matches a stored 'AB  '.
            lcSql = " Select tblCmProof.cProofid as cProofid,tblCmProof.cProofdesc as cProofdesc,cdocdatetype,ckracategory From tblCmProof tblCmProof " & _
                    " Where trim(tblCmProof.cProofid) = '" & lcProofid.Trim.Replace("'", "''") & "' "
            loDt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcWhere)
            If loDt Is Nothing Then Exit Sub
            If loDt.Rows.Count = 0 Then Exit Sub
            ctxtGroupcode.Text = Trim(loDt(0).Item("cProofid").ToString)
            ctxtGroupDescription.Text = Trim(loDt(0).Item("cProofdesc").ToString)
            leDocumentDate.EditValue = Trim(loDt(0).Item("cdocdatetype").ToString)
            ' The entity letters I, N and B select combo items 0, 1 and 2. Any other stored value
            ' leaves the previous selection in place, so the combo can keep showing the former
            ' record's entity.
            If Trim(loDt(0).Item("CKRACATEGORY").ToString) = "I" Then
                cmbKRAEntity.SelectedIndex = 0
            ElseIf Trim(loDt(0).Item("CKRACATEGORY").ToString) = "N" Then
                cmbKRAEntity.SelectedIndex = 1
            ElseIf Trim(loDt(0).Item("CKRACATEGORY").ToString) = "B" Then
                cmbKRAEntity.SelectedIndex = 2
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmDelete()
    ''' <summary>
    ''' Checks the delete right, asks for confirmation, then calls the same stored procedure with
    ''' action D and the current field values. On success it reloads both lists, clears and locks
    ''' the controls, and shows the first remaining record.
    ''' </summary>
    Private Sub frmCmProofMaster_frmDelete() Handles Me.frmDelete
        Dim llRecordDelete As ArrayList
        Dim lcReturnValue As String
        Dim lcScr As String = "DOCUMENTPROOFMASTERDEL"
        Dim lcMod As String = "Document Proof Master"
        If Checkrole(lcScr, lcMod) = False Then Exit Sub

        Try
            '''''Check for Empty State for - Group_Code
            If ctxtGroupcode.Text.Trim() <> "" Then
                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    mCucat = "D"
                    '''''''If Dialog Result = Yes
                    llRecordDelete = New ArrayList
                    With llRecordDelete
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" + Me.mCucat)
                        .Add("icGroupcode¥I¥C¥" + Me.ctxtGroupcode.Text)
                        .Add("icGroupdescription¥I¥C¥" + Me.ctxtGroupDescription.Text)
                        .Add("icDateType¥I¥C¥" & leDocumentDate.EditValue)
                        ' The KRA entity is sent as the first character of the combo text. An
                        ' empty text would make Substring throw, and CatchOperations would then
                        ' handle it.
                        .Add("icKRAEntity¥I¥C¥" & cmbKRAEntity.Text.Substring(0, 1))
                    End With
                    ' The procedure's reply is read as a two-character status followed by a
                    ' message. The status 99 counts as success, and only the text from index 2 on
                    ' is shown in both outcomes.
                    lcReturnValue = LD_ExecProcedure("ZENSATRO.sp_groupdocument", llRecordDelete, gcUserId, gcUserPass, gcDataString(0), 1)

                    '''''Check for Succesfull Execution
                    If lcReturnValue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Trim(lcReturnValue.Substring(2)), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    '''''TO display Result Message
                    XtraMessageBox.Show(Trim(lcReturnValue.Substring(2)), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    ' The navigator list must be refilled before the grid, because FillGridDetails
                    ' only reloads when moGridSet from FillDNFillDisplay has rows.
                    FillDNFillDisplay()
                    FillGridDetails()
                    moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)
                    If moGridSet.Rows.Count <> 0 Then
                        DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
                    End If
                    Me.dnFillDisplay.Enabled = True
                End If
            Else
                XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmEdit()
    ''' <summary>
    ''' Checks the edit right and unlocks the controls with action U. The code box stays disabled
    ''' because the code identifies the row being updated, and the navigator is disabled so the
    ''' record cannot change mid-edit.
    ''' </summary>
    Private Sub frmCmProofMaster_frmEdit() Handles Me.frmEdit
        Dim item As Object
        Dim lcScr As String = "DOCUMENTPROOFMASTEREDIT"
        Dim lcMod As String = "Document Proof Master"
        If Checkrole(lcScr, lcMod) = False Then Exit Sub

        Try
            '''''Check for Empty State for - ctxtGroupcode
            If ctxtGroupcode.Text.Trim() <> "" Then
                'mCucat - Global param for Insert , Update , Refresh state
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
                Me.ctxtGroupcode.Enabled = False
                Me.dnFillDisplay.Enabled = False
                ' Late-bound walk over the bar items that leaves only Save enabled. Cancel and
                ' Exit stay unavailable until the user saves, or presses Escape, which raises
                ' refresh.
                For Each item In Me.brMainMenu.Items
                    If item.name = "Save" Then
                        item.enabled = True
                    Else
                        item.enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("Data does not Exists for Edit", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmExit()
    ''' <summary>
    ''' After the user confirms, this marks the form as closable, re-enables the parent menu
    ''' entries, drops the helper objects and closes. FormClosing then lets the close go through.
    ''' </summary>
    Private Sub frmCmProofMaster_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True
                ' These frmMenu items are re-enabled here. Which of them were disabled while the
                ' form was open is decided outside this form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnudocproofmaster.Enabled = True

                End With
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmAdd()
    Private Sub frmCmProofMaster_frmAdd() Handles Me.frmAdd
        Dim lcItem As Object
        Dim lcScr As String = "DOCUMENTPROOFMASTERADD"
        Dim lcMod As String = "Document Proof Master"
        If Checkrole(lcScr, lcMod) = False Then Exit Sub
        Try
            moLdcommFunc.LD_ClearControls(Me)
            Me.mCucat = "I"
            ' Text and EditValue are both set, so the lookup shows OTHER and the value O is what
            ' Save sends as icDateType.
            leDocumentDate.Text = "OTHER"
            leDocumentDate.EditValue = "O"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")

            For Each lcItem In Me.brMainMenu.Items
                If lcItem.name = "Exit" Then
                    lcItem.enabled = False
                End If
            Next

            Me.dnFillDisplay.Enabled = False
            Me.ctxtGroupcode.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmRefresh()
    Private Sub frmCmProofMaster_frmRefresh() Handles Me.frmRefresh
        Dim lcItem As Object
        Try
            If XtraMessageBox.Show("Do You Want To Refresh", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' R is set before the controls are cleared, because both Validating handlers skip
                ' their empty and duplicate checks while mCucat is R.
                Me.mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each lcItem In Me.brMainMenu.Items
                    If lcItem.name = "Save" Then
                        lcItem.enabled = False
                    Else
                        lcItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                FillGridDetails()
                Me.dnFillDisplay.Enabled = True
                If moGridSet.Rows.Count <> 0 Then
                    DisplayRecords(moGridSet.Rows(0).Item(0).ToString)

                End If
            Else
                ' Assigning mCucat to the value it already holds changes nothing. These branches
                ' only re-enable the controls, and for U they re-lock the code box.
                If Me.mCucat = "I" Then
                    Me.mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    Me.ctxtGroupcode.Focus()
                ElseIf Me.mCucat = "U" Then
                    Me.mCucat = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    Me.ctxtGroupcode.Enabled = False
                End If
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Validates code, description and date type, then asks Yes, No or Cancel. Yes writes through
    ''' the stored procedure with the current mCucat action, No keeps editing, and Cancel abandons
    ''' the edit and shows the first record again.
    ''' </summary>
    Private Sub frmCmProofMaster_frmSave() Handles Me.frmSave
        Dim llRecordSave As ArrayList
        Dim lcReturnValue As String
        Dim lcItem As Object
        Try
            ' These checks compare untrimmed text, so a code made of spaces passes here. The value
            ' is trimmed when it is added to the parameter list.
            If Me.ctxtGroupcode.Text = "" Then
                XtraMessageBox.Show("Proof Code can not be Left Empty", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Me.ctxtGroupcode.Focus()
                Exit Sub
            End If

            If Me.ctxtGroupDescription.Text = "" Then
                XtraMessageBox.Show("Proof Description can not be Left Empty", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Me.ctxtGroupDescription.Focus()
                Exit Sub
            End If
            If leDocumentDate.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please select Document Date Type", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                ' On a missing date type, focus goes to the description box rather than to the
                ' date lookup.
                Me.ctxtGroupDescription.Focus()
                Exit Sub
            End If
            Dim strOption As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
            ' The numbers are DialogResult values: 6 is Yes, 7 is No and 2 is Cancel.
            If strOption = 6 Then
                '''''''''Save Record if Record not exists in database 
                llRecordSave = New ArrayList
                With llRecordSave
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" + Me.mCucat)
                    .Add("icGroupcode¥I¥C¥" + Me.ctxtGroupcode.Text.Trim())
                    .Add("icGroupdescription¥I¥C¥" + Me.ctxtGroupDescription.Text.Trim())
                    .Add("icDateType¥I¥C¥" & leDocumentDate.EditValue)
                    .Add("icKRAEntity¥I¥C¥" & cmbKRAEntity.Text.Substring(0, 1))
                End With
                lcReturnValue = LD_ExecProcedure("ZENSATRO.Sp_GroupDocument", llRecordSave, gcUserId, gcUserPass, gcDataString(0), 1)

                If lcReturnValue.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcReturnValue.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcReturnValue.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                FillDNFillDisplay()
                FillGridDetails()
                ' Reloads the saved row from the database by its code, so the controls show the
                ' stored values rather than the typed ones.
                DisplayRecords(ctxtGroupcode.Text.ToString)
                ' The navigator is moved to the saved code, and the grid focuses the same data
                ' row, since both lists are ordered by code.
                Dim lnSavedRow As Integer
                ' Linear search for the saved code in the reloaded moGridSet. If the code is not
                ' found, for example when the procedure changed it, the navigator keeps its
                ' previous position.
                For lnSavedRow = 0 To moGridSet.Rows.Count - 1
                    If moGridSet.Rows(lnSavedRow).Item(0).ToString.Trim = ctxtGroupcode.Text.Trim Then
                        Me.dnFillDisplay.Position = lnSavedRow
                        Exit For
                    End If
                Next
                ' The grid handle is taken from the navigator position, which stays correct
                ' because the grid table and the navigator table share the code order.
                Me.grvwDocumentProofMaster.FocusedRowHandle = Me.grvwDocumentProofMaster.GetRowHandle(dnFillDisplay.Position)
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                Me.dnFillDisplay.Enabled = True
                Me.mCucat = ""
            ElseIf strOption = 7 Then
                If Me.mCucat <> "I" Then Me.mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                If Me.mCucat = "U" Then Me.ctxtGroupcode.Enabled = False
            ElseIf strOption = 2 Then
                ' Cancel clears the action and reloads both lists. It shows the first record, or
                ' clears the controls when the table is now empty.
                Me.mCucat = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each lcItem In Me.brMainMenu.Items
                    If lcItem.name = "Save" Then
                        lcItem.enabled = False
                    Else
                        lcItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                FillGridDetails()
                If moGridSet.Rows.Count <> 0 Then
                    DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
                Else
                    moLdcommFunc.LD_ClearControls(Me)
                End If
                Me.dnFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmSearch()
    ''' <summary>
    ''' Opens the shared search form over code and description and shows the record it returns. The
    ''' navigator and the grid then move to the position the search form reports.
    ''' </summary>
    Private Sub frmCmProofMaster_frmSearch() Handles Me.frmSearch
        Dim loResult As String
        Dim loSearchForm As frmCommonSearch
        Try
            If ctxtGroupcode.Text.Trim() <> "" Then
                loSearchForm = New frmCommonSearch
                mCucat = "S"
                loResult = ""
                loResult = ""
                loResult += " Select tblCmProof.cProofid as ""Proof Code"","
                loResult += " tblCmProof.cProofdesc as ""Proof Description"" From tblCmProof tblCmProof "
                With loSearchForm
                    pHelpon = ""
                    .Text = "Document Proof Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each search field is a caption and a column joined by §, and the entries are
                    ' separated by ¥.
                    .SearchFiledsList = "Proof Code§tblCmProof.cProofid¥" & _
                                        "Proof Description§tblCmProof.cProofdesc"
                    .SearchSQL = loResult
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblCmProof.cProofid "
                    .ShowDialog()
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The returned string is split on ¥, and its first element is used as the
                    ' proof code.
                    Dim lcSearchResult = Split(loSearchForm.pcSearchRetString, "¥")
                    DisplayRecords(lcSearchResult(0).ToString)
                    Me.dnFillDisplay.Position = loSearchForm.pnNetPosition
                    Me.grvwDocumentProofMaster.FocusedRowHandle = loSearchForm.pnNetPosition
                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' While adding or editing, Escape goes through the refresh prompt. In other states the P and N
    ''' keys press the navigator's Prev and Next buttons, which loads records through
    ''' DNFillDisplay_ButtonClick.
    ''' </summary>
    Private Sub frmCmProofMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If Me.mCucat = "I" Or Me.mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent frmRefresh()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    Me.dnFillDisplay.Buttons.DoClick(Me.dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.dnFillDisplay.Buttons.DoClick(Me.dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Places the form at the top left, builds the toolbar, loads the navigator and grid data, and
    ''' shows the first record or an empty locked form. It then enables every toolbar item except
    ''' Save and closes the loading indicator.
    ''' </summary>
    Private Sub frmCmProofMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lcNew As ArrayList
        Dim lcButton As ArrayList
        Dim lcItem As Object
        Try
            Me.Top = 0
            Me.Left = 0
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)

            '    '''''GUI Settings
            lcNew = New ArrayList
            lcButton = New ArrayList
            With lcNew
                ' Each entry is a caption, where & marks the access key, followed by $ and the
                ' button's index. The handlers tell buttons apart by item name, not by caption.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, BarMainMenu, lcNew)
            FillDNFillDisplay()
            FillGridDetails()

            If moGridSet.Rows.Count <> 0 Then
                DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
            Else
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
            End If

            For Each lcItem In Me.brMainMenu.Items
                If lcItem.name = "Save" Then
                    lcItem.enabled = False
                Else
                    lcItem.enabled = True
                End If
                ' Each item's tooltip is set to its own name.
                lcItem.hint = lcItem.name
            Next
            ' The combo is given a selection so that Save and Delete can read a first character
            ' from its text.
            If cmbKRAEntity.SelectedIndex < 0 Then cmbKRAEntity.SelectedIndex = 0
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Loads only the ordered list of codes and binds the navigator to it, replacing moGridSet.
    ''' FillGridDetails depends on this table to decide whether to reload.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcErrorString As String
        Try
            lcErrorString = ""
            Dim lcQuery As String = ""
            lcQuery += " Select tblCmProof.cProofid as cProofid "
            lcQuery += " From tblCmProof tblCmProof Order By tblCmProof.cProofid "
            moGridSet = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorString)
            Me.dnFillDisplay.DataSource = moGridSet.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the index the pressed button leads to from the current position: 0 for First, the
    ''' last row for Last, plus or minus one for Next and Prev. It loads that row when the index
    ''' lies inside moGridSet.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnPosition As Integer
        Dim lcButtonClicked As String
        Try
            lnPosition = Me.dnFillDisplay.Position
            lcButtonClicked = e.Button.ButtonType.ToString
            If lcButtonClicked = "First" Then
                lnPosition = 0
            ElseIf lcButtonClicked = "Last" Then
                lnPosition = Me.moGridSet.Rows.Count - 1
            ElseIf lcButtonClicked = "Next" Then
                lnPosition = lnPosition + 1
            ElseIf lcButtonClicked = "Prev" Then
                lnPosition = lnPosition - 1
            End If
            ' Out-of-range moves are dropped. For example, with 5 rows at position 4, Next gives
            ' 5, which is outside 0 to 4, so nothing is loaded or audited.
            If (lnPosition >= 0) And (lnPosition <= Me.moGridSet.Rows.Count - 1) Then
                DisplayRecords(moGridSet.Rows(lnPosition).Item(0).ToString)
                'Audit Trail
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnudocproofmaster)

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches toolbar clicks by item name to the private events. Names that match no branch are
    ''' ignored.
    ''' </summary>
    Private Sub brMainmenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Warns when the code is empty or already in tblCmProof, then puts focus back. e.Cancel is
    ''' left False, so the user can still leave the field, and Save repeats the empty check.
    ''' </summary>
    Private Sub ctxtGroupcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGroupcode.Validating
        Dim lcWhere As String
        Dim lcSql As String
        Dim loDt As DataTable
        Try
            lcWhere = ""
            e.Cancel = False
            ' During refresh the controls are cleared and focus moves, so checking here would
            ' raise needless warnings.
            If mCucat <> "R" Then
                If ctxtGroupcode.Text = "" Then
                    XtraMessageBox.Show("Proof Code can not be Left Empty", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtGroupcode.Focus()
                    Exit Sub
                End If
                ' Unlike DisplayRecords, this lookup compares the code exactly, without trimming,
                ' with single quotes doubled.
                lcSql = " Select tblCmProof.cProofid as cProofid From tblCmProof tblCmProof Where tblCmProof.cProofid =  '" & Me.ctxtGroupcode.Text.Replace("'", "''") & "' "
                loDt = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcWhere)
                If loDt.Rows.Count > 0 Then
                    XtraMessageBox.Show("Proof Code already Exists in Group Master", "Group Code Problem", MessageBoxButtons.OK)
                    Me.ctxtGroupcode.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Warns and refocuses when the description is empty. It never cancels, and duplicates are
    ''' allowed.
    ''' </summary>
    Private Sub ctxtGroupDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGroupDescription.Validating
        Try
            e.Cancel = False
            If mCucat <> "R" Then
                If ctxtGroupDescription.Text = "" Then
                    XtraMessageBox.Show("Proof Description can not be Left Empty", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtGroupDescription.Focus()
                    Exit Sub
                End If
                ''''''Description data can be repeated in Database
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the full grid rows in code order into moGridSet and binds the grid, then sizes the
    ''' columns to their content and applies the shared grid settings.
    ''' </summary>
    Private Sub FillGridDetails()
        Dim lcSql As String
        Dim lcResult As String
        Try
            lcResult = ""
            lcSql = ""
            lcSql += " Select tblCmProof.cProofid as ""Proof Code"","
            lcSql += " tblCmProof.cProofdesc as ""Proof Description"","
            ' Oracle DECODE turns the date type codes D, E and O into words, and an empty code is
            ' also shown as OTHER.
            lcSql += " decode(cdocdatetype,'D','DOCUMENT','E','EXPIRY','O','OTHER','','OTHER') as ""Doc Date Type"",ckracategory as ""KRA Entity"""
            lcSql += " From tblCmProof tblCmProof"
            lcSql += " Order by tblCmProof.cProofid"
            ' Call this after FillDNFillDisplay. It only reloads when that query returned rows; on
            ' an empty table the grid is bound to that empty result. The new table still has the
            ' code in column 0, so Item(0) lookups elsewhere keep working.
            If moGridSet IsNot Nothing Then
                If moGridSet.Rows.Count > 0 Then
                    moGridSet = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                    Me.grDocumentProofMasterDetails.DataSource = moGridSet.DefaultView
                    Me.grvwDocumentProofMaster.OptionsView.ColumnAutoWidth = False
                    Me.grvwDocumentProofMaster.BestFitColumns()
                    SetGridFeatures(Me.grvwDocumentProofMaster)

                Else
                    Me.grDocumentProofMasterDetails.DataSource = moGridSet.DefaultView
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' While adding or editing, clicks are ignored so the form's unsaved values are not
    ''' overwritten. Otherwise the focused row's data-source index, which stays valid under grid
    ''' sorting, selects the row in moGridSet.
    ''' </summary>
    Private Sub grDocumentProofMasterDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grDocumentProofMasterDetails.Click
        Dim lcRowPosition As Integer
        Try
            If Me.mCucat = "I" Or Me.mCucat = "U" Then
                Exit Sub
            End If
            lcRowPosition = Me.grvwDocumentProofMaster.GetFocusedDataSourceRowIndex()

            ' A negative index means no data row is focused, for example on an empty grid.
            If lcRowPosition < 0 Then
                Exit Sub
            End If
            DisplayRecords(moGridSet.Rows(lcRowPosition).Item(0).ToString)
            Me.dnFillDisplay.Position = lcRowPosition
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grDocumentProofMasterDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grDocumentProofMasterDetails.KeyDown
        Dim lcRowPosition As Integer
        Try
            If Me.mCucat = "I" Or Me.mCucat = "U" Then
                Exit Sub
            End If
            lcRowPosition = Me.grvwDocumentProofMaster.GetFocusedDataSourceRowIndex()

            If lcRowPosition < 0 Then
                Exit Sub
            End If
            DisplayRecords(Me.moGridSet.Rows(lcRowPosition).Item(0).ToString)
            Me.dnFillDisplay.Position = lcRowPosition
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the edit controls and the navigator in step when the user moves through the grid with
    ''' the arrow keys, except while adding or editing.
    ''' </summary>
    Private Sub grDocumentProofMasterDetails_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grDocumentProofMasterDetails.ProcessGridKey
        Dim lcRowPosition As Integer

        Try
            If Me.mCucat = "I" Or Me.mCucat = "U" Then
                Exit Sub
            End If
            lcRowPosition = Me.grvwDocumentProofMaster.GetFocusedDataSourceRowIndex()

            If lcRowPosition < 0 Then
                Exit Sub
            End If
            ' This runs on the key press, before the grid moves its focus, so the neighbouring row
            ' (the visible row after or before the focused one) is loaded here. IsLastRow and
            ' IsFirstRow keep that index inside moGridSet.
            If e.KeyCode = Keys.Down Then
                If grvwDocumentProofMaster.IsLastRow = False Then
                    lcRowPosition = grvwDocumentProofMaster.GetDataSourceRowIndex(grvwDocumentProofMaster.FocusedRowHandle + 1)
                    DisplayRecords(Me.moGridSet.Rows(lcRowPosition).Item(0).ToString)
                    Me.dnFillDisplay.Position = lcRowPosition
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not grvwDocumentProofMaster.IsFirstRow Then
                    lcRowPosition = grvwDocumentProofMaster.GetDataSourceRowIndex(grvwDocumentProofMaster.FocusedRowHandle - 1)
                    DisplayRecords(Me.moGridSet.Rows(lcRowPosition).Item(0).ToString)
                    Me.dnFillDisplay.Position = lcRowPosition
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Event frmExcel()
    ''' <summary>
    ''' Hands the grid view to the shared spreadsheet form for export. It runs without a rights
    ''' check.
    ''' </summary>
    Private Sub frmCmProofMaster_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(grvwDocumentProofMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    ''' <summary>
    ''' When the form is maximised, the main menu's logo and motto controls are sent behind it. The
    ''' other window states change nothing.
    ''' </summary>
    Private Sub frmCmProofMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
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

    ''' <summary>
    ''' Builds the date type lookup only once, while its DataSource is still unset, from three fixed
    ''' rows selected from Oracle's DUAL table.
    ''' </summary>
    Private Sub leDocumentDate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDocumentDate.HandleCreated
        Dim lcErrorString As String
        Try
            lcErrorString = ""
            If leDocumentDate.Properties.DataSource Is Nothing Then
                Dim lcQuery As String = ""
                lcQuery += " Select 'D' as ""CODE"",'DOCUMENT' as ""TYPE"" from dual"
                lcQuery += " Union all Select 'E' as ""CODE"",'EXPIRY' as ""TYPE"" from dual"
                lcQuery += " Union all Select 'O' as ""CODE"",'OTHER' as ""TYPE"" from dual"
                With leDocumentDate.Properties
                    .DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorString).DefaultView
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TYPE", 20, "Courier Desc"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 10, "Courier Code"))
                    ' The word is displayed while the single letter D, E or O is the EditValue,
                    ' which DisplayRecords sets and Save sends. The code column is hidden from the
                    ' popup.
                    .DisplayMember = "TYPE"
                    .ValueMember = "CODE"
                    .Columns("CODE").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the main menu entry that opens this form, as required by IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnudocproofmaster
        End Get
    End Property

    Private Sub leDocumentDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leDocumentDate.KeyDown
        ' The Space key opens the lookup popup, since the text editor part is hidden.
        If e.KeyCode = Keys.Space Then
            leDocumentDate.ShowPopup()
        End If
    End Sub

    Private Sub lblGroupcode_Click(sender As Object, e As EventArgs) Handles lblGroupcode.Click

    End Sub
End Class
