' Maintains the rejection reason master: a navigator, a grid and the code and description boxes
' show rows fetched by generateDTBPROC from query text built by objRejReasonMaster.
' BrMainMenu_ItemClick turns each toolbar item into a private event, and that event's handler does
' the work. The field pcSaveMode holds the current mode and gates keyboard navigation, grid clicks
' and field validation. Saves and deletes send key|value pairs to PRO_SAVEREJREASON, then reload
' both data sources and redisplay a row through ClickEvent. Option Compare Text makes every string
' comparison here ignore case, including the modes and toolbar item names.
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmRejReasonMaster
    Implements IMenuDetails

    ''' <summary>
    ''' Load uses this to build the toolbar; later actions call it to switch item states, passing a
    ''' key such as "mnSave", "NEW" or "mnVa_Edt".
    ''' </summary>
    Dim LDToolBar1 As New LDToolBar
    ''' <summary>
    ''' Current reason rows, with the code in column 0 for ClickEvent to look up. FillGrid and
    ''' BindFillingDisplay both replace this table, and BindFillingDisplay always runs second. Index
    ''' lookups therefore use the grid's mode 5 table, while the navigator stays bound to the view
    ''' of the mode 2 table.
    ''' </summary>
    Dim mdtbBranchMaster As New DataTable
    Dim LDcommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Mode of the form: "Add" or "Change" while editing, "Delete" after a delete, "Cancel" after a
    ''' discard, and empty after a save or a cancelled save. It starts as Nothing, which VB compares
    ''' equal to "", so the form begins in browse behaviour.
    ''' </summary>
    Dim pcSaveMode As String
    ''' <summary>
    ''' Stays False until the Close toolbar action is confirmed, so FormClosing refuses every other
    ''' attempt to close.
    ''' </summary>
    Dim pnFormClosingStatus As Boolean
    ''' <summary>
    ''' The second argument of getRejReasonmaster selects the query, judged by how each call uses
    ''' the result: 1 browse, 2 navigator, 3 one code, 4 existence check, 5 grid.
    ''' </summary>
    Private objRejReasonMaster As New TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' Satisfies IMenuDetails by returning frmMenu.mnureason, the same item that ToolBarCloseClick1
    ''' re-enables when the form closes.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnureason
        End Get
    End Property
    'Purpose    :   Constructor
    '==================================================================
    Public Sub New()
        ' The wait form is turned on before InitializeComponent so it covers designer setup and
        ' Load; the end of frmRejReasonMaster_Load turns it off.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    '***************************************************************************************************************************
    'Function           :   Form Closing
    'Variable Used      :   NA
    'Purpose            :   To prevent the form from closing unless it is closed through the toolbar
    'Date               :   06/10/2014
    '****************************************************************************************************************************
    Private Sub frmRejReasonMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only ToolBarCloseClick1 sets the flag, so the caption close button, Alt+F4 and
            ' similar routes are cancelled.
            If pnFormClosingStatus = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub

