' Maintains pledge-preference records (firm number, account ID, account name, preference) for the
' pledge kind chosen by nPledgeindex, which the form never assigns itself. Load builds the
' toolbar, fills the navigator table, the firm combo and the summary grid, then shows the
' navigator's current row through LD_FilterGrid. Toolbar clicks raise private events whose
' handlers add, edit, save, delete, browse, find, print or cancel, and pcSearchCriteria holds the
' current mode ("" while browsing), which gates grid navigation and account validation. Saves and
' deletes both go through LD_CallSetDMatPledge, and a successful call ends in LD_RefreshList,
' which reloads everything and repositions. The form closes only through the Cancel path, because
' FormClosing cancels until mbCloseForm is set. Option Compare Text makes every = comparison of
' strings here case-insensitive, including toolbar captions, mode strings and EncryptKey checks.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmPledgePreference
    Implements IMenuDetails
    ''' <summary>
    ''' Toolbar helper used to build and enable the bar; LD_Cancel sets it to Nothing just before
    ''' closing.
    ''' </summary>
    Private obj As New LDToolBar
    ''' <summary>
    ''' Rows behind the record navigator; a navigator position is used directly as a row index, and
    ''' columns 0 and 1 of that row are passed to LD_FilterGrid as its pcBOID and pcFirmNumber
    ''' arguments.
    ''' </summary>
    Private dtOrderQuantity As New DataTable
    Private objLDFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Close guard read by LD_FormClosing; only LD_Cancel sets it, after the user confirms.
    ''' </summary>
    Private mbCloseForm As Boolean
    ''' <summary>
    ''' These events are raised only by brMainMenu_ItemClick, and each is handled by exactly one
    ''' method of this form.
    ''' </summary>
    Private Event SaveRecord()
    Private Event NewRecord()
    Private Event EditRecord()
    Private Event DeleteRecord()
    Private Event CloseForm()
    Private Event BrowseRecord()
    Private Event PrintRecord()
    Private Event FindRecord()
    ''' <summary>
    ''' Pledge kind: 2 and 3 choose the permission key, captions and search lists, and
    ''' Fillfirmnumber_pledgee treats every value other than 2 like the NSDL case.
    ''' </summary>
    Public nPledgeindex As Integer
    ''' <summary>
    ''' One-shot flag: grvwFirmDetail_RowCellClick sets it so that the next LD_FilterGrid call keeps
    ''' the current firm grid, and LD_FilterGrid always clears it again.
    ''' </summary>
    Private pbServicecallStarted As Boolean = False
    ''' <summary>
    ''' Current mode: "" while browsing, or c_AddMode, c_EditMode or c_DeleteMode; it is sent to the
    ''' service as the channel value on save.
    ''' </summary>
    Private pcSearchCriteria As String
    ''' <summary>
    ''' Account ID that LD_RefreshList reopens after a save; it is left empty after a delete so that
    ''' the refresh falls back to the navigator position.
    ''' </summary>
    Private pcFilterBoid As String = ""
    ''' <summary>
    ''' Navigator position kept across the reload in LD_RefreshList.
    ''' </summary>
    Private pnPosition As Integer = 0
    Private pcForm As String = ""
    Private clsNSDLmaster As New clsNSDLmasterdetails

    Public Sub New()
        MyBase.New()

        ' The wait form is shown before the controls are built and is hidden again near the end of
        ' the Load handler.
        WaitForm.Instance(c_WaitFormLoad, Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Handles the New toolbar event. For index 2 or 3 it first checks the user's permission and
    ''' silently returns if it is refused, then clears the editors and switches to add mode.
    ''' </summary>
    Private Sub InturnRemoteMethodWaitStarting_pledgee() Handles Me.NewRecord
        Dim lcForm As String
        Dim lcformValue As String
        Try
            If nPledgeindex = 2 Then
                lcForm = "DMATPLEDGE"
                lcformValue = ""
                If LD_CheckPermissionToManuOrProcessOrFunction(lcForm, lcformValue) = False Then Exit Sub
            ElseIf nPledgeindex = 3 Then
                lcformValue = "DMATPLEDGE_CONFIRMATION"
                lcForm = ""
                If LD_CheckPermissionToManuOrProcessOrFunction(lcformValue, lcForm) = False Then Exit Sub
            End If
            objLDFunctions.LD_ClearControls(Me)
            objLDFunctions.LD_EnableChange(Me, True)
            pcSearchCriteria = c_AddMode
            obj.LD_EnableDisableToolBar(brMainMenu, c_EnableNew)
            ' Remove and Cancel are switched off after the toolbar helper runs, so add mode is
            ' left by saving or by Escape, which calls LD_RefreshList.
            For Each crtlItem In brMainMenu.Items
                If crtlItem.Caption = c_Remove Or crtlItem.Caption = c_Cancel Then
                    crtlItem.Enabled = False
                End If
            Next
            ' Clearing the firm grid and disabling the navigator stops a record from being loaded
            ' into the empty editors while a new one is being entered.
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ctxtBOName.Enabled = False
            ccboFirmnumber.Focus()

        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Load order matters: the navigator table must be filled before its current row can be shown
    ''' through LD_FilterGrid.
    ''' </summary>
    Private Sub frmPledgePreference_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        objLDFunctions.LD_DisableCloseButton(Me.Handle)
        Dim TextValue As String = ""
        Dim lcToolBar As ArrayList
        Dim lcToobarHeader As ArrayList
        Try
            Me.Top = 0
            Me.Left = 0
            lcToolBar = New ArrayList
            lcToobarHeader = New ArrayList
            With lcToolBar
                .Add(c_ToolNew)
                .Add(c_ToolEdit)
                .Add(c_ToolSave)
                .Add(c_ToolDelete)
                .Add(c_ToolFind)
                .Add(c_ToolBrowse)
                .Add(c_ToolPrint)
                .Add(c_ToolExit)
            End With

            obj.LD_ToolBar(Me, brMainMenu, BarMainMenu, lcToolBar)
            LD_FilldataDisplay()
            Fillfirmnumber_pledgee(ccboFirmnumber)
            FillgrvwPledgeDetails()
            ' Guard for an empty navigator table, where Rows(position) would throw; with rows
            ' present and position 0, row 0's first two columns are loaded.
            If dtOrderQuantity.Rows.Count > 0 Then
                LD_FilterGrid(dtOrderQuantity.Rows(dnFillDisplay.Position)(0).ToString, dtOrderQuantity.Rows(dnFillDisplay.Position)(1).ToString)
            End If

            objLDFunctions.LD_EnableChange(Me, False)
            ' Browse state: every toolbar item except Save is enabled.
            For Each crtlItem In brMainMenu.Items
                If crtlItem.Caption = c_Save Then
                    crtlItem.Enabled = False
                Else
                    crtlItem.Enabled = True
                End If
            Next

            objLDFunctions.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance(c_WaitFormLoad, Nothing) = False
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one record in two queries. Selector 1, filtered by the firm on the focused row of the
    ''' firm grid, fills the four editors from its first row. Selector 2 then refills the firm grid
    ''' for the account, unless pbServicecallStarted asked for the grid to be kept.
    ''' </summary>
    Private Sub LD_FilterGrid(ByVal pcBOID As String, ByVal pcFirmNumber As String)
        Try
            Dim lcSQl As String = ""
            Dim rstdataGrid As DataTable
            Dim lcStr As String = ""
            ' Taken from the focused firm-grid row and passed to the query as an Object, as it
            ' stands.
            Dim lcFilterCriteria As Object = grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, c_firm_no)
            lcSQl = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 1, nPledgeindex, pcBOID, pbServicecallStarted, lcFilterCriteria, EncryptKey)
            rstdataGrid = getDatatable(lcSQl, EncryptKey)
            If Not rstdataGrid Is Nothing Then
                If rstdataGrid.Rows.Count > 0 Then
                    ' Only the first returned row is used; if no rows come back, the editors keep
                    ' whatever they held before.
                    ccboFirmnumber.Text = rstdataGrid.Rows(0)(c_firm_number).ToString.Trim()
                    ctxtBOID.Text = rstdataGrid.Rows(0)(c_BenefactorAcc_number).ToString.Trim()
                    ctxtBOName.Text = rstdataGrid.Rows(0)(c_Benefit_Acc_Name).ToString.Trim()
                    ntxtPreference.Text = rstdataGrid.Rows(0)(c_Benefit_Preference).ToString.Trim()
                End If
            End If
            rstdataGrid = Nothing
            If pbServicecallStarted = False Then
                ' rstdataGrid is Nothing at this point, so the grid is emptied first and stays
                ' empty when selector 2 returns no rows.
                grConFirmDetail.DataSource = rstdataGrid
                lcSQl = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 2, nPledgeindex, pcBOID, False, "", EncryptKey)
                rstdataGrid = getDatatable(lcSQl, EncryptKey)
                If Not rstdataGrid Is Nothing Then
                    If rstdataGrid.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = rstdataGrid
                        grvwFirmDetail.OptionsBehavior.Editable = False
                        ' For every index except 1, the first column's caption is replaced by the
                        ' account heading.
                        If Not nPledgeindex = 1 Then
                            grvwFirmDetail.Columns(0).Caption = c_Bo_heading
                        End If
                    End If
                End If
            End If
            ' Resetting here makes the firm-grid suppression last for exactly one call.
            pbServicecallStarted = False
            rstdataGrid = Nothing
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the summary grid from selector 3, the same selector that Browse and Find use. When no
    ''' rows come back, the previous data source is left bound.
    ''' </summary>
    Private Sub FillgrvwPledgeDetails()
        Dim lcSQl As String = ""
        Dim rstdataGrid As DataTable
        Dim lcStr As String = ""
        lcSQl = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 3, nPledgeindex, "", False, "", EncryptKey)
        rstdataGrid = getDatatable(lcSQl, EncryptKey)
        If Not rstdataGrid Is Nothing Then
            If rstdataGrid.Rows.Count > 0 Then
                grconPledgeDetails.DataSource = rstdataGrid
                grvwPledgeDetails.OptionsBehavior.Editable = False
                FormatGridAndIncludeGroupAndSummary(grvwPledgeDetails)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the navigator table with selector 4's result and binds the navigator to its default
    ''' view, so the row order of that result defines the navigator positions.
    ''' </summary>
    Private Sub LD_FilldataDisplay()
        Try
            Dim lcStr As String = ""
            Dim lcSQl As String = ""
            lcSQl = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 4, nPledgeindex, "", False, "", EncryptKey)
            dtOrderQuantity = getDatatable(lcSQl, EncryptKey)
            dnFillDisplay.DataSource = dtOrderQuantity.DefaultView
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exposes the main-menu pledgee item through IMenuDetails; the same item is returned whatever
    ''' nPledgeindex holds.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnunsdlpledgeemaster
        End Get
    End Property
    ''' <summary>
    ''' Maps the clicked item's Name to the matching private event; the Cancel item raises
    ''' CloseForm, and names that match none of these do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = c_New Then
                RaiseEvent NewRecord()
            ElseIf e.Item.Name = c_Edit Then
                RaiseEvent EditRecord()
            ElseIf e.Item.Name = c_Delete Then
                RaiseEvent DeleteRecord()
            ElseIf e.Item.Name = c_Save Then
                RaiseEvent SaveRecord()
            ElseIf e.Item.Name = c_Find Then
                RaiseEvent FindRecord()
            ElseIf e.Item.Name = c_Browse Then
                RaiseEvent BrowseRecord()
            ElseIf e.Item.Name = c_Cancel Then
                RaiseEvent CloseForm()
            ElseIf e.Item.Name = c_Print Then
                RaiseEvent PrintRecord()
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels every close request, including the window's close box, until LD_Cancel has set
    ''' mbCloseForm.
    ''' </summary>
    Private Sub LD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mbCloseForm Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' On confirmation it sets the close flag before calling Close, so that LD_FormClosing lets the
    ''' form close. It also re-enables the main-menu items: the CDSL pledgee item for index 2 and
    ''' the NSDL item for every other index.
    ''' </summary>
    Private Sub LD_Cancel() Handles Me.CloseForm
        Try
            If XtraMessageBox.Show(c_CloseFormQst, c_QstHeader & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbCloseForm = True
                objLDFunctions = Nothing
                obj = Nothing
                dtOrderQuantity = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    If nPledgeindex = 2 Then
                        .mnucdslpledgeemaster.Enabled = True
                    Else
                        .mnunsdlpledgeemaster.Enabled = True
                    End If
                End With
                Me.Close()

            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the Edit toolbar event with the same permission check as New. It needs at least one
    ''' navigator row, and in edit mode the firm number, the navigator and the account name are
    ''' locked, so only the account ID and the preference can change.
    ''' </summary>
    Private Sub LD_New() Handles Me.EditRecord
        Try
            Dim lcform, lcformValue As String
            If nPledgeindex = 2 Then
                lcform = "DMATPLEDGE"
                lcformValue = ""
                If LD_CheckPermissionToManuOrProcessOrFunction(lcform, lcformValue) = False Then Exit Sub
            ElseIf nPledgeindex = 3 Then
                lcformValue = "DMATPLEDGE_Confirmation"
                lcform = ""
                If LD_CheckPermissionToManuOrProcessOrFunction(lcformValue, lcform) = False Then Exit Sub
            End If
            If dtOrderQuantity.Rows.Count > 0 Then
                pcSearchCriteria = c_EditMode
                objLDFunctions.LD_EnableChange(Me, True)
                obj.LD_EnableDisableToolBar(brMainMenu, c_Edit)
                For Each crtlItem In brMainMenu.Items
                    If crtlItem.Caption = c_Remove Or crtlItem.Caption = c_Cancel Then
                        crtlItem.Enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                ccboFirmnumber.Enabled = False
                ctxtBOName.Enabled = False
                ctxtBOID.Focus()
            Else
                XtraMessageBox.Show(c_norecord, c_InfoHeader & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Field checks run only in add mode; edit mode goes straight to the prompt. Yes saves, No
    ''' leaves the form in its current mode with the entries intact, and Cancel discards them
    ''' through LD_RefreshList.
    ''' </summary>
    Private Sub LD_Save() Handles Me.SaveRecord
        Try
            If pcSearchCriteria = c_AddMode Then
                ' Moving focus away from the account box can raise its Validating event, which
                ' looks up the account name before these checks run.
                ccboFirmnumber.Focus()
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show(c_pledge_pl_enter_fir, c_QstHeader & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If ctxtBOID.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(c_pledge_plsenter_boid, c_QstHeader & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                Else
                    If ntxtPreference.Text.ToString.Trim = "" Then
                        XtraMessageBox.Show(c_pledge_plsenter_perference, c_QstHeader & Me.Text, MessageBoxButtons.OK)
                        ccboFirmnumber.Focus()
                        Exit Sub
                    End If
                End If


            End If

            Dim lbSave As String
            lbSave = XtraMessageBox.Show(c_Saveqst, c_QstHeader & Me.Text, MessageBoxButtons.YesNoCancel)
            If lbSave = DialogResult.Yes Then
                LD_CallSetDMatPledge()
            ElseIf lbSave = DialogResult.No Then
                Exit Sub
            ElseIf lbSave = DialogResult.Cancel Then
                LD_RefreshList()
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the record as "name|value" entries: a fixed criteria entry first, then the mode as
    ''' channel, nPledgeindex as table ID, the firm (with a trailing pipe), the account ID, the name
    ''' and the preference. For a reply that starts with "40", the text from index 2 is shown and
    ''' the list is refreshed. For any other reply, the text from index 7 is shown and the mode is
    ''' left unchanged.
    ''' </summary>
    Private Sub LD_CallSetDMatPledge()
        Try
            WaitForm.Instance(c_WaitFormSave, Me) = True
            Dim lcData As New ArrayList
            Dim lcStr As String
            With lcData
                .Add(c_search_criteria_pledgee)
                .Add(c_Channel & "|" & pcSearchCriteria)
                .Add(c_Pledge_Table_ID & "|" & nPledgeindex)
                .Add(c_Firm_No_Pledge & "|" & ccboFirmnumber.Text.ToString.Trim & "|")
                .Add(c_BenefactorAcc_number & "|" & ctxtBOID.Text.ToString.Trim)
                .Add(c_Benefit_Acc_Name & "|" & ctxtBOName.Text.ToString.Trim)
                .Add(c_Benefit_Preference & "|" & ntxtPreference.Text.ToString.Trim)
            End With
            lcStr = CallMethodViaWebServiceGeneric(NAME_Of_SP.C_setNSDLPLEDGEPREFERENCE, lcData, cpLoginId, cpPassword, svrIgnoreValue(0), 1)
            WaitForm.Instance(c_WaitFormLoad, Nothing) = False
            If lcStr.Substring(0, 2) <> "40" Then
                XtraMessageBox.Show(lcStr.Substring(7), c_QstHeader & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcStr.Substring(2), c_QstHeader & Me.Text, MessageBoxButtons.OK)
                ' After a delete, pcFilterBoid stays empty, so the refresh shows the row at the
                ' navigator position; after an add or edit, it reopens the saved account.
                pcFilterBoid = ""
                If Not pcSearchCriteria = c_DeleteMode Then
                    pcFilterBoid = ctxtBOID.Text.ToString.ToString.Trim
                End If
                LD_RefreshList()
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns to browse mode and reloads the navigator table and the summary grid. It then shows
    ''' either pcFilterBoid's record or the navigator's current row.
    ''' </summary>
    Private Sub LD_RefreshList()
        Try
            pcSearchCriteria = ""
            objLDFunctions.LD_ClearControls(Me)
            objLDFunctions.LD_EnableChange(Me, False)
            For Each crtlItem In brMainMenu.Items
                If crtlItem.Caption = c_Save Then
                    crtlItem.Enabled = False
                Else
                    crtlItem.Enabled = True
                End If
            Next
            ' The position is read before LD_FilldataDisplay rebinds the navigator and written
            ' back afterwards, so the same row index is shown again.
            pnPosition = dnFillDisplay.Position
            LD_FilldataDisplay()
            FillgrvwPledgeDetails()
            dnFillDisplay.Position = pnPosition
            dnFillDisplay.Enabled = True
            ' pcFilterBoid is not cleared here, so later refreshes from Escape or a cancelled save
            ' reopen that same account until the next successful save changes it.
            If pcFilterBoid = "" Then
                If dtOrderQuantity.Rows.Count > 0 Then
                    LD_FilterGrid(dtOrderQuantity.Rows(dnFillDisplay.Position)(0).ToString, dtOrderQuantity.Rows(dnFillDisplay.Position)(1).ToString)
                End If
            Else
                LD_FilterGrid(pcFilterBoid, "")
            End If
            ccboFirmnumber.Visible = True


            grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F2 in the account box opens a search built from selector 5. The chosen result is split on
    ''' the tilde: part 0 becomes the account ID and part 1 the name, which is then locked.
    ''' </summary>
    Private Sub ctxtBOID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtBOID.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim lcForm As frmCommonSearch
                lcForm = New frmCommonSearch
                Dim pcField As String = ""
                pcField = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 5, nPledgeindex, "", False, "", EncryptKey)
                Dim arrCol() As String
                ' In client-DB mode, the string is decrypted and only the text before the first
                ' inverted-comma delimiter is kept; this drops the suffix that
                ' Fillfirmnumber_pledgee appends in the same mode before encrypting.
                If EncryptKey = c_ClientDB Then
                    pcField = CCMService.Common.CommonCryptoEngine.DecryptSql(pcField, c_DecryptKey)
                    arrCol = Split(pcField, c_DelimiterInvertedComma)
                    pcField = arrCol(0) & ""

                End If
                ' Cleared before the dialog opens, so no value from an earlier search carries
                ' over.
                pcSelectedValue = ""
                With lcForm

                    If nPledgeindex = 2 Then
                        .pcSearchFormCap = c_pledge_pledgepreference_cdsl

                    ElseIf nPledgeindex = 3 Then
                        .pcSearchFormCap = c_pledge_pledgepreference_nsdl
                    End If
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = pcField

                    .SearchFiledsList = c_refNo
                    .OrderBy = c_orderNetPosition
                End With
                lcForm.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim lcDialog As DialogResult = lcForm.ShowDialog(Me)
                If lcForm.pcSearchRetString <> "" Then
                    Dim strValue() As String = Split(lcForm.pcSearchRetString, c_DelimiterTilda)
                    ctxtBOID.Text = strValue(0).Trim
                    ctxtBOName.Text = strValue(1).Trim
                    ctxtBOName.Enabled = False
                End If
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the Delete toolbar event with the same permission check. An account ID must be on
    ''' screen; delete mode is then sent through LD_CallSetDMatPledge, and it stays set if the
    ''' service reports failure, because only a success refreshes.
    ''' </summary>
    Private Sub LD_delete() Handles Me.DeleteRecord
        Try
            Dim lcForm, lcformvalue As String
            If nPledgeindex = 2 Then
                lcForm = "DMATPLEDGE"
                lcformvalue = ""
                If LD_CheckPermissionToManuOrProcessOrFunction(lcForm, lcformvalue) = False Then Exit Sub
            ElseIf nPledgeindex = 3 Then
                lcformvalue = "DMATPLEDGE_CONFIRMATION"
                lcForm = ""
                If LD_CheckPermissionToManuOrProcessOrFunction(lcformvalue, lcForm) = False Then Exit Sub
            End If
            If Not ctxtBOID.Text.Trim = "" Then
                If XtraMessageBox.Show(c_deleteQst, c_QstHeader & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    pcSearchCriteria = c_DeleteMode
                    LD_CallSetDMatPledge()
                End If
            Else
                XtraMessageBox.Show(c_items_pleaseSelectDeleteItem, c_QstHeader & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a print preview of the summary grid only, not the editors or the firm grid.
    ''' </summary>
    Private Sub LD_Print() Handles Me.PrintRecord
        Try
            ShowGridPrintPreview(grvwPledgeDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target row from the current position: First gives 0, Last gives count - 1,
    ''' Next adds 1 and Previous subtracts 1. For example, position 3 with Next targets row 4, which
    ''' is loaded only when the table has at least 5 rows. Any other button reloads the current row.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim lcButtonType As Integer
            lcButtonType = dnFillDisplay.Position

            Select Case e.Button.ButtonType.ToString
                Case c_First
                    lcButtonType = 0
                Case c_last
                    lcButtonType = dtOrderQuantity.Rows.Count - 1
                Case c_next
                    lcButtonType = lcButtonType + 1
                Case c_previous
                    lcButtonType = lcButtonType - 1
            End Select
            If lcButtonType >= 0 And lcButtonType <= dtOrderQuantity.Rows.Count - 1 Then
                LD_FilterGrid(dtOrderQuantity.Rows(lcButtonType)(0).ToString, dtOrderQuantity.Rows(lcButtonType)(1).ToString)
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Outside add and edit mode, a key press on a data row (handle 0 or more) with a non-empty
    ''' account ID loads that account. The navigator is then moved to the same index as the grid row
    ''' handle, which keeps the two lists in step by index.
    ''' </summary>
    Private Sub grvwPledgeDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwPledgeDetails.KeyDown
        Try
            If Not pcSearchCriteria = c_AddMode And Not pcSearchCriteria = c_EditMode Then
                Dim lcGridRowvalue As Integer = grvwPledgeDetails.FocusedRowHandle
                If lcGridRowvalue >= 0 Then
                Else
                    Exit Sub
                End If
                If Not grvwPledgeDetails.GetRowCellValue(lcGridRowvalue, c_Bo_ID).ToString.Trim = "" Then
                    LD_FilterGrid(grvwPledgeDetails.GetRowCellValue(lcGridRowvalue, c_Bo_ID), grvwPledgeDetails.GetRowCellValue(lcGridRowvalue, c_Bo_heading))
                    dnFillDisplay.Position = lcGridRowvalue
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as the KeyDown handler above, for a mouse click on a cell.
    ''' </summary>
    Private Sub grvwPledgeDetails_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwPledgeDetails.RowCellClick
        Try
            If Not pcSearchCriteria = c_AddMode And Not pcSearchCriteria = c_EditMode Then
                Dim lcGridRowvalue As Integer = grvwPledgeDetails.FocusedRowHandle
                If lcGridRowvalue >= 0 Then
                Else
                    Exit Sub
                End If
                If Not grvwPledgeDetails.GetRowCellValue(lcGridRowvalue, c_Bo_ID).ToString.Trim = "" Then
                    LD_FilterGrid(grvwPledgeDetails.GetRowCellValue(lcGridRowvalue, c_Bo_ID), grvwPledgeDetails.GetRowCellValue(lcGridRowvalue, c_Bo_heading))
                    dnFillDisplay.Position = lcGridRowvalue
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Outside add and edit mode, it reloads the editors for the clicked firm and the account
    ''' already on screen. The flag set here keeps the firm grid's list as it is.
    ''' </summary>
    Private Sub grvwFirmDetail_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If pcSearchCriteria = c_AddMode Or pcSearchCriteria = c_EditMode Then
            Else
                pbServicecallStarted = True
                Dim ldOrderDate As String
                ldOrderDate = ctxtBOID.Text.ToString.Trim
                LD_FilterGrid(ldOrderDate, grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, c_firm_no))
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a browse list built from selector 3, as the summary grid is. The returned string is
    ''' split on "|": part 1 goes to LD_FilterGrid as the account and part 0 as the firm, and the
    ''' navigator then moves to the position the browse form reports.
    ''' </summary>
    Private Sub ccboFirmnumber_Browse() Handles Me.BrowseRecord
        Try
            Dim lcForm As New FrmCommonBrowse
            Dim lcQuery As String = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 3, nPledgeindex, "", False, "", EncryptKey)
            If nPledgeindex = 2 Then
                lcForm.pcBrowseInputString = c_Bo_Master_Search_BO_ID
            ElseIf nPledgeindex = 3 Then
                lcForm.pcBrowseInputString = c_Bo_Master_Search_BO_ID_NSDL
            End If
            With lcForm
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcQuery
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                Dim lcDialog As DialogResult = .ShowDialog(Me)
                If .pcBrowRetString = String.Empty Then Exit Sub
                Dim arrValue() As String = Split(lcForm.pcBrowRetString, "|")
                If arrValue.Count > 0 Then
                    LD_FilterGrid(arrValue(1), arrValue(0))
                End If
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a search built from selector 3, decrypted in client-DB mode the same way as the F2
    ''' search. Part 1 of the tilde-split result goes to LD_FilterGrid as the account and part 0 as
    ''' the firm.
    ''' </summary>
    Private Sub ctxtBOID_Find() Handles Me.FindRecord
        Try
            Dim lcForm As frmCommonSearch
            lcForm = New frmCommonSearch
            Dim pcField As String = ""
            pcField = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 3, nPledgeindex, "", False, "", EncryptKey)
            Dim arrCol() As String
            If EncryptKey = c_ClientDB Then
                pcField = CCMService.Common.CommonCryptoEngine.DecryptSql(pcField, c_DecryptKey)
                arrCol = Split(pcField, c_DelimiterInvertedComma)
                pcField = arrCol(0) & ""

            End If
            pcSelectedValue = ""
            With lcForm
                .pcSearchFormCap = c_pledge_benefit_accounts_details
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcField
                If nPledgeindex = 2 Then
                    .OrderBy = c_benefacc
                    .SearchFiledsList = c_3part_bono_master
                ElseIf nPledgeindex = 3 Then
                    .OrderBy = c_benefacc
                    .SearchFiledsList = c_3part_bono_master_nsdl
                End If

            End With
            lcForm.grvwSearch.OptionsView.ShowAutoFilterRow = True
            Dim lcDialog As DialogResult = lcForm.ShowDialog(Me)
            If lcForm.pcSearchRetString <> "" Then

                Dim lcValue() As String = Split(lcForm.pcSearchRetString, c_DelimiterTilda)
                LD_FilterGrid(lcValue(1).Trim, lcValue(0).Trim)
                dnFillDisplay.Position = lcForm.pnNetPosition
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only while a mode is set. An empty ID shows a message, while any other ID is looked up
    ''' through selector 6: an empty result clears the box as invalid, and any other result becomes
    ''' the account name.
    ''' </summary>
    Private Sub ctxtBOID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtBOID.Validating
        Try
            If pcSearchCriteria = "" Then
                Exit Sub

            Else
                If ctxtBOID.Text.ToString.Trim = "" Then
                    Dim lcValue As DialogResult = XtraMessageBox.Show(c_boidmissing, c_QstHeader & Me.Text)
                    ctxtBOID.Focus()
                Else
                    Dim lcstr As String = ""
                    lcstr = clsNSDLmaster.getNSDLPledgePreference(vmtclient, 6, nPledgeindex, ctxtBOID.Text.Trim, False, "", EncryptKey)
                    Dim lcOClasValidate As clsValidate
                    lcOClasValidate = New clsValidate
                    Dim lcStringVal As String = lcOClasValidate.GetRecord(lcstr, EncryptKey)
                    If lcStringVal = "" Then
                        Dim lcValue As DialogResult = XtraMessageBox.Show(c_pledge_invalid_boid, Me.Text)
                        ctxtBOID.Text = ""
                        ctxtBOID.Focus()
                    Else
                        ctxtBOName.Text = lcStringVal
                    End If
                End If

            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the combo items from the firm query for the pledge kind. In client-DB mode, an
    ''' inverted-comma delimiter and a random number are appended and the string is encrypted, with
    ''' debug logging before and after. Each row adds its firm number, and a DBNull value is added
    ''' as "".
    ''' </summary>
    Public Sub Fillfirmnumber_pledgee(ByVal ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit)
        Try

            ccboFirmnumber.Properties.Items.Clear()
            Dim dt As New DataTable
            Dim pcString As String = ""
            Dim pcSQL As String = ""
            If nPledgeindex = 2 Then
                pcSQL = c_CDSLPledgeFirm
                pcSQL = pcSQL & c_CDSLClientaccount
            Else
                pcSQL = c_NSDLPledgeFirm
                pcSQL = pcSQL & c_NSDLClientaccount
            End If
            If EncryptKey = c_ClientDB Then
                ' Rnd returns a value from 0 up to but not including 1; it lands after the
                ' delimiter, in the part that the decrypt branches elsewhere in this form drop.
                nOrderDate = Rnd()
                pcSQL = pcSQL & c_DelimiterInvertedComma & nOrderDate
                Logger.WriteLog(LogCategory.Debug, " PS - FB:- " & pcSQL)
                pcSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSQL, c_EncryptKey)
                Logger.WriteLog(LogCategory.Debug, " PS - TB:- " & pcSQL)
            End If
            dt = getDatatable(pcSQL, EncryptKey)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(dt.Rows(i)(c_FirmNo)), "", dt.Rows(i)(c_FirmNo)))
                    Next
                End If
            End If
            ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            WriteToTransLogfile(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, Escape discards unsaved entries in any mode by refreshing back to browse
    ''' mode.
    ''' </summary>
    Private Sub frmPledgePreference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show(c_LdCancel, c_InfoHeader & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    LD_RefreshList()
                End If
            End If
        Catch ex As Exception
            WriteToTransLogfile(ex, Me)
        End Try
    End Sub
End Class
