' Maintains courier master records in a DevExpress form. On load it builds the toolbar, fills a
' grid and a data navigator from one shared DataTable, and shows a courier's code and name in two
' text boxes. Toolbar clicks become private events, and their handlers check user rights, switch
' between browse mode and Add or Edit mode through pcTypeUsage, and send changes through gDBQuery.
' After a save the table is reloaded and rebound, so LoadGrid must run before ManageControls.
' Option Compare Text makes every string comparison here, including captions and menu names,
' ignore case.
Option Compare Text
Imports DevExpress.XtraEditors

#Region "Class frmCourierMaster"
''' <summary>
''' Implements IMenuDetails so the main menu can reach this form's menu entry through the Menu
''' property.
''' </summary>
Public Class frmCourierMaster
    Implements IMenuDetails

#Region "Variable Declaration"
    Dim toolbar As New LDToolBar
    ''' <summary>
    ''' Holds the rows behind both the grid and the navigator. LoadGrid replaces this object, so the
    ''' navigator keeps the old table until ManageControls binds it again.
    ''' </summary>
    Dim dtCourierMAst As New DataTable
    Dim LDFuncCom As New LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode: "Add", "Edit", "Save", "Delete" or empty. The grid click and grid
    ''' key handlers ignore row changes while it is "Add" or "Edit", so typed values are not
    ''' overwritten.
    ''' </summary>
    Dim pcTypeUsage As String
    ''' <summary>
    ''' Set to True only in ExitClick, just before the form closes itself.
    ''' </summary>
    Dim _bIsClosing As Boolean
#Region "Enum"
    ''' <summary>
    ''' Saves the navigator position across ManageControls, which rebinds the navigator and may move
    ''' its position.
    ''' </summary>
    Dim rowPosition As Integer = 0
