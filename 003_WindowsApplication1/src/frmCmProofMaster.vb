' Maintains document proof master records through a toolbar-driven form in which a navigator, a
' grid and the edit controls all show rows of one shared table, dtDesc. fillDisplay and FillGrid
' load that table from queries built by data.GetDocumentProofMaster. Toolbar clicks raise private
' events, and their handlers add, edit, save, delete, browse, search, print or close. Saves and
' deletes go through dbo.LDExecuteProcedure, whose reply is read as a two-character status
' followed by the message shown to the user. After each change the code calls fillDisplay before
' FillGrid and then loads a row with FilltextBoxes, which copies one queried record into the
' controls. Option Compare Text makes the =, <> and Select Case string tests here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid

Partial Public Class frmCmProofMaster
    Implements IMenuDetails


#Region "Events Declaration"
    ''' <summary>
    ''' These events are raised only from inside this form, by brMainMenu_ItemClick and the form's
    ''' KeyDown handler. Each is handled through a Handles clause on a UserDefinedFunction_ method,
    ''' so raising an event runs its handler on the spot.
    ''' </summary>
    Private Event UserDefinedEvent_SAVE()
    Private Event UserDefinedEvent_DELETE()
    Private Event UserDefinedEvent_NEW()
    Private Event UserDefinedEvent_CANCEL()
    Private Event UserDefinedEvent_Verify()
    Private Event UserDefinedEvent_Browse()
    Private Event UserDefinedEvent_Exit()
    Private Event UserDefinedEvent_Search()
    Private Event UserDefinedEvent_Print()
#End Region

#Region "General Variables and Objects Creation"
    Dim oToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the master list. Column 0 of each row is the code that FilltextBoxes looks up, and row
    ''' indexes from the navigator and the grid are used directly as indexes into this table.
    ''' </summary>
    Dim dtDesc As New DataTable
    Dim oCommonfn As New LDcommonFunctions
    ''' <summary>
    ''' Set to "A" by UserDefinedFunction_New while a record is being added. The keyboard,
    ''' grid-click and validation handlers test it to decide whether they act.
    ''' </summary>
    Dim sScreenMode As String
    ''' <summary>
    ''' Stays False until the user confirms Exit, so FormClosing cancels every other attempt to
    ''' close the form.
    ''' </summary>
    Dim bCloseStatus As Boolean
    ''' <summary>
    ''' Builds the SQL text for every query on this form. Its second argument picks the query: 1 for
    ''' the list, a single record and the code check, 2 for search, and 3 for the lookup's item
    ''' list.
    ''' </summary>
    Dim data As New TORVEDOR.clsMasterother
#End Region

#Region "Form Load Related events"

    Public Sub New()
        MyBase.New()
        ' Shows the wait panel before the controls exist. The Load handler hides it again as its
        ' last step.
        WaitForm.Instance.ShowModalPanelWithoutCloseButton(Me)
        ''This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmCmProofMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing only goes ahead after UserDefinedFunction_Exit sets bCloseStatus. The
            ' window's close button is also disabled during Load.
            If bCloseStatus = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub frmCmProofMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            oCommonfn.LD_DisableCloseButton(Me.Handle)
            ' The listed buttons are passed to LD_ToolBar as the ones to disable when the toolbar
            ' is set up.
            Dim itmTobeDisabledArrayList As New ArrayList
            Dim itmTobeEnabledArrayList As New ArrayList
            With itmTobeDisabledArrayList
                .Add(ButtonConstants.NewButton)
                .Add(ButtonConstants.DeleteButton)
                .Add(ButtonConstants.CancelButton)
                .Add(ButtonConstants.PrintButton)
                .Add(ButtonConstants.Save)
                .Add(ButtonConstants.Edit)
                .Add(ButtonConstants.Verify)
                .Add(ButtonConstants.Search)
            End With

            oToolBar.LD_ToolBar(Me, Me.brMainMenu, BarMainMenu, itmTobeDisabledArrayList)

            ' fillDisplay must run first, because FillGrid only queries again and binds the grid
            ' when dtDesc already has rows.
            fillDisplay()
            FillGrid()

            ' With data present, the first row's code is loaded. With an empty table, the controls
            ' are cleared and locked.
            If dtDesc.Rows.Count <> 0 Then
                FilltextBoxes(dtDesc.Rows(0).Item(0).ToString)
            Else
                oCommonfn.LD_ClearControls(Me)
                oCommonfn.LD_EnableChange(Me, False)
            End If

            ' Browse mode hides the items tagged New and shows all others. Each caption is set to
            ' its tag, so the tag text is what the user sees.
            For Each dockbtns In brMainMenu.Items
                If dockbtns.Tag = "New" Then
                    dockbtns.Visible = False
                Else
                    dockbtns.Visible = True
                End If
                dockbtns.Caption = dockbtns.tag
            Next
            ' Gives the combo a selection so the Substring(0, 1) calls in Save and Delete have a
            ' character to take. This runs after FilltextBoxes, so it only applies when no type
            ' was loaded.
            If cmbKRAEntity.SelectedIndex < 0 Then cmbKRAEntity.SelectedIndex = 0
            WaitForm.Instance.ShowModalPanelWithoutCloseButton(Me, False)

        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub frmCmProofMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' While the first test holds, Escape raises the cancel event. Otherwise P and N click
            ' the navigator's Prev and Next buttons, which go through dnFillDisplay_ButtonClick.
            If sScreenMode = "A" Or sScreenMode = "" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent UserDefinedEvent_CANCEL()
                End If
            ElseIf e.KeyCode = Keys.P Then
                dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub frmCmProofMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' On maximize, four of frmMenu's controls are sent to the back of that form.
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

