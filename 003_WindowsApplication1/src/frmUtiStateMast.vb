' Maintains the list of state codes and names kept in ref.utistatemaster. Non-deleted rows are
' loaded into one DataTable, which feeds both a read-only grid and a record navigator, and the
' current record's code and name are shown in two text boxes. Toolbar clicks and keys raise
' private events. Their handlers check rights, build query text, encrypt it when SDialog equals
' ENCRY_REQD, and pass it to FillData, Fill or ExecuteSPWithResult. The mcoption field holds the
' current mode. Save sends it to the stored procedure, and the grid and navigator sync handlers do
' nothing while it is ADDCLICKED or EDITCLICKED. The form closes only after Quit sets abolclose,
' and Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CommonFRM
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.ComponentModel

''' <summary>
''' Implements IMenuDetails so the main menu can find the toolbar button that belongs to this form
''' through the Menu property below.
''' </summary>
Public Class frmUtiStateMast
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the toolbar in Load and switches button states when the mode changes in Add, Edit,
    ''' Save and Delete.
    ''' </summary>
    Dim ldTBar As LDToolBar = New LDToolBar                             'Object to toggle toolbar button
    ''' <summary>
    ''' Holds the full list from FillGrid, with nStateCode in column 0. Its row indices serve as
    ''' navigator positions and as grid data source row indices, so it is reloaded after every save,
    ''' delete or cancel.
    ''' </summary>
    Dim dtUtiStateDetails As New DataTable                           'Temporary data table
    Dim LDCommonMethod As New LDcommonFunctions                     'Common task functions class
    ''' <summary>
    ''' Takes ADDCLICKED, EDITCLICKED, DELETECLICKED, CANCELCLICKED or UNDOCLICKED. Only the first
    ''' two block the grid sync handlers and turn on the leave-time validation.
    ''' </summary>
    Private mcoption As String                                          'Current operation mode

    ''' <summary>
    ''' These events are raised only inside this class, from the toolbar click handler and the
    ''' Escape key, and each one is handled by one FormOn method below.
    ''' </summary>
    Private Event OnAdd()
    Private Event OnSearch()
    Private Event OnDelete()
    Private Event OnEdit()
    Private Event OnQuit()
    Private Event OnUndo()
    Private Event OnSave()
    Private Event OnFind()
    Private Event OnPrint()

    ''' <summary>
    ''' Stays False until the user confirms Quit. FormClosing rejects every close while it is False,
    ''' and the two Leave validators stay silent once it is True, so closing does not set off their
    ''' prompts.
    ''' </summary>
    Dim abolclose As Boolean

    Public Sub New()
        ' Shows the wait form before the controls are built; Load hides it again once setup has
        ' finished.
        WaitForm.Instance(CommonFRM.eMessageConsts.DisplayMessage, Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmUtiStateMast_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close button is disabled in Load, and any other close request is cancelled here
        ' unless Quit has set abolclose, so Quit is the only way out of the form.
        If abolclose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtiStateMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is True, so Escape is seen here even when an editor has focus. mcoption is
        ' set to cancel mode in FormOnCancel once the prompt is confirmed.
        If e.KeyChar = Chr(Keys.Escape) Then
            'If Escape key pressed, cancel the current operation
            RaiseEvent OnUndo()                                         ' Raise the undo event 
        End If
    End Sub

    ''' <summary>
    ''' Places the form at the top-left corner, builds the toolbar, loads the list, shows the first
    ''' record read-only, and enables every toolbar item except Save.
    ''' </summary>
    Private Sub frmUtiStateMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Disable close button
        LDCommonMethod.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        'Steps for toolbar creation
        Dim arrToolbarItems As ArrayList
        Try
            arrToolbarItems = New ArrayList()
            ' These item names are handed to LD_ToolBar together with the bar manager and the bar.
            With arrToolbarItems
                .Add("mnuView")
                .Add("mnuundo")
                .Add("mnuEdit")
                .Add("mnuDelete")
                .Add("mnuSave")
                .Add("mnuQuit")
                .Add("mnuMoveFirst")
                .Add("mnuMovePrevious")
            End With
            ldTBar.LD_ToolBar(Me, brMainMenu, Bar1, arrToolbarItems)
            FillGrid()

            ' With an empty table the text boxes stay blank and the grid stays unbound; otherwise
            ' the first row's column 0, which holds the state code, is shown.
            If dtUtiStateDetails.Rows.Count > 0 Then
                GetDetails(dtUtiStateDetails.Rows(0).Item(0).ToString)
                BindGrid()
            End If
            LDCommonMethod.LD_EnableChange(Me, False)
            ' irow is typed Object, so Name and Enabled are resolved at run time. Option Compare
            ' Text still applies, so "mnuSave" matches whatever case the item name has.
            For Each irow As Object In brMainMenu.Items
                If irow.Name = "mnuSave" Then
                    irow.Enabled = False
                Else
                    irow.Enabled = True
                End If
            Next
            WaitForm.Instance(CommonFRM.eMessageConsts.DisplayMessage, Nothing) = False
        Catch ex As Exception
            AddErrorHandler(ex, Me)                                        'Common Error Handlred function called 
        End Try
    End Sub


    ''' <summary>
    ''' Replaces dtUtiStateDetails with the current non-deleted rows. Other methods read column 0 as
    ''' the state code, so nStateCode must remain the first selected column.
    ''' </summary>
    Private Sub FillGrid()                                              'Function for fill grid and record navigation
        Try
            Dim strFillQuery As String = ""

            'Query for fill data
            strFillQuery = strFillQuery & "SELECT nStateCode,cStateName,nuistatemasterowid,nOwnerid,nDeleteFlag,cUserId,cSystemId "
            ' Sorting by nstatecode keeps navigator position 0 on the lowest code, which First and
            ' Load rely on.
            strFillQuery = strFillQuery & " FROM ref.utistatemaster WHERE ndeleteflag = 0 Order BY nstatecode "
            ' In encrypted mode a random number is appended after mdef_SepChar1 before encryption.
            ' Both the plain and the encrypted text are logged. Every query in this form repeats
            ' this block.
            If SDialog = ENCRY_REQD Then
                RDNo = CStr(Rnd())
                strFillQuery = strFillQuery & mdef_SepChar1 & RDNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strFillQuery)
                strFillQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strFillQuery, "<CRYPTO_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strFillQuery)
            End If

            Dim strMsg As String = String.Empty
            'to get data in local datatable from FillData module
            dtUtiStateDetails = FillData(strFillQuery, mcuserid, mcsystemid, mcDBConnections(0), strMsg, SDialog)
            ' FillData reports success when the first two characters of strMsg equal
            ' FIRSTRECORDPOINTER; otherwise the text from index 3 onward is shown and the
            ' navigator source is left as it was.
            If strMsg.Trim.Substring(0, 2) <> FIRSTRECORDPOINTER Then
                XtraMessageBox.Show(strMsg.Substring(3).Trim, "CCM - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With zero rows the navigator keeps its previous data source.
            If dtUtiStateDetails.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtUtiStateDetails.DefaultView
            End If

        Catch ex As Exception
            AddErrorHandler(ex, Me)                                      'Common error handling 
        End Try
    End Sub


    ''' <summary>
    ''' Takes state code text, from a table row, a browse result or the code box, and fills the two
    ''' text boxes from the matching non-deleted row.
    ''' </summary>
    Private Sub GetDetails(ByVal mBranchCode As String)                 'Function for getting details based on the selected state code
        Try
            Dim dt As DataTable
            Dim strFillQuery As String = ""
            ' For a String, = Nothing is also True for "", so empty input returns here as well.
            If mBranchCode = Nothing Then
                Exit Sub
            End If
            ' Only numeric text passes, so only a number is ever concatenated into the WHERE
            ' clause below.
            If Not IsNumeric(mBranchCode) Then
                Exit Sub
            End If

            'Query for fill data
            strFillQuery = "SELECT usm.nstatecode, "
            strFillQuery = strFillQuery & "usm.cstateName "
            strFillQuery = strFillQuery & " FROM ref.utistatemaster usm where  usm.ndeleteflag = 0 and usm.nstatecode = " & mBranchCode
            If SDialog = ENCRY_REQD Then
                RDNo = CStr(Rnd())
                strFillQuery = strFillQuery & mdef_SepChar1 & RDNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strFillQuery)
                strFillQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strFillQuery, "<CRYPTO_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strFillQuery)
            End If

            Dim strMsg As String = String.Empty
            dt = FillData(strFillQuery, mcuserid, mcsystemid, mcDBConnections(0), strMsg, SDialog)  'to get data in local datatable 
            ' Unlike FillGrid, this does not return on an error message; the row count check below
            ' decides whether the boxes change.
            If strMsg.Trim.Substring(0, 2) <> FIRSTRECORDPOINTER Then
                XtraMessageBox.Show(strMsg.Substring(3).Trim, "CCM - " & Text, MessageBoxButtons.OK)
            End If
            ' When no row matches, the text boxes keep whatever they showed before.
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
            'if record found set first record into component
            ntxtStateCode.Text = Trim(dt(0).Item("nstatecode").ToString)
            ctxtStateName.Text = Trim(dt(0).Item("cstatename").ToString)
        Catch ex As Exception
            AddErrorHandler(ex, Me)                                     'Common error handling 
        End Try
    End Sub


    ''' <summary>
    ''' Turns toolbar clicks into the private events by item name. Because comparison is
    ''' case-insensitive, the item registered as "mnuundo" matches "mnuUndo" here. Names not listed,
    ''' such as mnuView or mnuMoveFirst, raise nothing.
    ''' </summary>
    Private Sub mnutoolbar_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        'Steps For ToolBAr button
        Try
            'Add New Record
            If e.Item.Name = "mnuAdd" Then
                RaiseEvent OnAdd()
            ElseIf e.Item.Name = "mnuEdit" Then
                RaiseEvent OnEdit()
            ElseIf e.Item.Name = "mnuSave" Then
                RaiseEvent OnSave()
            ElseIf e.Item.Name = "mnuUndo" Then
                RaiseEvent OnUndo()
            ElseIf e.Item.Name = "mnuQuit" Then
                RaiseEvent OnQuit()
            ElseIf e.Item.Name = "mnuDelete" Then
                RaiseEvent OnDelete()
            ElseIf e.Item.Name = "mnuSearch" Then
                RaiseEvent OnSearch()
            ElseIf e.Item.Name = "mnuFind" Then
                RaiseEvent OnFind()
            ElseIf e.Item.Name = "mnuPrint" Then
                RaiseEvent OnPrint()
            End If
        Catch ex As Exception
            AddErrorHandler(ex, Me)                                         'Common error handling 
        End Try
    End Sub


#Region "Toolbar Functions"

    ''' <summary>
    ''' Add starts only when IsRightsAuthenticated grants module UTISTATEMASTER_ADD under option
    ''' UTI. It then clears and unlocks the fields and sets add mode.
    ''' </summary>
    Private Sub FormOnAdd() Handles Me.OnAdd                    'Function for Add Button
        Dim strModule As String = "UTISTATEMASTER_ADD"
        Dim strOption As String = "UTI"
        If IsRightsAuthenticated(strModule, strOption) = False Then
            Exit Sub
        End If
        'Call LDcommonfunction class LD_ClearControls function to clear all controls 
        LDCommonMethod.LD_ClearControls(Me)
        'Set the add mode
        mcoption = ADDCLICKED

        'Call LDcommonfunction class LD_EnableChange function to enable or disable authentication
        LDCommonMethod.LD_EnableChange(Me, True)
        'Call LDToolbar method LD_EnableDisableToolBar to toggle toolbar button
        ldTBar.LD_EnableDisableToolBar(brMainMenu, "ADD")
        ' Undo and Quit are disabled while adding, which leaves Save with its Cancel answer as the
        ' toolbar way out; Escape still raises OnUndo through KeyPress.
        For Each irow As Object In brMainMenu.Items
            If irow.Name = "mnuUndo" Or irow.Name = "mnuQuit" Then
                irow.Enabled = False
            End If
        Next irow
        ' Disabling the navigator stops moves during entry; the grid handlers are held off by
        ' mcoption instead.
        DNFillDisplay.Enabled = False
        ctxtStateName.Text = ""
        ntxtStateCode.Focus()
    End Sub


    ''' <summary>
    ''' Asks Yes, No or Cancel. Yes validates and calls the stored procedure, No returns to editing,
    ''' and Cancel discards the pending change and reloads the list.
    ''' </summary>
    Private Sub FormOnSave() Handles Me.OnSave
        Dim Response As String = XtraMessageBox.Show("Do you want to Save the State Code ?", "CCM - " & Text, MessageBoxButtons.YesNoCancel)
        Dim objValidate As clsValidate
        Dim strCheckQuery, strRecord As String
        Dim alParameters As ArrayList
        Dim strResult As String
        Dim strDecryptResult As String()

        Select Case Response
            Case System.Windows.Forms.DialogResult.Yes
                ' Each check that fails shows a message, moves focus back to the field and ends
                ' the save without reaching the database.
                If IsValueExists(ntxtStateCode.Text) Then
                    XtraMessageBox.Show("Space is not allowed in State Code.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ntxtStateCode.Focus()
                Else
                    ' An empty trimmed name skips this test, so Substring(0, 1) is never called on
                    ' an empty string.
                    If ctxtStateName.Text.Trim <> Nothing Then
                        If IsNumeric(ctxtStateName.Text.Trim.Substring(0, 1)) Then
                            XtraMessageBox.Show("Cannot Start with Digit.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            ctxtStateName.Focus()
                            Exit Sub
                        End If
                    End If
                    If IsValueExists(ctxtStateName.Text) Then
                        XtraMessageBox.Show("Space is not allowed in State Name.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        ctxtStateName.Focus()
                    Else
                        objValidate = New clsValidate
                        strRecord = ""
                        ' The name must already exist in ref.statemaster, which is a different
                        ' table from the one this form maintains. UPPER on both sides makes the
                        ' match case-insensitive, and doubling single quotes keeps the literal
                        ' intact, so a name with an apostrophe becomes two apostrophes inside the
                        ' quotes.
                        strCheckQuery = "SELECT usm.nstatecode, "
                        strCheckQuery = strCheckQuery & "usm.cstatename FROM ref.statemaster usm "
                        strCheckQuery = strCheckQuery & "WHERE usm.ndeleteflag = 0 "
                        strCheckQuery = strCheckQuery & "AND UPPER(usm.cstatename) = '" & UCase(ctxtStateName.Text.Trim).Replace("'", "''") & "'"
                        If SDialog = ENCRY_REQD Then
                            RDNo = CStr(Rnd())
                            strCheckQuery = strCheckQuery & mdef_SepChar1 & RDNo
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strCheckQuery)
                            strCheckQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strCheckQuery, "<CRYPTO_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strCheckQuery)
                        End If
                        strRecord = objValidate.GetRecord(strCheckQuery, SDialog)
                        ' GetRecord returning "" means no matching name was found, so the save
                        ' stops.
                        If strRecord = "" Then
                            XtraMessageBox.Show("Invalid State Name.", Text)
                            ctxtStateName.Focus()
                        Else
                            WaitForm.Instance(CommonFRM.eMessageConsts.DisplayMessageWithSave, Me) = True
                            ' Parameters are passed as "name=value" strings. pcalter carries
                            ' mcoption, so the same procedure tells an add from an edit here and a
                            ' delete in FormOnDelete.
                            alParameters = New ArrayList
                            With alParameters
                                .Add("pnmode=1")
                                .Add("pcalter=" & mcoption)
                                .Add("pnstatecode=" & ntxtStateCode.Text)
                                .Add("pcstatename=" & ctxtStateName.Text.Trim)
                            End With
                            strResult = ExecuteSPWithResult("btranscript_utistatemaster", alParameters, mcuserid, mcsystemid, mcDBConnections(0), 1)
                            WaitForm.Instance(CommonFRM.eMessageConsts.DisplayMessage, Nothing) = False
                            ' The result starts with a two-character status. A status other than
                            ' FIRSTRECORDPOINTER shows the first segment before mdef_SepChar1
                            ' minus that prefix; success shows the whole text after the prefix.
                            strDecryptResult = Split(strResult, mdef_SepChar1)
                            If strResult.Substring(0, 2) <> FIRSTRECORDPOINTER Then
                                XtraMessageBox.Show(strDecryptResult(0).Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
                            Else
                                XtraMessageBox.Show(strResult.Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
                                alParameters.Clear()
                                ' The refresh order matters: FillGrid reloads the table,
                                ' GetDetails shows the saved code from the still-filled box, and
                                ' BindGrid rebinds the grid to the new table's view.
                                FillGrid()
                                GetDetails(ntxtStateCode.Text)
                                BindGrid()
                                'Change toolbar access
                                ldTBar.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
                                'for Not enable the form controls.
                                LDCommonMethod.LD_EnableChange(Me, False)
                                DNFillDisplay.Enabled = True
                                ' Leaving add or edit mode lets the grid click and focus handlers
                                ' update the text boxes again.
                                mcoption = UNDOCLICKED
                            End If
                        End If
                    End If
                End If

            Case System.Windows.Forms.DialogResult.No
                LDCommonMethod.LD_EnableChange(Me, True)
                ' mcoption keeps the pending mode, so the code field is re-enabled only when the
                ' pending change was an add.
                ntxtStateCode.Enabled = IIf(mcoption = ADDCLICKED, True, False)

            ' mcoption is reset before the reload so the grid handlers are not blocked. The record
            ' shown afterwards is the grid's focused row if there is one.
            Case System.Windows.Forms.DialogResult.Cancel
                mcoption = UNDOCLICKED
                LDCommonMethod.LD_ClearControls(Me)
                LDCommonMethod.LD_EnableChange(Me, False)
                For Each irow As Object In brMainMenu.Items
                    'To access toolbar action on enabled or disabled condition
                    If irow.Name = "mnuSave" Then
                        irow.Enabled = False
                    Else
                        irow.Enabled = True
                    End If
                Next
                FillGrid()
                If dtUtiStateDetails.Rows.Count > 0 Then
                    If dtUtiStateDetails.Rows.Count > 0 Then
                        ' A negative index means no data row is focused; for example -1 takes the
                        ' else branch and shows row 0.
                        Dim nCurrentrow As Integer = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
                        If Not nCurrentrow < 0 Then
                            DNFillDisplay.Position = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
                            GetDetails(dtUtiStateDetails.Rows(nCurrentrow)(0).ToString)
                        Else
                            DNFillDisplay.Position = 0
                            GetDetails(dtUtiStateDetails.Rows(0)(0).ToString)
                        End If
                        BindGrid()
                    End If
                    DNFillDisplay.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Edit needs the UTISTATEMASTER_EDIT right and at least one loaded row, and it keeps the state
    ''' code box locked so only the name can change.
    ''' </summary>
    Private Sub FormOnEdit() Handles Me.OnEdit                  'Edit Button Function
        Dim strModule As String = "UTISTATEMASTER_EDIT"
        Dim strOption As String = "UTI"

        If IsRightsAuthenticated(strModule, strOption) = False Then
            Exit Sub
        End If

        If dtUtiStateDetails.Rows.Count > 0 Then

            mcoption = EDITCLICKED
            'Call LdcommonFunctions method for allow to do the any changes on the form
            LDCommonMethod.LD_EnableChange(Me, True)

            'Call LDToolbar method LD_EnableDisableToolBar to toggle toolbar button
            ldTBar.LD_EnableDisableToolBar(brMainMenu, "mnuEdit")
            For Each irow As Object In brMainMenu.Items
                'To access toolbar action on enabled or disabled condition
                If irow.Name = "mnuUndo" Or irow.Name = "mnuQuit" Then
                    irow.Enabled = False
                End If
            Next

            'Donot allow key acces
            ntxtStateCode.Enabled = False

            'Disable key access
            DNFillDisplay.Enabled = False
            ctxtStateName.Focus()

        Else
            XtraMessageBox.Show("No State Code Found.", "CCM - " & Text, MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the record shown in the text boxes, not the grid selection, by sending the same
    ''' procedure parameters with pcalter set to DELETECLICKED.
    ''' </summary>
    Private Sub FormOnDelete() Handles Me.OnDelete
        Dim strModule As String = "UTISTATEMASTER_DELETE"
        Dim strOption As String = "UTI"

        If IsRightsAuthenticated(strModule, strOption) = False Then
            Exit Sub
        End If

        If dtUtiStateDetails.Rows.Count = 0 Then
            XtraMessageBox.Show("No State Code Found.", "CCM - " & Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show("Do you want to delete this State Code ?", "CCM - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance(CommonFRM.eMessageConsts.DisplayMessageWithDelete, Me) = True
                mcoption = DELETECLICKED
                Dim alParameters As New ArrayList
                Dim strResult As String
                Dim strDecryptResult As String()
                With alParameters
                    .Add("pnmode=1")
                    .Add("pcalter=" & mcoption)
                    .Add("pnstatecode=" & ntxtStateCode.Text)
                    .Add("pcstatename=" & ctxtStateName.Text.Trim)
                End With
                strResult = ExecuteSPWithResult("btranscript_utistatemaster", alParameters, mcuserid, mcsystemid, mcDBConnections(0), 1)
                WaitForm.Instance(CommonFRM.eMessageConsts.DisplayMessage, Nothing) = False

                strDecryptResult = Split(strResult, mdef_SepChar1)
                ' When the status prefix is not FIRSTRECORDPOINTER, the first segment is shown and
                ' nothing is reloaded.
                If strResult.Substring(0, 2) <> FIRSTRECORDPOINTER Then
                    XtraMessageBox.Show(strDecryptResult(0).Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                alParameters.Clear()
                FillGrid()
                If mcoption = DELETECLICKED Then
                    XtraMessageBox.Show("State Code Deleted Successfully", "CCM - " & Text, MessageBoxButtons.OK)
                End If
                'Change toolbar access
                ldTBar.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
                'Call LD_ClearControls method for clear the forms controls.
                LDCommonMethod.LD_ClearControls(Me)
                'for Not enable the form controls.
                LDCommonMethod.LD_EnableChange(Me, False)
                ' After the reload, the first remaining row is shown if any exist.
                If dtUtiStateDetails.Rows.Count <> 0 Then
                    GetDetails(dtUtiStateDetails.Rows(0).Item(0).ToString)
                    BindGrid()
                    DNFillDisplay.Enabled = True
                Else
                    ' BindGrid binds only when rows exist, so when the last record is deleted the
                    ' grid source is cleared here to drop the old rows.
                    grConUTIStateMaster.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the common browse form over the non-deleted list. pcBrowseInputString names nstatecode
    ''' as the column whose value comes back in pcBrowRetString.
    ''' </summary>
    Private Sub FormOnSearch() Handles Me.OnSearch          'Function for browse button
        Dim frmsearch As New FrmCommonBrowse()                  'Additional form for search
        Dim strqueryString As String = ""

        'Query for fill data
        strqueryString = strqueryString & "SELECT usm.nstatecode,usm.cstatename FROM "
        strqueryString = strqueryString & " ref.utistatemaster usm where usm.ndeleteflag = 0 order by usm.nstatecode"
        If SDialog = ENCRY_REQD Then
            RDNo = CStr(Rnd())
            strqueryString = strqueryString & mdef_SepChar1 & RDNo
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strqueryString)
            strqueryString = CCMService.Common.CommonCryptoEngine.EncryptSql(strqueryString, "<CRYPTO_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strqueryString)
        End If
        With frmsearch
            .pcBrowFormCap = "State Code"
            .pcColWidth = "0"
            .pcBrowQuery = strqueryString
            .pcBrowseInputString = "nstatecode"
            'Call ShowForm method of common browse form
            .ShowDialog(Me)

            ' An empty return means nothing was chosen. The form is disposed here because the Exit
            ' Sub skips the Dispose at the end.
            If .pcBrowRetString = String.Empty Then
                .Dispose()
                Exit Sub
            End If
            GetDetails(frmsearch.pcBrowRetString)
            ' pnNetPosition from the browse form is used both as the navigator position and as the
            ' grid row handle.
            DNFillDisplay.Position = .pnNetPosition
            grVwUTIStateMaster.FocusedRowHandle = .pnNetPosition
        End With
        frmsearch.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the common search form over codes and names. Its pipe-delimited return has the state
    ''' code in the first field.
    ''' </summary>
    Private Sub FormOnFind() Handles Me.OnFind              'Function for search button
        Dim frmsearch As New frmCommonSearch()
        Dim strqueryString As String
        Dim nStateCode As Integer = 0
        frmsearch.pcSearchFormCap = "State Search"
        strqueryString = ""
        strqueryString = strqueryString & "SELECT nstatecode, cstatename "
        strqueryString = strqueryString & " FROM ref.utistatemaster WHERE ndeleteflag = 0 "
        If SDialog = ENCRY_REQD Then
            RDNo = CStr(Rnd())
            strqueryString = strqueryString & mdef_SepChar1 & RDNo
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strqueryString)
            strqueryString = CCMService.Common.CommonCryptoEngine.EncryptSql(strqueryString, "<CRYPTO_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strqueryString)
        End If
        mcSearchString = ""
        Dim strSearchResult As String()
        With frmsearch
            .pcColWidth = "0"
            .Height = 348
            .SearchSQL = strqueryString
            .SearchFiledsList = "NSTATECODE,CSTATENAME"
            .ShowDialog(Me)
        End With
        ' For example "12|NAME" gives "12"; GetDetails shows that row, and Val turns it into 12
        ' for the row lookup. An empty return splits into one "" element, which GetDetails ignores
        ' and Val turns into 0.
        strSearchResult = Split(frmsearch.pcSearchRetString, "|")
        GetDetails(strSearchResult(0))
        nStateCode = CInt(Val(strSearchResult(0).ToString))
        ' When the search form reports position 0, the grid row is found by its NSTATECODE value
        ' instead. Integer.MinValue from LocateRowHandle means no row matched, and focus is left
        ' unchanged.
        If frmsearch.pnNetPosition = 0 Then
            Dim nRowHandle As Integer = LocateRowHandle(grVwUTIStateMaster, "NSTATECODE", nStateCode)
            If Not nRowHandle = Integer.MinValue Then
                grVwUTIStateMaster.FocusedRowHandle = nRowHandle
            End If
        Else
            DNFillDisplay.Position = frmsearch.pnNetPosition
            grVwUTIStateMaster.FocusedRowHandle = frmsearch.pnNetPosition
        End If
        frmsearch.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, re-enables the listed main-menu entries, detaches the grid and closes
    ''' the form.
    ''' </summary>
    Private Sub FormOnQuit() Handles Me.OnQuit                              'Quit Button function for screen closing
        'Message Settings if Yes is selected Form will be closed.
        If XtraMessageBox.Show("Are you sure you Want to Quit?", "CCM - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' Set first, so that FormClosing accepts the Close below and the Leave validators do
            ' nothing while controls lose focus.
            abolclose = True
            With frmMenu
                'Enable the menu options
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutistatemaster.Enabled = True
            End With
            grConUTIStateMaster.DataSource = Nothing
            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)

            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Handles OnUndo, raised by the Undo item and by Escape. After confirmation it discards edits,
    ''' locks the fields, resets the toolbar with Save off, reloads the list and shows its first
    ''' row.
    ''' </summary>
    Private Sub FormOnCancel() Handles Me.OnUndo
        If XtraMessageBox.Show("Do you want to Cancel the Current Record ?", "CCM - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            'Set the cancel mode
            mcoption = CANCELCLICKED
            LDCommonMethod.LD_ClearControls(Me)
            LDCommonMethod.LD_EnableChange(Me, False)
            For Each irow As Object In brMainMenu.Items
                'To access toolbar action on enabled or disabled condition
                If irow.Name = "mnuSave" Then
                    irow.Enabled = False
                Else
                    irow.Enabled = True
                End If
            Next
            FillGrid()

            If dtUtiStateDetails.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                GetDetails(dtUtiStateDetails.Rows(0).Item(0).ToString)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads codes and names through Fill, which may return Nothing, and passes the table to
    ''' BrsGetDetails only when it has rows.
    ''' </summary>
    Private Sub FormOnPrint() Handles Me.OnPrint                'Function for printing the state list
        Try
            Dim dtLogDetails As DataTable
            Dim strFillQuery As String = ""
            strFillQuery = strFillQuery & "SELECT usm.nstatecode,usm.cstatename FROM "
            strFillQuery = strFillQuery & " ref.utistatemaster usm where usm.ndeleteflag = 0 order by usm.nstatecode"
            If SDialog = ENCRY_REQD Then
                RDNo = CStr(Rnd())
                strFillQuery = strFillQuery & mdef_SepChar1 & RDNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strFillQuery)
                strFillQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strFillQuery, "<CRYPTO_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strFillQuery)
            End If
            dtLogDetails = Fill(strFillQuery, SDialog)
            If Not dtLogDetails Is Nothing Then
                If dtLogDetails.Rows.Count > 0 Then
                    BrsGetDetails(dtLogDetails, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            AddErrorHandler(ex, Me)                             'Common error handling 
        End Try
    End Sub
#End Region

#Region "Control Functions"

    ''' <summary>
    ''' When this form is maximized, the main menu's logo and motto controls are sent behind it; the
    ''' other window states change nothing.
    ''' </summary>
    Private Sub frmUtiStateMast_ReSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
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

#End Region

#Region "NavigatorButtons"

    ''' <summary>
    ''' Works out the target row from the button type, then loads it and focuses the same grid row
    ''' only if it lies within the table. For example, Prev at position 0 gives -1 and nothing
    ''' changes, and Last with 10 rows gives 9.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim nCurrentPos As Integer                                  'Variable to find current position of navigator
            nCurrentPos = DNFillDisplay.Position
            'Define the event of Navigation buttons
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    nCurrentPos = 0
                Case "Last"
                    'Because of index starting with 0.
                    nCurrentPos = dtUtiStateDetails.Rows.Count - 1
                Case "Next"
                    'Set Next Record
                    nCurrentPos = nCurrentPos + 1
                Case "Prev"
                    'Set Prev Record.
                    nCurrentPos = nCurrentPos - 1
            End Select
            'Based on the naviagtion buttons are used
            'for navigation
            If (((nCurrentPos) >= 0) And ((nCurrentPos) < dtUtiStateDetails.Rows.Count)) Then
                GetDetails(dtUtiStateDetails.Rows(nCurrentPos)(0).ToString)

                grVwUTIStateMaster.FocusedRowHandle = nCurrentPos
            End If
            'Function for generate the audit log for form level
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutistatemaster)

        Catch ex As Exception
            AddErrorHandler(ex, Me)                                     'Common Error Handling function
        End Try
    End Sub