#End Region
#End Region
    Private objclsother As New TORVEDOR.clsMasterother

    ''' <summary>
    ''' The toolbar raises these events only from inside the form (menu clicks and the Escape key).
    ''' Each one is handled by exactly one method through its Handles clause.
    ''' </summary>
    Private Event AddClicked()
    Private Event EditClicked()
    Private Event SubmitClicked()
    Private Event CancelClicked()
    Private Event DeleteClicked()
    Private Event QueryEditorClicked()
    Private Event AlterGridClicked()
    Private Event ExitClicked()

    Public Sub New()
        ' The wait form shows before the designer controls are built. It is hidden at the end of
        ' the Try block in the Load handler.
        WaitForm.Instance("Please Wait...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' common function to Enabling and disabling menu buttons of Courier Master
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmchildformevents(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Enabling and disabling menu buttons of Courier Master
        If _bIsClosing = False Then
            ' Unless ExitClick has marked the form as closing, Close is requested again from
            ' inside the closing event. In both cases Menufunctions runs afterwards.
            Me.Close()
        End If
        Menufunctions()
    End Sub
    Private Sub frmCourierMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Common Methods called on load
        LDFuncCom.LD_DisableCloseButton(Me.Handle)
        ' Pins the form to the top-left corner of its container.
        Me.Top = 0
        Me.Left = 0

        Try
            ' Names of the toolbar items passed to LD_ToolBar with the bar manager and Bar1. The
            ' menu click handler dispatches on these same names.
            Dim alToolbarMenu As New ArrayList
            Dim strToolbarNames As String = ""
            With alToolbarMenu
                .Add("mnuQueryEditor")
                .Add("mnuAdd")
                .Add("mnuEdit")
                .Add("mnuDelete")
                .Add("mnuCancel")
                .Add("mnuSubmit")
                .Add("mnuExit")
            End With
            ' The toolbar must exist before the loop below, which walks brMainMenu.Items to set
            ' each item's enabled state.
            toolbar.LD_ToolBar(Me, brMainMenu, Bar1, alToolbarMenu)

            ManageControls()
            If dtCourierMAst.Rows.Count > 0 Then
                GetDataToTextBox(dtCourierMAst.Rows(0).Item(0).ToString)
            End If
            LDFuncCom.LD_EnableChange(Me, False)
            ' Browse mode: Submit is disabled and every other item is enabled. Each caption is
            ' also copied into the item's Tag.
            For Each rMenuItem In brMainMenu.Items
                If rMenuItem.Caption = "Submit" Then
                    rMenuItem.Enabled = False
                Else
                    rMenuItem.Enabled = True
                End If
                rMenuItem.Tag = rMenuItem.Caption
            Next

            ' LoadGrid replaces the table, so ManageControls runs again to point the navigator at
            ' the new rows. The boxes then show the first grid row. If that cell value is Nothing,
            ' GetDataToTextBox returns without changing the boxes.
            LoadGrid()
            ManageControls()
            GetDataToTextBox(grvwCourierMast.GetRowCellValue(0, "CourierCode"))

            WaitForm.Instance("Please Wait...", Nothing) = False
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub


    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        'on Click of each menu button the corresponding function to perform certain actions are called
        Try
            ' Dispatch is by item name. A name not listed here does nothing.
            Select Case e.Item.Name
                Case "mnuAdd"
                    RaiseEvent AddClicked()
                Case "mnuEdit"
                    RaiseEvent EditClicked()
                Case "mnuSubmit"
                    RaiseEvent SubmitClicked()
                Case "mnuCancel"
                    RaiseEvent CancelClicked()
                Case "mnuDelete"
                    RaiseEvent DeleteClicked()
                Case "mnuQueryEditor"
                    RaiseEvent QueryEditorClicked()
                Case "mnuAlterGrid"
                    RaiseEvent AlterGridClicked()
                Case "mnuExit"
                    RaiseEvent ExitClicked()
            End Select
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    Private Sub ManageControls()
        ' try catch block to Bind data to Datanavigator 
        Try
            ' Binds the navigator to whatever table dtCourierMAst currently holds. Callers run
            ' this after each LoadGrid.
            dnFillDisplay.DataSource = dtCourierMAst
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    'This function is used to create a database object and set it to Table
    ''' <summary>
    ''' This function is used to create a database object and set it to Table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadGrid()
        Try
            ' getCourierMaster is given an empty code here to get the full list. GetDataToTextBox
            ' passes a single code instead. gFillData then turns the returned text into the table.
            dtCourierMAst = Nothing
            Dim pcRowVerified As String = ""
            Dim pcResult As String = objclsother.getCourierMaster(GlBranch, 1, "", GlUserCode)
            dtCourierMAst = gFillData(pcResult, GlConnection, GlConnectionString, datacolSort(0), pcRowVerified, GlUserCode)
            ' The grid shows the table's DefaultView, so the grid and the navigator share the same
            ' rows.
            grconCourierMast.DataSource = dtCourierMAst.DefaultView
            If dtCourierMAst.Rows.Count > 0 Then
                With grvwCourierMast
                    .OptionsView.ColumnAutoWidth = False
                    ' Fixed widths for the code column and the name column. Auto width is turned
                    ' off so these widths hold.
                    .Columns(0).Width = 100
                    .Columns(1).Width = 450
                    .OptionsBehavior.Editable = False
                End With
                Dim str As String = ""
                ' Two captions are split from this text and applied in column order. Example:
                ' "Courier Code,Courier Name" gives "Courier Code" for column 0 and "Courier Name"
                ' for column 1.
                str = str & "Courier Code," & "Courier Name"
                Dim strArray() As String
                strArray = Split(str, ",")
                ' A warning is shown when the table does not have exactly two columns.
                If Not strArray.Count = dtCourierMAst.Columns.Count Then
                    Dim dsh As DialogResult = XtraMessageBox.Show("Corresponding Structure in DB not exist")
                End If
                For i = 0 To dtCourierMAst.Columns.Count - 1
                    dtCourierMAst.Columns(i).Caption = strArray(i)
                Next
                gGridWidthColAlign(grvwCourierMast)
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    'Get the data from the Database and bind to textbox and combobox
    ''' <summary>
    ''' Get the data from the Database and bind to textbox and combobox(Shows the data in textboxes and comboboxes of specific record in the grid which is selected by the user)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetDataToTextBox(ByVal strSchlCode As String)
        Try
            Dim pcRowVerified As String = ""
            Dim pcResult As String = ""
            ' In Visual Basic an empty string also equals Nothing, so both a blank code and a
            ' missing code leave the boxes unchanged.
            If strSchlCode = Nothing Then
                Exit Sub
            End If
            ' The database is queried again for this one code. Every grid, navigator and browse
            ' selection therefore shows current values rather than the grid's cached row.
            pcResult = objclsother.getCourierMaster(GlBranch, 1, strSchlCode, GlUserCode)
            Dim dtScheduleData As DataTable = gFillData(pcResult, GlConnection, GlConnectionString, datacolSort(0), pcRowVerified, GlUserCode)


            If dtScheduleData Is Nothing Then
                Exit Sub
            Else
                If dtScheduleData.Rows.Count() = 0 Then Exit Sub
                ' Only the first returned row is used. The name is trimmed, but the code is shown
                ' as stored.
                ctxtCourierCode.Text = dtScheduleData.Rows(0)("CourierCode")
                ctxtCourierName.Text = Trim(dtScheduleData.Rows(0)("CourierName").ToString)
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    'This function is called when Add Button is clicked and the control are made empty
    ''' <summary>
    ''' This function is called when Add Button is clicked and the control are made empty
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddClick() Handles Me.AddClicked
        Dim mcIdentifier As String = "frmCourierMaster_Add"
        Dim mcProcess As String = "Add Courier"
        ' Every action below runs only when CheckUserRights allows this identifier. When it is
        ' refused, this method does nothing further.
        Dim dbfAllowed As Boolean = CheckUserRights(mcIdentifier, mcProcess)

        If dbfAllowed = True Then
            Try
                'Common method called to clear the controls
                LDFuncCom.LD_ClearControls(Me)
                pcTypeUsage = "Add"
                LDFuncCom.LD_EnableChange(Me, True)
                ' The whole toolbar is disabled first, and then Submit and Cancel are enabled
                ' again by caption.
                toolbar.LD_EnableDisableToolBar(brMainMenu, False)
                For Each rMenuItem In brMainMenu.Items
                    If (rMenuItem.Caption = "Submit") Or (rMenuItem.Caption = "Cancel") Then
                        rMenuItem.Enabled = True
                    End If
                Next

            Catch ex As Exception
                LD_WriteLogError(ex, Me)
            End Try
            ' Runs after the Try block, so focus moves to the code box even if enabling failed.
            ctxtCourierCode.Focus()
        End If
    End Sub
    Private Sub EditClick() Handles Me.EditClicked
        Dim mcIdentifier As String = "frmCourierMaster_Edit"
        Dim mcProcess As String = "Edit Courier"
        Dim dbfAllowed As Boolean = CheckUserRights(mcIdentifier, mcProcess)
        If dbfAllowed = True Then
            Try
                ' Edit needs at least one loaded row. Unlike Add, the boxes are not cleared, so
                ' the shown record is what gets edited.
                If dtCourierMAst.Rows.Count > 0 Then
                    pcTypeUsage = "Edit"
                    LDFuncCom.LD_EnableChange(Me, True)
                    ' The same toolbar pattern as Add: everything off, then Submit and Cancel back
                    ' on by caption.
                    toolbar.LD_EnableDisableToolBar(brMainMenu, False)
                    For Each rMenuItem In brMainMenu.Items
                        If (rMenuItem.Caption = "Submit") Or (rMenuItem.Caption = "Cancel") Then
                            rMenuItem.Enabled = True
                        End If
                    Next


                Else
                    Dim dsh As DialogResult = XtraMessageBox.Show("No data to edit", "Nova" & Text, MessageBoxButtons.OK)
                End If
            Catch ex As Exception
                LD_WriteLogError(ex, Me)
            End Try
        End If
    End Sub
    'Clcik event of a Submit Button
    ''' <summary>
    '''To perform the function in Submit click
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SubmitClick() Handles Me.SubmitClicked
        Dim mcIdentifier As String = "frmCourierMaster_Submit"
        Dim mcProcess As String
        mcProcess = "Courier Master"
        Dim dbfAllowed As Boolean = CheckUserRights(mcIdentifier, mcProcess)

        If dbfAllowed = True Then
            Try
                ' A blank or whitespace-only code stops the save with a message, before any
                ' confirmation is asked.
                If ctxtCourierCode.Text.Trim <> "" Then
                    If XtraMessageBox.Show("Do you want to save?", "Nova", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        pcTypeUsage = "Save"
                        ' The list holds an empty first entry followed by three name=value pairs.
                        ' gDBQuery receives it together with the table name "CourierMaster".
                        Dim lstString As New ArrayList
                        WaitForm.Instance("Please Wait...", Me) = True
                        With lstString
                            .Add("")
                            .Add("CourierCode=" & pcTypeUsage)
                            .Add("CourierName=" & ctxtCourierCode.Text)
                            .Add("Description=" & ctxtCourierName.Text)
                        End With
                        WaitForm.Instance("Please Wait...", Nothing) = False

                        ' The result starts with "1," on success, and the text after the first two
                        ' characters is the message to show. Example: "1,Record saved" shows
                        ' "Record saved" and refreshes the form; any other prefix shows the
                        ' message and stops.
                        Dim pcUpdateString As String = gDBQuery("CourierMaster", lstString, GlConnection, GlConnectionString, datacolSort(0)(0), 1)
                        If Not pcUpdateString.Substring(0, 2) = "1," Then
                            Dim rlyD As DialogResult = XtraMessageBox.Show(Trim(pcUpdateString.Substring(2)), "Courier Master", MessageBoxButtons.OK)
                            Exit Sub
                        Else

                            Dim rly As DialogResult = XtraMessageBox.Show(Trim(pcUpdateString.Substring(2)), "Courier Master", MessageBoxButtons.OK)
                            lstString.Clear()
                            ' Refresh order: reload the table, rebind the navigator, return to
                            ' browse mode, then show the first row.
                            LoadGrid()
                            ManageControls()
                            toolbar.LD_EnableDisableToolBar(brMainMenu, True)
                            LDFuncCom.LD_ClearControls(Me)
                            LDFuncCom.LD_EnableChange(Me, False)
                            ' The row count is converted to Boolean, so any non-zero count shows
                            ' row 0.
                            If dtCourierMAst.Rows.Count Then
                                GetDataToTextBox(dtCourierMAst.Rows(0).Item(0))
                            End If
                            dnFillDisplay.Enabled = True
                        End If
                    End If
                Else
                    XtraMessageBox.Show("Courier Code cannot be empty.", "Nova", MessageBoxButtons.OK)
                End If

            Catch ex As Exception
                LD_WriteLogError(ex, Me)
            End Try
        End If
    End Sub
    Private Sub Cancel() Handles Me.CancelClicked
        'Asks whether to save the changes, keep editing or discard them
        Dim pcAnswer As String
        Try
            ' Both the code and the name must be filled before the Quit prompt appears. Otherwise
            ' the empty box gets focus and nothing else happens.
            If ctxtCourierCode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please enter the Courier Code.", Text, MessageBoxButtons.OK)
                ctxtCourierCode.Focus()
                Exit Sub
            End If
            If ctxtCourierName.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please enter the Courier Name.", Text, MessageBoxButtons.OK)
                ctxtCourierName.Focus()
                Exit Sub
            End If
            ' The wait form stays up during the prompt, and each of the three answers hides it.
            WaitForm.Instance("Saving...", Me) = True
            ' The DialogResult is stored as text, and the comparisons below convert it back to a
            ' number, so Yes, No and Cancel still match.
            pcAnswer = XtraMessageBox.Show("Do you want to Quit?", "Courier Master", MessageBoxButtons.YesNoCancel)
            ' Yes saves the typed values the same way SubmitClick does, then refreshes the form.
            If pcAnswer = DialogResult.Yes Then
                Dim lstString As New ArrayList
                With lstString
                    .Add("")
                    .Add("CourierCode=" & pcTypeUsage)
                    .Add("CourierName=" & ctxtCourierCode.Text)
                    .Add("Description=" & ctxtCourierName.Text)
                End With
                WaitForm.Instance("Please Wait...", Nothing) = False

                Dim pcUpdateString As String = gDBQuery("CourierMaster", lstString, GlConnection, GlConnectionString, datacolSort(0)(0), 1)
                If Not pcUpdateString.Substring(0, 2) = "1," Then
                    Dim rlyD As DialogResult = XtraMessageBox.Show(Trim(pcUpdateString.Substring(2)), "Courier Master", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim rly As DialogResult = XtraMessageBox.Show(pcUpdateString.Substring(2), "Courier Master", MessageBoxButtons.OK)
                    lstString.Clear()
                    LoadGrid()
                    ' The position is read after the reload but before the navigator is rebound,
                    ' then put back. The record typed in the code box is shown again.
                    rowPosition = dnFillDisplay.Position
                    ManageControls()
                    dnFillDisplay.Position = rowPosition
                    GetDataToTextBox(ctxtCourierCode.Text)
                    toolbar.LD_EnableDisableToolBar(brMainMenu, True)
                    LDFuncCom.LD_EnableChange(Me, False)
                    dnFillDisplay.Enabled = True

                    pcTypeUsage = ""
                End If
            ElseIf pcAnswer = DialogResult.No Then
                WaitForm.Instance("Please Wait...", Nothing) = False
                LDFuncCom.LD_EnableChange(Me, True)
                ' The pending Add or Edit is kept; only an Add may change the key field.
                ctxtCourierCode.Enabled = (pcTypeUsage = "Add")

            ElseIf pcAnswer = DialogResult.Cancel Then
                ' Cancel drops the pending change and restores the toolbar the same way Load does.
                ' It reloads the table and shows the first row, or empty boxes when no rows are
                ' left.
                WaitForm.Instance("Please Wait...", Nothing) = False
                pcTypeUsage = ""
                LDFuncCom.LD_EnableChange(Me, False)
                For Each rMenuItem In brMainMenu.Items
                    If rMenuItem.Caption = "Submit" Then
                        rMenuItem.Enabled = False
                    Else
                        rMenuItem.Enabled = True
                    End If
                Next
                LoadGrid()
                rowPosition = dnFillDisplay.Position
                ManageControls()
                dnFillDisplay.Position = rowPosition
                If dtCourierMAst.Rows.Count Then
                    GetDataToTextBox(dtCourierMAst.Rows(0).Item(0))
                Else
                    LDFuncCom.LD_ClearControls(Me)
                End If
                dnFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, this handler clears the boxes, leaves edit mode and restores the browse
    ''' toolbar. It then shows the first row of the table already loaded; the table is not reloaded
    ''' here.
    ''' </summary>
    Private Sub DeleteClick() Handles Me.DeleteClicked
        'Delete Button click event to a record in Courier Master
        Try
            If XtraMessageBox.Show("Do You want to Delete?", "Nova" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                pcTypeUsage = "Delete"
                LDFuncCom.LD_ClearControls(Me)
                LDFuncCom.LD_EnableChange(Me, False)
                For Each rMenuItem In brMainMenu.Items
                    If rMenuItem.Caption = "Submit" Then
                        rMenuItem.Enabled = False
                    Else
                        rMenuItem.Enabled = True
                    End If
                Next
                ' The navigator position is kept across the rebind in ManageControls.
                rowPosition = dnFillDisplay.Position
                ManageControls()
                dnFillDisplay.Position = rowPosition
                If dtCourierMAst.Rows.Count > 0 Then
                    dnFillDisplay.Enabled = True
                    GetDataToTextBox(dtCourierMAst.Rows(0).Item(0).ToString)
                End If
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    Private Sub BackEndEditor() Handles Me.QueryEditorClicked
        'Opens the common browse window to look up a courier
        Try
            ' The browse window opens only when the code box is not blank.
            If Not ctxtCourierCode.Text.Trim = "" Then
                Dim fc_frmCommonBrowse As New FrmCommonBrowse
                ' The same full-list query used by LoadGrid is handed to the browse form. Matching
                ' is by the start of CourierCode.
                Dim qstr As String = objclsother.getCourierMaster(GlBranch, 1, "", GlUserCode)

                With fc_frmCommonBrowse
                    .pcBrowFormCap = "Courier List"
                    .Width = Me.Width
                    .grvwBrowse.OptionsView.ColumnAutoWidth = True
                    .pcBrowQuery = qstr
                    .pcBrowseInputString = "CourierCode"
                    .pcBrowseoption = "StartWith"
                    Dim dbresult As DialogResult = .ShowDialog(Me)
                    ' An empty return string means no choice was made, and the form is left
                    ' unchanged.
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If

                    GetDataToTextBox(fc_frmCommonBrowse.pcBrowRetString)
                    ' The position returned by the browse form moves both the navigator and the
                    ' grid focus to the chosen courier.
                    dnFillDisplay.Position = .pnNetPosition
                    grvwCourierMast.FocusedRowHandle = .pnNetPosition
                End With
            Else
                Dim dsh As DialogResult = XtraMessageBox.Show("Code is Empty", "Nova", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    Private Sub ExitClick() Handles Me.ExitClicked
        'Closing Form (Exit Button click Event)
        Try
            ' After confirmation, the closing flag is set first, so the FormClosing handler does
            ' not call Close again.
            If XtraMessageBox.Show("Do You Want to close?", "Nova" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                _bIsClosing = True
                ' The form's helper objects and its table are dropped before the form is disposed.
                LDFuncCom = Nothing
                toolbar = Nothing
                dtCourierMAst = Nothing
                ' Menu entries in the main menu are enabled again once this form goes away.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuCouriermast.Enabled = True
                End With
                ' Dispose runs before Close.
                Me.Dispose(True)
                Me.Close()
            End If

        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub

    Private Sub grvwCourierMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwCourierMast.KeyDown
        'Grid Key Down Event
        Try
            ' While adding or editing, moving through the grid does not replace the typed values.
            If pcTypeUsage = "Add" Or pcTypeUsage = "Edit" Then
                Exit Sub
            End If
            If dtCourierMAst.Rows.Count > 0 Then
                Dim lnPos As Integer
                lnPos = grvwCourierMast.FocusedRowHandle
                ' The focused row's code is looked up again. The row handle is also used as the
                ' navigator position.
                GetDataToTextBox(grvwCourierMast.GetRowCellValue(lnPos, "CourierCode"))
                dnFillDisplay.Position = lnPos
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub

    Private Sub grvwCourierMast_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwCourierMast.RowCellClick
        'On Clcik of each row(record) the data in the textbox and combobox are shown 
        Try
            If pcTypeUsage = "Add" Or pcTypeUsage = "Edit" Then Exit Sub
            If dtCourierMAst.Rows.Count > 0 Then
                Dim lnPos As Integer
                lnPos = grvwCourierMast.FocusedRowHandle
                ' Same lookup as the grid key handler, triggered by a mouse click on a cell.
                GetDataToTextBox(grvwCourierMast.GetRowCellValue(lnPos, "CourierCode"))
                dnFillDisplay.Position = lnPos
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Navigation button click is used to move to next record which is selected by the user
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        'Navigator button clcik event
        Try
            ' Multi-selection is switched off when navigating. A click on the grid control
            ' switches it back on.
            grvwCourierMast.OptionsSelection.MultiSelect = False
            ' Works from the current position. Example: with 5 rows at position 4, Next gives 5,
            ' which falls outside 0 to 4, so nothing changes. Button types not listed keep the
            ' current index.
            Dim lnRecIndex As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnRecIndex = 0
                Case "Next"
                    lnRecIndex = lnRecIndex + 1
                Case "Prev"
                    lnRecIndex = lnRecIndex - 1
                Case "Last"
                    lnRecIndex = dtCourierMAst.Rows.Count - 1
            End Select
            If lnRecIndex >= 0 And lnRecIndex <= dtCourierMAst.Rows.Count - 1 Then
                ' Navigation is audited only when the new index is in range.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuCouriermast)
                ' The record is taken from the table row at that index and looked up again, and
                ' the grid focus follows it.
                GetDataToTextBox(dtCourierMAst.Rows(lnRecIndex).Item(0).ToString)
                grvwCourierMast.FocusedRowHandle = lnRecIndex
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub

    Private Sub frmCourierMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Key down events
        Try
            ' Escape raises the same event as the Delete button, but only while adding or editing.
            If e.KeyCode = Keys.Escape Then
                If pcTypeUsage = "Add" Or pcTypeUsage = "Edit" Then
                    RaiseEvent DeleteClicked()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\help file\Help.chm", HelpNavigator.TopicId, "Ledger_Master")
            ElseIf e.KeyCode = Keys.P Then
                ' The P and N keys press the navigator's Prev and Next buttons, which runs the
                ' navigator ButtonClick handler.
                dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
    'Form Resize Event
    Private Sub frmCourierMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Windows States Event
        Try
            ' When the form is maximized, logo and label controls on the main menu are sent behind
            ' other controls.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or _
                          Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try

    End Sub

    Private Sub grconCourierMast_Click(sender As Object, e As EventArgs) Handles grconCourierMast.Click
        ' Turned back off by the navigator ButtonClick handler.
        grvwCourierMast.OptionsSelection.MultiSelect = True
    End Sub

    Private Sub AlterGrid() Handles Me.AlterGridClicked
        Try
            ' Passes the grid and this form to LD_AlterGrid.
            LD_AlterGrid(grvwCourierMast, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both boxes. It picks the help topic by the sender's Tag, so each box's
    ''' Tag must hold its own control name.
    ''' </summary>
    Private Sub ctxtCourierCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtCourierName.KeyDown, ctxtCourierCode.KeyDown
        'Opens the help topic of the field
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Tag()
                    Case "ctxtCourierCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\help file\Help.chm", HelpNavigator.TopicId, "GR_Code")
                    Case "ctxtCourierName"
                        Help.ShowHelp(Me, Application.StartupPath & "\help file\Help.chm", HelpNavigator.TopicId, "Rack_Code")
                End Select
            End If
        Catch ex As Exception
            LD_WriteLogError(ex, Me)
        End Try
    End Sub
#Region "IMenudetails"
    ''' <summary>
    ''' Shadows hides the Form's own Menu property. The property returns this form's entry from the
    ''' main menu.
    ''' </summary>
    Public Shadows ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        'Read Menu Property
        Get
            Return frmMenu.mnuCouriermast
        End Get
    End Property
#End Region

End Class
#End Region