#Region "Routines For ToolBar"
    ''' <summary>
    ''' Each toolbar action is a private event raised by BrMainMenu_ItemClick and handled by the
    ''' matching sub ending in 1; this one comes from "mnVa_Lst".
    ''' </summary>
    Private Event ToolBarEdClick()
    'Purpose    :   To browse the Rejection Reason Master details
    '
    '==============================================================================================
    Private Sub ToolBarEdClick1() Handles Me.ToolBarEdClick
        Try
            System.GC.Collect()
            Dim frmCmnBrowsObj As New FrmCommonBrowse
            Dim strQuery As String
            ' The browse dialog runs the mode 1 query, and an empty pcBrowRetString means nothing
            ' was picked. On a pick, the returned code is displayed and pnNetPosition moves the
            ' navigator and the grid to the same row; for example, position 3 focuses the fourth
            ' row.
            strQuery = objRejReasonMaster.getRejReasonmaster(LoginDetails.conDBConnectionstring, 1, 0, LoginDetails.SysUserId)
            With frmCmnBrowsObj
                .pcBrowFormCap = "Rejection Reason Master Browse"
                .pcColWidth = "25;250;"
                .pcBrowQuery = strQuery
                .pcBrowseInputString = ""
                Dim Dr As DialogResult = .ShowDialog(Me)
                If .pcBrowRetString = "" Then
                    Exit Sub
                End If
                ClickEvent(frmCmnBrowsObj.pcBrowRetString)
                dnFillDisplay.Position = CInt(frmCmnBrowsObj.pnNetPosition)
                grvwRejReasonMaster.FocusedRowHandle = CInt(frmCmnBrowsObj.pnNetPosition)
            End With
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Raised by "mnVa_del"; the handler removes the displayed reason by sending the mode "Delete"
    ''' to the same procedure the save uses.
    ''' </summary>
    Private Event ToolBarDelClick()
    'Purpose    :   To Save the savemore data into database
    '
    '==============================================================================================
    Private Sub ToolBarDelClick1() Handles Me.ToolBarDelClick
        Dim strFunctionId As String = "1839990"
        Dim strModuleId As String = "4.2.2.1"
        ' Rights are checked before anything else; when CheckFunctionRights returns False, the
        ' handler ends with no prompt.
        If Not CheckFunctionRights(strFunctionId, strModuleId) Then
            Exit Sub
        End If

        Try
            System.GC.Collect()
            ' A code must be on screen. The description is sent with it but is not checked here.
            If ntxtReasonCode.Text.Trim <> "" Then
                Select Case (XtraMessageBox.Show("Do you want to save data?", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.YesNo))
                    Case Windows.Forms.DialogResult.Yes
                        WaitForm.Instance("Saving...", Me) = True
                        ' The mode is set before the list is built because the second pair carries
                        ' it. It stays "Delete" afterwards, which the keyboard, grid and navigator
                        ' code treat like browsing.
                        pcSaveMode = "Delete"
                        Dim str As New ArrayList
                        str.Add("1891|4.2.2.1")
                        str.Add("741745|" & pcSaveMode)
                        str.Add("6154612|" & ntxtReasonCode.Text)
                        str.Add("6154647|" & ctxtReasonDescription.Text)
                        Dim pcReslt As String = gb.SavemoreData2("PRO_SAVEREJREASON", str, LoginDetails.cnConnectionString, LoginDetails.cnProviderName, LoginDetails.cnTraceOn(0), 1)
                        WaitForm.Instance("Loading...", Nothing) = False
                        ' The first two characters of the result are a status and the rest is the
                        ' message. "00" means success: "00Record deleted" shows "Record deleted"
                        ' and refreshes. Any other prefix only shows its text and leaves the form
                        ' as it was.
                        If pcReslt.Substring(0, 2) <> "00" Then
                            XtraMessageBox.Show((Trim(pcReslt.Substring(2))), "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                        Else
                            XtraMessageBox.Show((Trim(pcReslt.Substring(2))), "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                            str.Clear()
                            ' FillGrid must run before BindFillingDisplay, because the table
                            ' BindFillingDisplay leaves in mdtbBranchMaster is the one the row 0
                            ' lookup below reads.
                            FillGrid()
                            BindFillingDisplay()
                            LDToolBar1.LD_EnableDisableToolBar(BrMainMenu, "mnSave")
                            LDcommonFunctions.LD_ClearControls(Me)
                            LDcommonFunctions.LD_EnableChange(Me, False)
                            ' If rows remain, the first one is displayed; an empty table leaves
                            ' the cleared fields blank.
                            If mdtbBranchMaster.Rows.Count <> 0 Then
                                ClickEvent(mdtbBranchMaster.Rows(0).Item(0))
                            End If
                            dnFillDisplay.Enabled = True
                        End If
                    Case Else
                End Select
            Else
                Select Case XtraMessageBox.Show("Cannot save. Rejection Reason Code cannot be blank", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                    Case Else
                End Select
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Raised by "mnSave"; pcSaveMode, set earlier by Add or Edit, carries "Add" or "Change" into
    ''' the procedure call.
    ''' </summary>
    Private Event ToolBarSaveClick()
    'Purpose    :   To save the entered reason into database
    '
    '==============================================================================================
    Private Sub ToolBarSaveClick1() Handles Me.ToolBarSaveClick
        Dim pcMsgResult As String
        Dim str As ArrayList
        Dim pcReslt As String
        Try
            System.GC.Collect()
            ' The reply is stored as text holding the DialogResult's number. The comparisons with
            ' vbYes, vbNo and vbCancel below work because those constants share the values of
            ' DialogResult Yes (6), No (7) and Cancel (2).
            pcMsgResult = XtraMessageBox.Show("Do you want to save the changes?", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.YesNoCancel)
            If pcMsgResult = vbYes Then
                WaitForm.Instance("Saving data...", Me) = True
                str = New ArrayList
                str.Add("1891|4.2.2.1")
                str.Add("741745|" & pcSaveMode)
                str.Add("6154612|" & ntxtReasonCode.Text)
                str.Add("6154647|" & ctxtReasonDescription.Text)
                pcReslt = gb.SavemoreData2("PRO_SAVEREJREASON", str, LoginDetails.cnConnectionString, LoginDetails.cnProviderName, LoginDetails.cnTraceOn(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False
                ' On a status other than "00" the handler stops here. The form stays in edit mode
                ' with the entered values, so they can be corrected and saved again.
                If pcReslt.Substring(0, 2) <> "00" Then
                    XtraMessageBox.Show(pcReslt.Substring(2), "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(pcReslt.Substring(2), "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                str.Clear()
                FillGrid()
                BindFillingDisplay()
                ' Redisplays the code just saved, read back through the mode 3 query, rather than
                ' the first row.
                ClickEvent(ntxtReasonCode.Text)
                LDToolBar1.LD_EnableDisableToolBar(BrMainMenu, "mnSave")
                LDcommonFunctions.LD_EnableChange(Me, False)
                dnFillDisplay.Enabled = True
                ' Clearing the mode returns navigation, grid clicks and keys to browse behaviour.
                pcSaveMode = ""
            ElseIf pcMsgResult = vbNo Then
                ' No returns to editing in the current mode, with the code locked in Change mode.
                LDcommonFunctions.LD_EnableChange(Me, True)
                ntxtReasonCode.Enabled = (pcSaveMode = "Add")
            ElseIf pcMsgResult = vbCancel Then
                ' Cancel discards the edit: the mode is cleared, fields are locked and every item
                ' except Save is enabled. The data is then reloaded, showing the first row, or
                ' clearing the fields when no rows remain.
                pcSaveMode = ""
                LDcommonFunctions.LD_EnableChange(Me, False)
                For Each item In BrMainMenu.Items
                    If (item.Name = "mnSave") Then
                        item.Enabled = False
                    Else
                        item.Enabled = True
                    End If
                Next
                FillGrid()
                BindFillingDisplay()
                If mdtbBranchMaster.Rows.Count <> 0 Then
                    ClickEvent(mdtbBranchMaster.Rows(0).Item(0))
                Else
                    LDcommonFunctions.LD_ClearControls(Me)
                End If
                dnFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub

    Private Event ToolBarEditClick()
    'Purpose    :   To enable the controls for changing the selected reason
    '
    '==============================================================================================
    Private Sub ToolBarEditClick1() Handles Me.ToolBarEditClick
        Dim strFunctionId As String = "1839989"
        Dim strModuleId As String = "4.2.2.1"
        If Not CheckFunctionRights(strFunctionId, strModuleId) Then
            Exit Sub
        End If

        Try
            If ntxtReasonCode.Text.Trim <> "" Then
                ' Change mode keeps the code fixed because it is the key sent with the save.
                ' Navigation is disabled so the displayed record cannot switch during the edit.
                pcSaveMode = "Change"
                LDcommonFunctions.LD_EnableChange(Me, True)
                LDToolBar1.LD_EnableDisableToolBar(BrMainMenu, "mnVa_Edt")
                ntxtReasonCode.Enabled = False
                dnFillDisplay.Enabled = False
                ctxtReasonDescription.Focus()
                ' This loop runs after LD_EnableDisableToolBar, so its result is the state that
                ' holds: Save is the only enabled item until a save or cancel runs.
                For Each item In BrMainMenu.Items
                    If (item.Name = "mnSave") Then
                        item.Enabled = True
                    Else
                        item.Enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("Please select a record to edit", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try

    End Sub

    Private Event ToolBarAddClick()
    'Purpose    :   To Clear the Controls For adding values
    '
    '==============================================================================================
    Private Sub ToolBarAddClick1() Handles Me.ToolBarAddClick
        ' Add checks its own rights id, and a refusal ends the handler before any control is
        ' cleared.
        Dim strFunctionId As String = "9"
        Dim strModuleId As String = "4.2.2.1"
        If Not CheckFunctionRights(strFunctionId, strModuleId) Then
            Exit Sub
        End If

        Try
            System.GC.Collect()
            LDcommonFunctions.LD_ClearControls(Me)
            ' Mode "Add" leaves the code editable, so ntxtReasonCode_Validating checks it for
            ' blanks and duplicates when focus leaves the box.
            pcSaveMode = "Add"
            LDcommonFunctions.LD_EnableChange(Me, True)
            LDToolBar1.LD_EnableDisableToolBar(BrMainMenu, "NEW")
            ' After the toolbar is set for a new record, the close item is also disabled, so the
            ' form cannot be closed during entry.
            For Each item In BrMainMenu.Items
                If (item.Name = "mnVa_Cls") Then
                    item.Enabled = False
                End If
            Next
            dnFillDisplay.Enabled = False
            ntxtReasonCode.Focus()
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try

    End Sub

    Private Event ToolBarCloseClick()
    'Purpose    :   To close the Form
    '
    '==============================================================================================
    Private Sub ToolBarCloseClick1() Handles Me.ToolBarCloseClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close the form?", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' The flag must be set before Close, otherwise frmRejReasonMaster_FormClosing
                ' cancels the close.
                pnFormClosingStatus = True
                ' Re-enables these frmMenu items, including mnureason, which the Menu property
                ' returns for this form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnureason.Enabled = True

                End With
                System.GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub

    Private Event ToolBarCancelClick()
    'Purpose    :   To cancel clicking on saving...
    '
    '==============================================================================================
    Private Sub ToolBarCancelClick1() Handles Me.ToolBarCancelClick
        Try
            System.GC.Collect()
            If DevExpress.XtraEditors.XtraMessageBox.Show("It can't be cancelled as touching on this button discards changes made on any Entry form and if any changes were made they will not be recoverable.Should you continue ?", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Mode "Cancel" is set first so both Validating handlers skip their checks while
                ' controls are cleared and focus moves. This lets a blank or duplicate entry be
                ' abandoned.
                pcSaveMode = "Cancel"
                LDcommonFunctions.LD_ClearControls(Me)
                LDcommonFunctions.LD_EnableChange(Me, False)
                For Each item In BrMainMenu.Items
                    If (item.Name = "mnSave") Then
                        item.Enabled = False
                    Else
                        item.Enabled = True
                    End If
                Next
                FillGrid()
                BindFillingDisplay()
                dnFillDisplay.Enabled = True
                If mdtbBranchMaster.Rows.Count <> 0 Then
                    ClickEvent(mdtbBranchMaster.Rows(0).Item(0))
                End If
            Else
                ' On No, editing resumes in the mode that was active, and Change keeps the code
                ' locked; any other mode is left untouched.
                If pcSaveMode = "Add" Then
                    pcSaveMode = "Add"
                    LDcommonFunctions.LD_EnableChange(Me, True)
                    ntxtReasonCode.Focus()
                ElseIf pcSaveMode = "Change" Then
                    pcSaveMode = "Change"
                    LDcommonFunctions.LD_EnableChange(Me, True)
                    ntxtReasonCode.Enabled = False
                End If
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try

    End Sub

    Private Event ToolBarSearchClick()
    'Purpose    :   To search the Rejection Reason Master details
    '
    '==============================================================================================
    Private Sub ToolBarSearchClick1() Handles Me.ToolBarSearchClick
        Try
            Dim strSearch() As String
            Dim frmSearchObj As New frmCommonSearch
            With frmSearchObj
                ' The search form name is set on LoginDetails before the dialog opens. An empty
                ' ResultList means the dialog closed without a choice.
                LoginDetails.pcSearchFormName = "RejReasonMaster"
                .ShowDialog(Me)
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                ' The return string is split on "|" and its first field is used as the code; for
                ' example, "12|Damaged" loads code 12. pnNetPosition then aligns the navigator and
                ' the grid.
                strSearch = Split(frmSearchObj.pcSearchRetString, "|", -1, CompareMethod.Text)
                ClickEvent(strSearch(0))
                dnFillDisplay.Position = frmSearchObj.pnNetPosition
                grvwRejReasonMaster.FocusedRowHandle = frmSearchObj.pnNetPosition
            End With
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Raised by "mnEmail" and handled by criliti.
    ''' </summary>
    Private Event ToolBarEmailClick()
    'Purpose    :   Key handling for the form
    '
    '==============================================================================================
    Private Sub frmlineupcodemaster_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' While editing, Escape acts as the Cancel action and F1 opens the help file; other
            ' keys are left for typing.
            If pcSaveMode = "Add" Or pcSaveMode = "Change" Then
                Select Case True
                    Case e.KeyCode = Keys.Escape
                        RaiseEvent ToolBarCancelClick()
                    Case e.KeyCode = Keys.F1
                        Help.ShowHelp(Me, Application.StartupPath + "\Help.chm", HelpNavigator.TopicId, "LDmaincompparameter_frmsetup.htm")

                End Select
            End If
            ' Outside Add and Change, P and N act as the navigator's Prev and Next buttons.
            If pcSaveMode <> "Add" And pcSaveMode <> "Change" Then
                Select Case True
                    Case e.KeyCode = Keys.P
                        dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                    Case e.KeyCode = Keys.N
                        dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)

                End Select
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    'Purpose    :   To Load the grid with particular values
    '==============================================================================================
    Private Sub frmRejReasonMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The close button is disabled here and again at the end of Load, after the toolbar has
        ' been built.
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Dim pcRtnValue As String = ""
        Try
            Me.Top = 0
            Me.Left = 0
            Dim pcArrListToolBar As New ArrayList
            Dim pcArrListField As New ArrayList
            With pcArrListToolBar
                .Add("1839997")
                .Add("1839998")
                .Add("1839999")
                .Add("1840001")
                .Add("1891")
                .Add("1897673")
                .Add("1897688")
                .Add("1897707")
            End With
            LDToolBar1.LD_ToolBar(Me, BrMainMenu, BarMainMenu, pcArrListToolBar)
            ' After the data is loaded, the first row is shown if there is one; with no rows, the
            ' fields are cleared and locked.
            FillGrid()
            BindFillingDisplay()
            If mdtbBranchMaster.Rows.Count <> 0 Then
                ClickEvent(mdtbBranchMaster.Rows(0).Item(0))
            Else
                LDcommonFunctions.LD_ClearControls(Me)
                LDcommonFunctions.LD_EnableChange(Me, False)
            End If

            ' Browse state: every toolbar item is enabled except Save.
            For Each item In BrMainMenu.Items
                If (item.Name = "mnSave") Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
            ' Ends the wait form that the constructor turned on.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    'Purpose    :   To Fill the navigator with particular values
    '==============================================================================================
    Private Sub FillGrid()
        ' Runs the mode 2 query and binds the navigator to its view. The table is also stored in
        ' mdtbBranchMaster until BindFillingDisplay replaces it.
        Try
            Dim pcCallProcRes As String = ""
            Dim strQuery As String = objRejReasonMaster.getRejReasonmaster(LoginDetails.conDBConnectionstring, 2, 0, LoginDetails.SysUserId)
            mdtbBranchMaster = generateDTBPROC(strQuery, LoginDetails.cnConnectionString, LoginDetails.cnProviderName, LoginDetails.cnTraceOn(0), pcCallProcRes, LoginDetails.SysUserId)
            dnFillDisplay.DataSource = mdtbBranchMaster.DefaultView
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    'Purpose    :   To get the values on clicking on the particular row 
    '
    '==============================================================================================
    Private Sub ClickEvent(ByVal pcValue As String)
        ' Shows one reason: runs the mode 3 query for pcValue and copies ReasonCode and the
        ' trimmed ReasonDescription into the text boxes.
        Try
            System.GC.Collect()
            Dim dtReason As DataTable
            Dim pcReason As String = ""
            Dim pcReslt As String = ""
            ' Nothing and "" compare equal in VB, so an empty code returns before any query is
            ' run.
            If pcValue = Nothing Then
                Exit Sub
            End If
            pcReason = objRejReasonMaster.getRejReasonmaster(LoginDetails.conDBConnectionstring, 3, pcValue, LoginDetails.SysUserId)
            dtReason = generateDTBPROC(pcReason, LoginDetails.cnConnectionString, LoginDetails.cnProviderName, LoginDetails.cnTraceOn(0), pcReslt, LoginDetails.SysUserId)
            ' A missing table or an empty result leaves the text boxes unchanged, so the previous
            ' record stays on screen.
            If dtReason Is Nothing Then
                Exit Sub
            End If
            If dtReason.Rows.Count = 0 Then
                Exit Sub
            Else
                ntxtReasonCode.Text = dtReason.Rows(0).Item("ReasonCode")
                ctxtReasonDescription.Text = Trim(dtReason.Rows(0).Item("ReasonDescription").ToString)
            End If
        Catch Ex As Exception
            gb.Error(Ex, Me)
        End Try
    End Sub
    'Purpose    :   To move to the next and previous positions
    '
    '==============================================================================================
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' Navigator moves turn multi-select off; grRejResonMasterDetails_Click turns it back
            ' on.
            grvwRejReasonMaster.OptionsSelection.MultiSelect = False
            If pcSaveMode <> "Add" And pcSaveMode <> "Change" Then
                ' The target index depends on the button. With Position 3, Prev gives 2 and Next
                ' gives 4; First gives 0 and Last gives Count - 1. Any other button keeps 3 and
                ' reloads that row.
                Dim intIndex As Integer = dnFillDisplay.Position
                Select Case e.Button.ButtonType.ToString
                    Case "First"
                        intIndex = 0
                    Case "Last"
                        intIndex = mdtbBranchMaster.Rows.Count - 1
                    Case "Next"
                        intIndex = intIndex + 1
                    Case "Prev"
                        intIndex = intIndex - 1
                End Select

                ' Out-of-range targets are ignored, such as Next on the last row, which gives
                ' Count. An in-range target loads the record and moves the grid focus with it.
                If (intIndex >= 0) And (intIndex <= mdtbBranchMaster.Rows.Count - 1) Then
                    ClickEvent(mdtbBranchMaster.Rows(intIndex).Item(0).ToString)
                    grvwRejReasonMaster.FocusedRowHandle = intIndex
                End If
            End If
            ' The audit action is recorded for every navigator click, including clicks ignored
            ' while editing.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnureason)

        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    'Purpose    :   Raises based event  on the click of toolbar buttons
    '
    '==============================================================================================
    Private Sub BrMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick
        ' Maps each toolbar item name to its private event; a name not listed here does nothing.
        Try
            Select Case True
                Case e.Item.Name = "mnVa_New"
                    RaiseEvent ToolBarAddClick()
                Case e.Item.Name = "mnVa_Edt"
                    RaiseEvent ToolBarEditClick()
                Case e.Item.Name = "mnSave"
                    RaiseEvent ToolBarSaveClick()
                Case e.Item.Name = "mnVa_Cls"
                    RaiseEvent ToolBarCloseClick()
                Case e.Item.Name = "mnVa_del"
                    RaiseEvent ToolBarDelClick()
                Case e.Item.Name = "mnVa_Lst"
                    RaiseEvent ToolBarEdClick()
                Case e.Item.Name = "mnSearch"
                    RaiseEvent ToolBarSearchClick()
                Case e.Item.Name = "mnEmail"
                    RaiseEvent ToolBarEmailClick()
            End Select
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub

    'Purpose    :   To Validate the Reason Description
    '
    '==============================================================================================
    Private Sub ctxtReasonDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtReasonDescription.Validating
        Try
            e.Cancel = False
            ' Keeps focus in the description box while it is empty, except in mode "Cancel". A
            ' string of spaces does not count as empty here.
            If pcSaveMode <> "Cancel" Then
                Select Case True
                    Case ctxtReasonDescription.Text = ""
                        XtraMessageBox.Show("Reason Description cannot be blank", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub

    Private Sub ntxtReasonCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtReasonCode.Validating
        Try
            Dim pcCompProcRes As String = ""
            ' Skipped in mode "Cancel", so a discard is not blocked by these checks.
            If pcSaveMode <> "Cancel" Then
                e.Cancel = False
                If ntxtReasonCode.Text = "" Then
                    XtraMessageBox.Show("Reason Code cannot be blank", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                Else
                    ' The code is converted with CInt and sent to the mode 4 query. Any returned
                    ' row means the code already exists, and focus stays in the box.
                    Dim dtGroup As DataTable
                    Dim pcQuery As String = String.Empty
                    pcQuery = objRejReasonMaster.getRejReasonmaster(LoginDetails.conDBConnectionstring, 4, CInt(ntxtReasonCode.Text), LoginDetails.SysUserId)
                    dtGroup = generateDTBPROC(pcQuery, LoginDetails.cnConnectionString, LoginDetails.cnProviderName, LoginDetails.cnTraceOn(0), pcCompProcRes, LoginDetails.SysUserId)
                    If dtGroup.Rows.Count > 0 Then
                        XtraMessageBox.Show("Reason Code already exists", "Confirmation for Saving..." & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If
            End If

        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
#End Region

    'Purpose    :   To bind the grid with the reason details
    '
    '==============================================================================================
    Private Sub BindFillingDisplay()
        Try
            Dim pcFillBankDisplayRes As String = ""
            ' Runs the mode 5 query for the grid. Because it runs after FillGrid, its table is the
            ' one left in mdtbBranchMaster for the index lookups of the grid, navigator and
            ' toolbar handlers.
            Dim strQuery As String = objRejReasonMaster.getRejReasonmaster(LoginDetails.conDBConnectionstring, 5, 0, LoginDetails.SysUserId)
            mdtbBranchMaster = generateDTBPROC(strQuery, LoginDetails.cnConnectionString, LoginDetails.cnProviderName, LoginDetails.cnTraceOn(0), pcFillBankDisplayRes, LoginDetails.SysUserId)
            grRejResonMasterDetails.DataSource = mdtbBranchMaster.DefaultView
            ' The widths of the first two columns, 65 and 440, are set only when rows exist.
            ' ColumnAutoWidth is turned off first so those widths take effect, and
            ' SecondGridLayout is then applied to the view.
            If mdtbBranchMaster.Rows.Count > 0 Then
                With grvwRejReasonMaster
                    .OptionsView.ColumnAutoWidth = False
                    .Columns.Item(0).Width = 65
                    .Columns.Item(1).Width = 440
                End With
                SecondGridLayout(grvwRejReasonMaster)
            End If

        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    Private Sub grRejResonMasterDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grRejResonMasterDetails.Click
        Try
            ' Grid clicks are ignored while editing, so a click cannot overwrite the fields during
            ' entry.
            If pcSaveMode = "Add" Or pcSaveMode = "Change" Then
                Exit Sub
            Else
                grvwRejReasonMaster.OptionsSelection.MultiSelect = True
                ' GetFocusedDataSourceRowIndex gives the row in the bound table rather than the
                ' visual row. It is negative when no data row is focused.
                Dim intIndex As Integer = grvwRejReasonMaster.GetFocusedDataSourceRowIndex
                If intIndex < 0 Then
                    Exit Sub
                End If
                ClickEvent(mdtbBranchMaster.Rows(intIndex).Item(0))
                dnFillDisplay.Position = intIndex
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    Private Sub gridRejreasonGridkey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grRejResonMasterDetails.ProcessGridKey
        Try
            Dim intIndex As Integer = grvwRejReasonMaster.GetFocusedDataSourceRowIndex()
            If pcSaveMode = "Add" Or pcSaveMode = "Change" Then
                Exit Sub
            End If
            ' Up and Down load the neighbouring row by data-source index; focused index 4 with
            ' Down loads row 5 and sets the navigator to 5. IsLastRow and IsFirstRow stop the move
            ' at either end.
            If e.KeyCode = Keys.Down Then
                If grvwRejReasonMaster.IsLastRow = False Then
                    ClickEvent(mdtbBranchMaster.Rows(intIndex + 1).Item(0))
                    dnFillDisplay.Position = intIndex + 1
                End If
            ElseIf e.KeyCode = Keys.Up Then
                Select Case True
                    Case grvwRejReasonMaster.IsFirstRow = False
                        ClickEvent(mdtbBranchMaster.Rows(intIndex - 1).Item(0))
                        dnFillDisplay.Position = intIndex - 1
                End Select
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the "mnEmail" action by passing the grid view and this form to FillGridViewData.
    ''' </summary>
    Private Sub criliti() Handles Me.ToolBarEmailClick
        FillGridViewData(grvwRejReasonMaster, Me, True, Nothing, Nothing, False,
                         False, False)
    End Sub

    Private Sub frmRejReasonMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When the form is maximised, the main form's logo and motto controls are sent to the
        ' back; other window states change nothing.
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
    ''' F1 in either box opens the help topic chosen by the sender's Name; other keys pass through
    ''' unchanged.
    ''' </summary>
    Private Sub FieldvalidationKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
  ctxtReasonDescription.KeyDown, ntxtReasonCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ctxtReasonDescription"
                        Help.ShowHelp(Me, Application.StartupPath + "\Help.chm", HelpNavigator.TopicId, "LDReasoinDescription.htm")
                    Case "ntxtReasonCode"
                        Help.ShowHelp(Me, Application.StartupPath + "\Help.chm", HelpNavigator.TopicId, "LDReasoinCode.htm")

                End Select
            End If
        Catch ex As Exception
            gb.Error(ex, Me)
        End Try
    End Sub
End Class