#End Region

#Region "Key Functions"
    ''' <summary>
    ''' Shared by both text boxes. F1 opens the help topic for the field that has focus. F2 opens
    ''' the bulk master form in its "6" mode and copies any returned name into that same field.
    ''' </summary>
    Private Sub frmUtiStateMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtStateName.KeyDown, ntxtStateCode.KeyDown

        Try
            'Function key F1 for Help function
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ntxtStateCode"
                        Help.ShowHelp(Me, Application.StartupPath & strUserGuideName, HelpNavigator.TopicId, "35")
                    Case "ctxtStateName"
                        Help.ShowHelp(Me, Application.StartupPath & strUserGuideName, HelpNavigator.TopicId, "36")
                End Select
            ElseIf e.KeyCode = Keys.F2 Then
                Dim frmBulkadd As New frmAddBulkMasters

                frmBulkadd.mcoption = "6"
                Dim dresult As DialogResult = frmBulkadd.ShowDialog(Me)
                If frmBulkadd.pcutimastername <> "" Then
                    sender.Text = frmBulkadd.pcutimastername
                End If
                frmBulkadd.Dispose()
                ' The list and grid are reloaded after the bulk form closes, so entries it added
                ' appear.
                FillGrid()
                BindGrid()
            End If
        Catch ex As Exception
            AddErrorHandler(ex, Me)                                    'Common error handling 
        End Try

    End Sub

    ''' <summary>
    ''' Runs only in add or edit mode and not during Quit. The empty test comes first, so by the
    ''' digit test the trimmed name has at least one character for Substring(0, 1).
    ''' </summary>
    Private Sub ctxtStateName_lost_focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtStateName.Leave
        If abolclose = False Then
            If mcoption = ADDCLICKED Or mcoption = EDITCLICKED Then
                If ctxtStateName.Text.Trim = "" Then
                    XtraMessageBox.Show("State Name is Empty.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtStateName.Focus()
                ElseIf IsValueExists(ctxtStateName.Text) Then
                    XtraMessageBox.Show("No Space in Branch Name.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtStateName.Focus()
                ElseIf IsNumeric(ctxtStateName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Cannot Start with Digit.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ctxtStateName.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only in add mode. It rejects an empty code first and then checks for a duplicate
    ''' through StateCodeExist, keeping focus on the code box while a check fails.
    ''' </summary>
    Private Sub ntxtStateCode_lost_focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtStateCode.Leave
        If abolclose = False Then
            If mcoption = ADDCLICKED Then
                If ntxtStateCode.Text.ToString.Trim = "" And mcoption = ADDCLICKED Then
                    XtraMessageBox.Show("Cannot save Empty State Code.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ntxtStateCode.Focus()
                ElseIf IsValueExists(ntxtStateCode.Text) Then
                    XtraMessageBox.Show("Space is not allowed.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    ntxtStateCode.Focus()
                Else
                    If StateCodeExist(ntxtStateCode.Text) = 0 Then
                        ntxtStateCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 after showing a message when a non-deleted row already has this code, and -1 when
    ''' none does. The Integer parameter means only a number is placed into the query.
    ''' </summary>
    Function StateCodeExist(ByVal nStateCode As Integer) As Integer
        '' Function for check wheather the entered State Code is available in the table or not.
        Dim dtcheck As DataTable
        Dim strCheckQuery As String = "SELECT   nuistatemasterowid  "
        strCheckQuery = strCheckQuery & "  FROM ref.utistatemaster "
        strCheckQuery = strCheckQuery & "WHERE ndeleteflag = 0 and nstatecode = " & nStateCode

        If SDialog = ENCRY_REQD Then
            RDNo = CStr(Rnd())
            strCheckQuery = strCheckQuery & mdef_SepChar1 & RDNo
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_Query & strCheckQuery)
            strCheckQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strCheckQuery, "<CRYPTO_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, eAuditConst.AC_EQuery & strCheckQuery)
        End If

        Dim strMsg As String = String.Empty
        dtcheck = FillData(strCheckQuery, mcuserid, mcsystemid, mcDBConnections(0), strMsg, SDialog)
        If dtcheck.Rows.Count > 0 Then
            XtraMessageBox.Show("State Code already exists.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ntxtStateCode.Focus()
            Return 0
        End If
        Return -1
    End Function

#End Region

#Region "To Get Values in the Selected Row to Name Text Box"

    ''' <summary>
    ''' Binds the grid read-only to the current table's DefaultView and applies FormatGrid. A
    ''' Nothing or empty table leaves the earlier binding in place, which is why Delete clears it
    ''' itself.
    ''' </summary>
    Private Sub BindGrid()                                          '' Function to display the selected row values into the name fields.
        grVwUTIStateMaster.ColumnPanelRowHeight = 30
        If dtUtiStateDetails Is Nothing Then                        '' If no rows to display, then the funcion will exit from processing.
            Exit Sub
        End If
        If dtUtiStateDetails.Rows.Count > 0 Then
            grConUTIStateMaster.DataSource = dtUtiStateDetails.DefaultView
            grVwUTIStateMaster.OptionsBehavior.Editable = False
            FormatGrid(grVwUTIStateMaster)
        End If
    End Sub

#End Region

#Region "To Focus the Selected Row during Mode Operations"

    Private Sub CNTEdit_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConUTIStateMaster.Click
        ' Skipped during add or edit so that clicking the grid does not overwrite typed values
        ' through GetDetails.
        If mcoption = ADDCLICKED Or mcoption = EDITCLICKED Then                                     '' Columns may be changed when any other forms. 
            Exit Sub                                                    ''.......... this functioon handles to lost the changes.
        End If
        'Set focused row index
        Dim nCurrentrow As Integer
        ' The data source row index, unlike the visible row handle, maps the focused grid row back
        ' to its DataTable row, so this works even when the grid is sorted or filtered.
        nCurrentrow = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        If (nCurrentrow < 0) Then
            Exit Sub
        End If
        DNFillDisplay.Position = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        GetDetails(dtUtiStateDetails.Rows(nCurrentrow)(0).ToString)
    End Sub

    ''' <summary>
    ''' Does the same sync as the click handler when keyboard or code moves the focused row,
    ''' including the focus set by Search, Find and the navigator.
    ''' </summary>
    Private Sub ControlEvents_Modified(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTIStateMaster.FocusedRowChanged  '' Event Delegate to Modify the columns during screen change.
        If mcoption = ADDCLICKED Or mcoption = EDITCLICKED Then                                         '' Columns may be remains unmodified when any other forms. 
            Exit Sub                                                        ''.......... this functioon handles to modify the columns.
        End If

        Dim nCurrentrow As Integer
        nCurrentrow = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        If (nCurrentrow < 0) Then
            Exit Sub
        End If

        DNFillDisplay.Position = nCurrentrow
        GetDetails(dtUtiStateDetails.Rows(nCurrentrow)(0).ToString)

    End Sub

#End Region

    ''' <summary>
    ''' Shadows the inherited Form.Menu so IMenuDetails returns the main menu button for this form.
    ''' </summary>
    Public Shadows ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu                'Menu implementation
        Get
            Return frmMenu.mnuutistatemaster
        End Get
    End Property

    ''' <summary>
    ''' Form-level keys, active outside add or edit: P and N act as the navigator's Prev and Next
    ''' buttons, and F1 opens the general help topic.
    ''' </summary>
    Private Sub grdUTIStateMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If mcoption <> ADDCLICKED And mcoption <> EDITCLICKED Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & strUserGuideName, HelpNavigator.TopicId, "210")
            End If

        End If
    End Sub


    ''' <summary>
    ''' Keeps the text boxes and navigator on the focused grid row during keyboard use in the grid,
    ''' held off in add or edit mode like the click handler.
    ''' </summary>
    Private Sub CNTEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTIStateMaster.KeyDown
        If mcoption = ADDCLICKED Or mcoption = EDITCLICKED Then
            Exit Sub
        End If

        Dim nCurrentrow As Integer
        nCurrentrow = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        If (nCurrentrow < 0) Then
            Exit Sub
        End If
        DNFillDisplay.Position = grVwUTIStateMaster.GetFocusedDataSourceRowIndex()
        GetDetails(dtUtiStateDetails.Rows(nCurrentrow)(0).ToString)
    End Sub
End Class