#End Region

#Region "Toolbar Event Handlers"

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The first branch whose name matches wins. The item named New raises the save event;
            ' Load hides that item and Edit shows it.
            If e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_NEW()
            ElseIf e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_Verify()
            ElseIf e.Item.Name = "New" Then
                RaiseEvent UserDefinedEvent_SAVE()
            ElseIf e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_Exit()
            ElseIf e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_DELETE()
            ElseIf e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_Browse()
            ElseIf e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_Search()
            ElseIf e.Item.Name = "" Then
                RaiseEvent UserDefinedEvent_Print()
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub UserDefinedFunction_Browse() Handles Me.UserDefinedEvent_Browse
        Try
            ' Browsing needs a record on screen, which a blank code box signals is missing.
            If ctxtGroupcode.Text.Trim <> "" Then
                Dim frmBrowse As New FrmCommonBrowse
                Dim ssql As String = data.GetDocumentProofMaster(libFrameSecSessionId, 1, "", "", gstrConnectionType)
                With frmBrowse
                    .pcBrowFormCap = ""
                    .pcColWidth = ""
                    .pcBrowQuery = ssql
                    .pcBrowseInputString = ""
                    .pcBrowseoption = ""
                    .ShowDialog(Me)
                    ' An empty return string means nothing was picked, so the form keeps its
                    ' current record.
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If
                    FilltextBoxes(frmBrowse.pcBrowRetString)
                    ' The returned position sets the navigator position and the grid's focused row
                    ' handle, so both point to the chosen row.
                    dnFillDisplay.Position = CInt(.pnNetPosition)
                    grvwDocumentProofMaster.FocusedRowHandle = CInt(.pnNetPosition)
                End With
            Else
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub UserDefinedFunction_Delete() Handles Me.UserDefinedEvent_DELETE
        If LD_CheckRights("", "Document Proof Master") Then
            Try
                If ctxtGroupcode.Text.Trim <> "" Then
                    ' After the rights check and the confirmation, the parameters are sent without
                    ' trimming. Save trims the code and description before sending them.
                    If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        sScreenMode = ""
                        Dim arrParams As New ArrayList
                        Dim sResult As String
                        With arrParams
                            .Add("")
                            .Add("" & sScreenMode)
                            .Add("" & ctxtGroupcode.Text)
                            .Add("" & ctxtGroupDescription.Text)
                            .Add("" & leDocumentDate.EditValue)
                            ' The entity type is sent as the first character of the combo's text.
                            .Add("" & cmbKRAEntity.Text.Substring(0, 1))
                        End With
                        sResult = CStr(dbo.LDExecuteProcedure("", arrParams, gstrDBUserId, gstrDBPassword, strDBName(0), 1))
                        ' The first two characters of the reply are a status code and the rest is
                        ' the message. On any other status the message is shown and the form stays
                        ' as it was.
                        If sResult.Substring(0, 2) <> "" Then
                            XtraMessageBox.Show(Trim(sResult.Substring(2)), "" & Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        XtraMessageBox.Show(Trim(sResult.Substring(2)), "" & Text, MessageBoxButtons.OK)
                        arrParams.Clear()
                        ' On success the list and grid are reloaded, the toolbar and controls go
                        ' back to browse state, and the first remaining row is shown if any rows
                        ' are left.
                        fillDisplay()
                        FillGrid()
                        oToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
                        oCommonfn.LD_ClearControls(Me)
                        oCommonfn.LD_EnableChange(Me, False)
                        If dtDesc.Rows.Count <> 0 Then FilltextBoxes(dtDesc.Rows(0)(0).ToString)
                        dnFillDisplay.Enabled = True
                    End If
                Else
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                End If
            Catch ex As Exception
                TraceException(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Verify from the toolbar puts the shown record into edit mode.
    ''' </summary>
    Private Sub UserDefinedFunction_Edit() Handles Me.UserDefinedEvent_Verify
        If LD_CheckRights("", "Document Proof Master") Then
            Try
                If ctxtGroupcode.Text.Trim <> "" Then
                    sScreenMode = ""
                    oCommonfn.LD_EnableChange(Me, True)
                    oToolBar.LD_EnableDisableToolBar(brMainMenu, "")
                    ' The code box stays locked during an edit. The navigator is disabled so the
                    ' shown record cannot change before the save.
                    ctxtGroupcode.Enabled = False
                    dnFillDisplay.Enabled = False
                    ' In edit mode only the items tagged New stay visible. That is the item
                    ' brMainMenu_ItemClick maps to the save event.
                    For Each dockbtns In brMainMenu.Items
                        If dockbtns.Tag = "New" Then
                            dockbtns.Visible = True
                        Else
                            dockbtns.Visible = False
                        End If
                    Next
                Else
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                End If
            Catch ex As Exception
                TraceException(ex, Me)
            End Try
        End If
    End Sub

    Private Sub UserDefinedFunction_Exit() Handles Me.UserDefinedEvent_Exit
        Try
            If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' This must be set before Close so that FormClosing lets the close through.
                bCloseStatus = True
                ' Re-enables frmMenu's menu items, including the one returned by the Menu
                ' property.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnudocproofmaster.Enabled = True
                End With
                oCommonfn = Nothing
                oToolBar = Nothing
                grDocumentProofMasterDetails.DataSource = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(bCloseStatus)
                MyBase.Close()
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub UserDefinedFunction_New() Handles Me.UserDefinedEvent_NEW
        If LD_CheckRights("", "Document Proof Master") Then
            Try
                GC.Collect()
                oCommonfn.LD_ClearControls(Me)
                ' Mode "A" marks an add. In this mode ctxtGroupcode_Validating checks that the
                ' code is new, and the grid's click and key handlers ignore input.
                sScreenMode = "A"
                leDocumentDate.Text = ""
                ' Resets the lookup's selection, since its value member holds the document ID that
                ' Save sends.
                leDocumentDate.EditValue = 0
                oCommonfn.LD_EnableChange(Me, True)
                oToolBar.LD_EnableDisableToolBar(brMainMenu, "")
                For Each dockbtns In brMainMenu.Items
                    If dockbtns.Tag = "" Then
                        dockbtns.Visible = False
                    End If
                Next
                ' Disabling the navigator stops row navigation from overwriting the new entry.
                dnFillDisplay.Enabled = False
                ctxtGroupcode.Focus()
            Catch ex As Exception
                TraceException(ex, Me)
            End Try
        End If
    End Sub

    Private Sub UserDefinedFunction_Cancel() Handles Me.UserDefinedEvent_CANCEL
        Try
            ' Yes discards the entry: the controls are cleared and locked, the button visibility
            ' is set as in Load, the data is reloaded and the first row is shown.
            If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                sScreenMode = ""
                oCommonfn.LD_ClearControls(Me)
                oCommonfn.LD_EnableChange(Me, False)
                For Each dockbtns In brMainMenu.Items
                    If dockbtns.Tag = "New" Then
                        dockbtns.Visible = False
                    Else
                        dockbtns.Visible = True
                    End If
                Next
                fillDisplay()
                FillGrid()
                dnFillDisplay.Enabled = True
                If dtDesc.Rows.Count <> 0 Then FilltextBoxes(dtDesc.Rows(0)(0).ToString)
            Else
                ' No keeps editing. In add mode every control is unlocked again and focus returns
                ' to the code box. In the other mode tested, the code box stays locked as in Edit.
                If sScreenMode = "A" Then
                    sScreenMode = "A"
                    oCommonfn.LD_EnableChange(Me, True)
                    ctxtGroupcode.Focus()
                ElseIf sScreenMode = "" Then
                    sScreenMode = ""
                    oCommonfn.LD_EnableChange(Me, True)
                    ctxtGroupcode.Enabled = False
                End If
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub UserDefinedFunction_Save() Handles Me.UserDefinedEvent_SAVE
        Dim sResponse As String
        Dim arrParams As ArrayList
        Dim sResult As String
        Try
            ' The required fields are checked in order: code, description, then the lookup's text.
            ' The first blank one gets focus and the save stops there.
            If ctxtGroupcode.Text = "" Then
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                ctxtGroupcode.Focus()
                Exit Sub
            End If
            If ctxtGroupDescription.Text = "" Then
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                ctxtGroupDescription.Focus()
                Exit Sub
            End If
            If leDocumentDate.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                leDocumentDate.Focus()
                Exit Sub
            End If
            ' Yes saves, No returns to editing, and Cancel drops the changes.
            sResponse = XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNoCancel)
            If sResponse = DialogResult.Yes Then
                arrParams = New ArrayList
                With arrParams
                    .Add("")
                    .Add("" & sScreenMode)
                    .Add("" & ctxtGroupcode.Text.Trim)
                    .Add("" & ctxtGroupDescription.Text.Trim)
                    .Add("" & leDocumentDate.EditValue)
                    .Add("" & cmbKRAEntity.Text.Substring(0, 1))
                End With
                ' The reply uses the same status-and-message layout as Delete. A failed save keeps
                ' the form in edit mode with the entered values.
                sResult = CStr(dbo.LDExecuteProcedure("", arrParams, gstrDBUserId, gstrDBPassword, strDBName(0), 1))
                If sResult.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)
                arrParams.Clear()
                fillDisplay()
                FillGrid()
                ' The code box still holds the saved code, so the record is read back from the
                ' database.
                FilltextBoxes(ctxtGroupcode.Text.ToString)
                ' fillDisplay rebound the navigator at row 0, so it is moved to the saved code.
                For iSaved As Integer = 0 To dtDesc.Rows.Count - 1
                    ' Example: when the saved code is in row 3 of the reloaded table, the
                    ' navigator moves to position 3. The grid then focuses the handle for data row
                    ' 3, which differs from 3 when the grid is sorted.
                    If dtDesc.Rows(iSaved)(0).ToString.Trim = ctxtGroupcode.Text.Trim Then
                        dnFillDisplay.Position = iSaved
                        Exit For
                    End If
                Next
                grvwDocumentProofMaster.FocusedRowHandle = grvwDocumentProofMaster.GetRowHandle(dnFillDisplay.Position)
                oToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
                oCommonfn.LD_EnableChange(Me, False)
                dnFillDisplay.Enabled = True
                sScreenMode = ""
            ElseIf sResponse = DialogResult.No Then
                ' Add mode is kept, so the code box stays editable when a new record is being
                ' entered.
                If sScreenMode <> "A" Then sScreenMode = ""
                oCommonfn.LD_EnableChange(Me, True)
                If sScreenMode <> "A" Then ctxtGroupcode.Enabled = False
            ElseIf sResponse = DialogResult.Cancel Then
                sScreenMode = ""
                oCommonfn.LD_EnableChange(Me, False)
                For Each dockbtns In brMainMenu.Items
                    If dockbtns.Tag = "New" Then
                        dockbtns.Visible = False
                    Else
                        dockbtns.Visible = True
                    End If
                Next
                fillDisplay()
                FillGrid()
                ' Unlike UserDefinedFunction_Cancel, this path also clears the controls when the
                ' reloaded table has no rows.
                If dtDesc.Rows.Count <> 0 Then
                    FilltextBoxes(dtDesc.Rows(0)(0).ToString)
                Else
                    oCommonfn.LD_ClearControls(Me)
                End If
                dnFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub UserDefinedFunction_Search() Handles Me.UserDefinedEvent_Search
        Try
            If ctxtGroupcode.Text.Trim <> "" Then
                Dim frmSearch As New frmCommonSearch
                sScreenMode = ""
                Dim arrResult() As String
                Dim ssql As String = data.GetDocumentProofMaster(libFrameSecSessionId, 2, "", "", gstrConnectionType)
                Dim arrSql() As String
                ' For the connection type tested, the query text arrives encrypted. It is
                ' decrypted with CommonCryptoEngine, and only the first part after the split is
                ' used as the search SQL.
                If gstrConnectionType = "" Then
                    ssql = CCMService.Common.CommonCryptoEngine.DecryptSql(ssql, "<SQL_KEY>")
                    arrSql = Split(ssql, "", -1, CompareMethod.Text)
                    ssql = arrSql(0)
                End If
                With frmSearch
                    ' The global search result is cleared before the dialog opens.
                    gstrSearchResult = ""
                    .Text = "Document Proof Details"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = ""
                    .SearchSQL = ssql
                    .ctxtSreachText.Text.ToUpper()
                    .ShowDialog()
                    ' A blank ResultList means the search was closed without a pick.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The first field of the returned string is the code that FilltextBoxes loads.
                    arrResult = Split(frmSearch.pcSearchRetString, "", -1, CompareMethod.Text)
                    FilltextBoxes(arrResult(0).ToString)
                    dnFillDisplay.Position = frmSearch.pnNetPosition
                    grvwDocumentProofMaster.FocusedRowHandle = frmSearch.pnNetPosition
                End With
            Else
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub UserDefinedFunction_Print() Handles Me.UserDefinedEvent_Print
        PrintGridView(grvwDocumentProofMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

#End Region

#Region "UserDefined Functions"
    Private Sub fillDisplay()
        Try
            Dim ssql As String
            Dim strError As String = ""
            ' Replaces dtDesc with a fresh query result and binds the navigator to its view. If
            ' the query throws, dtDesc keeps its previous table.
            ssql = data.GetDocumentProofMaster(libFrameSecSessionId, 1, "", "", gstrConnectionType)
            dtDesc = dbo.LDExecuteQuery(ssql, gstrDBUserId, gstrDBPassword, strDBName(0), strError, gstrConnectionType)
            dnFillDisplay.DataSource = dtDesc.DefaultView
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub FillGrid()
        Try
            Dim ssql As String
            Dim strError As String = ""
            ssql = data.GetDocumentProofMaster(libFrameSecSessionId, 1, "", "", gstrConnectionType)
            ' Depends on fillDisplay having run first. When its query returned no rows, the grid
            ' is bound to the empty list.
            If dtDesc IsNot Nothing Then
                If dtDesc.Rows.Count > 0 Then
                    ' Runs the list query a second time and points dtDesc at the new table. The
                    ' navigator stays bound to the view fillDisplay built, while the grid and
                    ' every row lookup by index use this table.
                    dtDesc = dbo.LDExecuteQuery(ssql, gstrDBUserId, gstrDBPassword, strDBName(0), strError, gstrConnectionType)
                    Dim sCaptions As String = ""
                    ' The caption string is split into one entry per column. Column i gets entry
                    ' i, so the order must match the query's column order.
                    Dim arrCaptions() As String = Split(sCaptions, "", -1, CompareMethod.Text)
                    If Not arrCaptions.Count = dtDesc.Columns.Count Then
                        XtraMessageBox.Show("")
                    End If
                    For iCol As Integer = 0 To dtDesc.Columns.Count - 1
                        dtDesc.Columns(iCol).Caption = arrCaptions(iCol)
                    Next
                    grDocumentProofMasterDetails.DataSource = dtDesc.DefaultView
                    ' Auto width is switched off before BestFitColumns so that columns keep their
                    ' content-based widths instead of being stretched to fill the grid.
                    grvwDocumentProofMaster.OptionsView.ColumnAutoWidth = False
                    grvwDocumentProofMaster.BestFitColumns()
                    SetGridStyle(grvwDocumentProofMaster)
                Else
                    grDocumentProofMasterDetails.DataSource = dtDesc.DefaultView
                End If
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub FilltextBoxes(ByVal sGroupcode As String)

        Try
            Dim ssql As String
            Dim strerr As String = ""
            Dim dtTempTable As DataTable

            ' In Visual Basic, comparing a string to Nothing with = also matches an empty string,
            ' so both a blank code and Nothing return here.
            If sGroupcode = Nothing Then Exit Sub
            ' The code is the third argument, and mode 1 with a code returns that one record.
            ssql = data.GetDocumentProofMaster(libFrameSecSessionId, 1, sGroupcode.Trim, "", gstrConnectionType)
            ' When the query gives no table or no rows, the method returns early and the controls
            ' keep whatever they showed before.
            dtTempTable = dbo.LDExecuteQuery(ssql, gstrDBUserId, gstrDBPassword, strDBName(0), strerr, gstrConnectionType)

            If dtTempTable Is Nothing Then
                Return
            End If
            If dtTempTable.Rows.Count = 0 Then
                Exit Sub
            End If
            ctxtGroupcode.Text = Trim(dtTempTable.AsEnumerable(0).Item("GroupCode").ToString)
            ctxtGroupDescription.Text = Trim(dtTempTable.AsEnumerable(0).Item("GroupDescription").ToString)
            ' The lookup's value member is List_ID, so the stored DocId selects the matching
            ' document entry.
            leDocumentDate.EditValue = dtTempTable.AsEnumerable(0).Item("DocId")

            ' The stored entity type maps to a combo index: A to 0, K to 1, N to 2. Any other
            ' value leaves the current selection in place, and Option Compare Text also lets
            ' lowercase letters match.
            Select Case (Trim(dtTempTable.AsEnumerable(0).Item("KRAEntType").ToString))

                Case "A"
                    cmbKRAEntity.SelectedIndex = 0
                Case "K"
                    cmbKRAEntity.SelectedIndex = 1
                Case "N"
                    cmbKRAEntity.SelectedIndex = 2
            End Select
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the frmMenu item that opens this form. Navigation audits record actions
    ''' against the same item.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnudocproofmaster
        End Get
    End Property
#End Region

#Region "Control Event Handlers"

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' The target starts at the current position and is then moved by the button pressed:
            ' first, last, one forward or one back.
            Dim iPosition As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case ""
                    iPosition = 0
                Case ""
                    iPosition = dtDesc.Rows.Count - 1
                Case ""
                    iPosition = iPosition + 1
                Case ""
                    iPosition = iPosition - 1
            End Select
            ' A target outside 0 to Count-1 is ignored. Example: with 5 rows at position 4, one
            ' step forward gives 5, which fails the test, so nothing is loaded or audited.
            If iPosition >= 0 And iPosition <= dtDesc.Rows.Count - 1 Then
                FilltextBoxes(dtDesc.Rows(iPosition)(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnudocproofmaster)
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtGroupcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGroupcode.Validating
        Try
            Dim strError As String = ""
            ' Cancel is never set, so focus can always leave the box. A failed check only shows a
            ' message and asks for focus back.
            e.Cancel = False
            If sScreenMode <> "" Then
                If ctxtGroupcode.Text = "" Then
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                    ctxtGroupcode.Focus()
                    Exit Sub
                End If
                ' Here the code goes in the fourth argument, the one used for the existence check.
                ' Any row returned means the code is already taken.
                Dim ssql As String = data.GetDocumentProofMaster(libFrameSecSessionId, 1, "", ctxtGroupcode.Text, gstrConnectionType)
                Dim dtCheck As DataTable = dbo.LDExecuteQuery(ssql, gstrDBUserId, gstrDBPassword, strDBName(0), strError, gstrConnectionType)
                ' The result table is used without a null check. A null table throws, and the
                ' Catch below handles it.
                If dtCheck.Rows.Count > 0 Then
                    XtraMessageBox.Show("", "", MessageBoxButtons.OK)
                    ctxtGroupcode.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtGroupDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGroupDescription.Validating
        Try
            e.Cancel = False
            If sScreenMode <> "" Then
                ' As in the code check, a blank description only gets a message and a focus
                ' request. Leaving the box is never blocked.
                If ctxtGroupDescription.Text = "" Then
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                    ctxtGroupDescription.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub grDocumentProofMasterDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grDocumentProofMasterDetails.Click
        Try
            ' Clicks are ignored while adding and in the other mode tested, so a grid click cannot
            ' replace an entry in progress.
            If sScreenMode = "A" Or sScreenMode = "" Then
                Exit Sub
            End If
            ' The data-source row index is used, not the row handle, so the right dtDesc row is
            ' loaded even when the grid is sorted. A negative index means no data row is focused.
            Dim iRow As Integer = grvwDocumentProofMaster.GetFocusedDataSourceRowIndex()
            If iRow < 0 Then Exit Sub
            FilltextBoxes(dtDesc.Rows(iRow)(0).ToString)
            dnFillDisplay.Position = iRow
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub grDocumentProofMasterDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grDocumentProofMasterDetails.KeyDown
        Try
            If sScreenMode = "A" Or sScreenMode = "" Then
                Exit Sub
            End If
            ' Same mapping as the click handler, so the form follows the focused row after each
            ' key is processed.
            Dim iRow As Integer = grvwDocumentProofMaster.GetFocusedDataSourceRowIndex()
            If iRow < 0 Then Exit Sub
            FilltextBoxes(dtDesc.Rows(iRow)(0).ToString)
            dnFillDisplay.Position = iRow
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Handles Up and Down before the grid moves its focus, so the target is the visible row
    ''' above or below the focused one. IsFirstRow and IsLastRow stop it at the ends.
    ''' </summary>
    Private Sub grDocumentProofMasterDetails_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grDocumentProofMasterDetails.ProcessGridKey
        Try
            ' Only add mode blocks this handler, while the click and KeyDown handlers above also
            ' skip the other mode.
            If sScreenMode = "A" Then Exit Sub
            Dim iRow As Integer = grvwDocumentProofMaster.GetFocusedDataSourceRowIndex()
            If iRow < 0 Then Exit Sub
            Dim iHandle As Integer = grvwDocumentProofMaster.FocusedRowHandle
            If e.KeyCode = Keys.Down Then
                If Not grvwDocumentProofMaster.IsLastRow Then
                    ' Example: with handle 3 focused, Down loads the data row behind handle 4 and
                    ' moves the navigator to that data index.
                    iRow = grvwDocumentProofMaster.GetDataSourceRowIndex(iHandle + 1)
                    FilltextBoxes(dtDesc.Rows(iRow)(0).ToString)
                    dnFillDisplay.Position = iRow
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not grvwDocumentProofMaster.IsFirstRow Then
                    iRow = grvwDocumentProofMaster.GetDataSourceRowIndex(iHandle - 1)
                    FilltextBoxes(dtDesc.Rows(iRow)(0).ToString)
                    dnFillDisplay.Position = iRow
                End If
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub leDocumentDate_HandleCreated(sender As Object, e As EventArgs) Handles leDocumentDate.HandleCreated
        Try
            Dim ssql As String
            Dim strError As String = ""
            ' The list is loaded only once. A recreated handle does not run the query again or add
            ' the two columns a second time.
            If leDocumentDate.Properties.DataSource Is Nothing Then
                ssql = data.GetDocumentProofMaster(libFrameSecSessionId, 3, "", "", gstrConnectionType)
                With leDocumentDate.Properties
                    .DataSource = dbo.LDExecuteQuery(ssql, gstrDBUserId, gstrDBPassword, strDBName(0), strError, gstrConnectionType).DefaultView
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    ' Only List_Description is shown. The hidden List_ID is the value stored in
                    ' EditValue, set by FilltextBoxes and sent by Save and Delete.
                    .Columns.Add(New LookUpColumnInfo("List_Description", 20, "DOCUMENT LIST"))
                    .Columns.Add(New LookUpColumnInfo("List_ID", 10, "ID"))
                    .DisplayMember = "List_Description"
                    .ValueMember = "List_ID"
                    .Columns("List_ID").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            TraceException(ex, Me)
        End Try
    End Sub

    Private Sub leDocumentDate_KeyDown(sender As Object, e As KeyEventArgs) Handles leDocumentDate.KeyDown
        ' The text editor is hidden, so Space is what opens the list from the keyboard.
        If e.KeyCode = Keys.Space Then
            leDocumentDate.ShowPopup()
        End If
    End Sub

    Private Sub lblGroupcode_Click(sender As Object, e As EventArgs) Handles lblGroupcode.Click

    End Sub
#End Region

End Class
