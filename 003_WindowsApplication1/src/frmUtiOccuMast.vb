' Maintains the occupation master table UTI_USCIFOCCUP. It loads every code and name into
' dtHeader, binds that table to a grid and a data navigator, and shows one record at a time in the
' code and name text boxes. brMainMenu_ItemClick turns toolbar clicks into private events. Their
' handlers switch the mode string pcOption between "Add", "Edit", "Delete", "View" and "Cancel",
' and the grid, navigator and key handlers only follow the selection while the mode is neither Add
' nor Edit. When pConSBC is "SBC", each query gets a random trailing comment and is encrypted
' before it is sent, and writes go through ClsSBC.PostRecord. A database reply counts as success
' only when it starts with "NB".
Option Compare Text

Imports CCMService.Common
Imports CCMService.Common.Logger
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars
Imports Microsoft.VisualBasic.ControlChars

Public Class frmUtiOccuMast

    ''' <summary>
    ''' Each private event is handled by exactly one method through a Handles Me.xxxClicked clause,
    ''' so RaiseEvent runs that handler synchronously on the caller's stack. Exceptions thrown
    ''' inside a handler therefore reach the caller's Try block.
    ''' </summary>
    Private Event CreateClicked()
    Private Event EditClicked()
    Private Event DeleteClicked()
    Private Event ResetClicked()
    Private Event SaveClicked()
    Private Event BrowseClicked()
    Private Event SearchClicked()
    Private Event ExitClicked()
    Private Event PrintClicked()

    ''' <summary>
    ''' Builds the toolbar items in Load and later switches their enabled state as a group for the
    ''' Create, Edit and Save states.
    ''' </summary>
    Dim tb As New LDToolBar

    'Clas level Variable Declaration
    Dim dtHeader As New DataTable
    ''' <summary>
    ''' Supplies the shared helpers that clear, lock and unlock the form's input controls, and that
    ''' disable the window's close button.
    ''' </summary>
    Dim objCmnFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode. It starts as Nothing, which compares unequal to "Add" and "Edit", so
    ''' grid and navigator browsing works right after load.
    ''' </summary>
    Dim pcOption As String
    ''' <summary>
    ''' Set only by ExitScreen. While it is False, FormClosing cancels every close, and the Leave
    ''' and Validating checks keep running.
    ''' </summary>
    Dim blnClosing As Boolean
    ''' <summary>
    ''' Set to True only when the Reset prompt is answered Yes. The Escape handler reads it to learn
    ''' whether the reset happened.
    ''' </summary>
    Dim blnResetDone As Boolean


    Private Sub frmUtiOccuMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close that does not come through ExitScreen is cancelled, so the Exit toolbar item
        ' is the only way out of the form.
        If Not blnClosing Then e.Cancel = True
    End Sub


    Private Sub frmUtiOccuMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape switches to View mode for the Reset prompt and runs the same path as the Reset
        ' button, including its Yes/No prompt. Answering No restores the previous mode.
        If e.KeyChar = Chr(27) Then
            ' Keeps the mode so it can be put back if the user declines the reset.
            Dim lcPrevOption As String = pcOption
            blnResetDone = False
            pcOption = "View"
            RaiseEvent ResetClicked()
            ' For example, pressing Escape in Edit mode and answering No returns pcOption to
            ' "Edit", so editing carries on with the fields still unlocked.
            If Not blnResetDone Then pcOption = lcPrevOption
        End If
    End Sub
    Public Sub New()
        ' The wait form is shown before the controls are built and is hidden at the end of Load.
        WaitForm.Instance("Loading...", Me) = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Private Sub frmUtiOccuMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling the window's close button works together with FormClosing to force users
        ' through the Exit item.
        objCmnFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            'Sets the property of buttons (Enabled Disabled)

            Dim tbarr As New ArrayList
            ' These names must match the item names that brMainMenu_ItemClick dispatches on.
            With tbarr
                .Add("Create")
                .Add("Edit")
                .Add("Save")
                .Add("Delete")
                .Add("Reset")
                .Add("Browse")
                .Add("Search")
                .Add("Exit")
            End With
            tb.LD_ToolBar(Me, brMainMenu, Bar1, tbarr)

            'Call Procedures
            Call ReClassData()
            ' With at least one row, the first occupation is shown and the grid is bound. With no
            ' rows, the boxes and grid stay empty.
            If dtHeader.Rows.Count > 0 Then
                Call ReFillData(dtHeader.Rows(0).Item(0).ToString)
                Call ReFillGrid()
            End If
            ' Controls stay read-only until Create or Edit unlocks them.
            objCmnFunctions.LD_EnableChange(Me, False)

            'Built-In Button setting for Enable and Disable
            For Each tlcButton As Object In brMainMenu.Items
                ' Save stays disabled in View mode. Because of Option Compare Text, this name test
                ' is case-insensitive.
                If tlcButton.Name = "Save" Then
                    tlcButton.Enabled = False
                Else
                    tlcButton.Enabled = True
                End If
            Next

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the whole occupation table into dtHeader and points the navigator at it. Callers
    ''' that also need the grid updated call ReFillGrid afterwards.
    ''' </summary>
    Private Sub ReClassData()
        Try
            Dim cMessage As String = ""
            Dim cSQL As String = ""
            cSQL &= "SELECT NOCCUPATIONCODE,"
            cSQL &= "COCCUPATIONNAME "
            cSQL &= "FROM UTI_USCIFOCCUP"

            ' The random value after "--" is an SQL comment that the server ignores. It makes the
            ' query text, and so its encrypted form, different on each call.
            If pConSBC = "SBC" Then
                pcstr = CStr(Rnd())
                cSQL = cSQL & " -- " & pcstr
                Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & cSQL)
                cSQL = CommonCryptoEngine.EncryptSql(cSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & cSQL)
            End If

            ' dtHeader is replaced by the returned table, and cMessage receives the status text of
            ' the call.
            dtHeader = ClsSBC.GetDataTable(cSQL, cApexConSTR, cApexUserID, cApexDBList(0), cMessage, pConSBC)
            ' A status not starting with "NB" is treated as failure, and the text after its first
            ' three characters is shown. For example, "XX Some text" displays "Some text".
            If cMessage.Trim.Substring(0, 2) <> "NB" Then
                XtraMessageBox.Show(cMessage.Substring(3).Trim, "Versys SmartLink - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With an empty result the navigator keeps whatever source it had before.
            If dtHeader.Rows.Count > 0 Then DNFillDisplay.DataSource = dtHeader.DefaultView

        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub


    Private Sub Create() Handles Me.CreateClicked
        Dim lcRights As String = "UTIOCCUPATION_CREATE"
        Dim lcMessage As String = " "
        ' Without the create right the method stops here, and nothing on the form changes.
        If Not CheckUserRights(lcRights, lcMessage) Then Exit Sub

        objCmnFunctions.LD_ClearControls(Me)
        objCmnFunctions.LD_EnableChange(Me, True)
        tb.LD_EnableDisableToolBar(brMainMenu, "Create")
        For Each tlcButton As Object In brMainMenu.Items
            ' Reset and Exit are turned off so that Add mode can only be left through the Save
            ' prompt.
            If tlcButton.Name = "Reset" Or tlcButton.Name = "Exit" Then
                tlcButton.Enabled = False
            End If
        Next
        ' The "Add" mode makes the grid handlers ignore clicks and switches on the duplicate-code
        ' check in ntxtOccupationCode_Leave.
        pcOption = "Add"
        ' The navigator is disabled so the shown record cannot change while a new one is being
        ' typed.
        DNFillDisplay.Enabled = False
        ntxtOccupationCode.Text = ""
        ntxtOccupationCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over all occupations. It then shows the chosen code and moves
    ''' the navigator and grid to the position the dialog reports.
    ''' </summary>
    Private Sub Browse() Handles Me.BrowseClicked
        Dim Clientbrowse As New FrmCommonBrowse
        Dim Condition As String = ""

        Condition &= "SELECT NOCCUPATIONCODE,"
        Condition &= "COCCUPATIONNAME "
        Condition &= "FROM UTI_USCIFOCCUP"

        If pConSBC = "SBC" Then
            pcstr = CStr(Rnd())
            Condition = Condition & " -- " & pcstr
            Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & Condition)
            Condition = CommonCryptoEngine.EncryptSql(Condition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & Condition)
        End If

        With Clientbrowse
            .pcBrowFormCap = "UTI Occupation Master"
            .pcColWidth = "800"
            .pcBrowQuery = Condition
            .pcBrowseInputString = "NOCCUPATIONCODE"
            .ShowDialog(Me)
            ' An empty return string means nothing was chosen, so the current record stays on
            ' screen.
            If .pcBrowRetString = String.Empty Then Exit Sub
            Call ReFillData(Clientbrowse.pcBrowRetString)
            ' The same pnNetPosition value is used both as the navigator position and as the grid
            ' row handle.
            DNFillDisplay.Position = CInt(.pnNetPosition)
            grVwUTIOccuMaster.FocusedRowHandle = CInt(.pnNetPosition)
        End With
    End Sub

    Private Sub Edit() Handles Me.EditClicked
        Dim lcRights As String = "UTIOCCUPATION_EDIT"
        Dim lcMessage As String = " "
        If Not CheckUserRights(lcRights, lcMessage) Then Exit Sub

        ' Editing needs a loaded record. With an empty table the user only gets a message.
        If dtHeader.Rows.Count > 0 Then
            'Built-In Button setting for Enable and disable
            pcOption = "Edit"
            objCmnFunctions.LD_EnableChange(Me, True)
            tb.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each tlcButton As Object In brMainMenu.Items
                If tlcButton.Name = "Reset" Or tlcButton.Name = "Exit" Then
                    tlcButton.Enabled = False
                End If
            Next
            'field name
            ntxtOccupationCode.Enabled = False
            ' The navigator is disabled so the record being edited stays on screen until Save or
            ' Cancel.
            DNFillDisplay.Enabled = False
            ctxtOccupationName.Focus()
        Else
            XtraMessageBox.Show("Sorry No Records Found", "Versys SmartLink - " & Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub Delete() Handles Me.DeleteClicked
        'Delete Condtion checking
        Dim lcRights As String = "UTIOCCUPATION_DELETE"
        Dim lcMessage As String = " "
        If Not CheckUserRights(lcRights, lcMessage) Then Exit Sub

        If dtHeader.Rows.Count = 0 Then
            XtraMessageBox.Show("Sorry No Records Found", "Versys SmartLink - " & Text, MessageBoxButtons.OK)
        Else
            ' Nothing is posted unless the user confirms with Yes.
            If XtraMessageBox.Show("Do You Want To Delete ?", "Versys SmartLink - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance("Deleting...", Me) = True
                ' The mode is sent to the procedure as the Option parameter, so "Delete" chooses
                ' the delete action.
                pcOption = "Delete"

                Dim arrParam As New ArrayList
                Dim StrErrMessage As String
                Dim strPostResult As String()
                ' The list starts with "Occupation", followed by key=value pairs. Save builds the
                ' same shape with its own mode.
                With arrParam
                    .Add("Occupation")
                    .Add("Option=" & pcOption)
                    .Add("cOccupationCode=" & ntxtOccupationCode.Text)
                    .Add("cOccupationName=" & ctxtOccupationName.Text.Trim)
                End With
                StrErrMessage = CStr(ClsSBC.PostRecord("PC_UTI_OCCUP", arrParam, cApexConSTR, cApexUserID, cApexDBList(0), 1))
                WaitForm.Instance("Loading...", Nothing) = False
                ' The reply is split on "AXIS". On failure, the first piece minus its
                ' two-character prefix is shown. For example, "XXno rightsAXISdetail" shows "no
                ' rights".
                strPostResult = Split(StrErrMessage, "AXIS")

                ' A reply that does not start with "NB" leaves the form and table unchanged.
                If StrErrMessage.Substring(0, 2) <> "NB" Then
                    XtraMessageBox.Show(strPostResult(0).Substring(2), "Versys SmartLink - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                arrParam.Clear()
                Call ReClassData()

                If pcOption = "Delete" Then
                    XtraMessageBox.Show("Deleted Successfully", "Versys SmartLink - " & Text, MessageBoxButtons.OK)
                End If

                'Buttons
                tb.LD_EnableDisableToolBar(brMainMenu, "Save")
                objCmnFunctions.LD_ClearControls(Me)
                objCmnFunctions.LD_EnableChange(Me, False)

                ' After the reload, the first remaining row is shown. If the table is now empty,
                ' the grid is unbound so it no longer lists the deleted record.
                If dtHeader.Rows.Count <> 0 Then
                    Call ReFillData(dtHeader.Rows(0).Item(0).ToString)
                    Call ReFillGrid()
                    Me.DNFillDisplay.Enabled = True
                Else
                    'no data viewing
                    grConUTIOccuMaster.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub ExitScreen() Handles Me.ExitClicked
        If XtraMessageBox.Show("Exit Screen ?", "Versys SmartLink - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before Close so FormClosing lets the close through and the Leave and Validating
            ' checks skip their prompts while focus leaves the boxes.
            blnClosing = True
            ' Switches these main-menu entries back on when this screen closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutioccupation.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    Private Sub Reset() Handles Me.ResetClicked
        If XtraMessageBox.Show("Do You Want To Reset ?", "Versys SmartLink - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Any unsaved Add or Edit work is dropped, and the form returns to read-only View
            ' mode.
            pcOption = "View"
            blnResetDone = True
            objCmnFunctions.LD_ClearControls(Me)
            objCmnFunctions.LD_EnableChange(Me, False)
            ' The toolbar gets the same state as after Load: everything enabled except Save.
            For Each tlcButton As Object In brMainMenu.Items
                If tlcButton.Name = "Save" Then
                    tlcButton.Enabled = False
                Else
                    tlcButton.Enabled = True
                End If
            Next
            ' The table is reloaded from the database, and the first row is shown if there is one.
            Call ReClassData()
            If dtHeader.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                Call ReFillData(dtHeader.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

    Private Sub Save() Handles Me.SaveClicked
        ' Yes validates and posts, No goes back to editing, and Cancel discards changes and
        ' returns to View.
        Dim Btn As String = XtraMessageBox.Show("Do You Want To Save ?", "Versys SmartLink - " & Text, MessageBoxButtons.YesNoCancel)
        Select Case Btn
            Case DialogResult.Yes
                ' The code must pass CheckEmpty before anything else is checked.
                If CheckEmpty(ntxtOccupationCode.Text) Then
                    XtraMessageBox.Show("Please Enter Valid Occupation Code", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtOccupationCode.Focus()
                Else
                    If ctxtOccupationName.Text.Trim <> Nothing Then
                        ' A name whose first non-blank character is a digit is rejected. For
                        ' example, "9 Clerks" fails while "Clerk 9" passes.
                        If IsNumeric(ctxtOccupationName.Text.Trim.Substring(0, 1)) Then
                            If Char.IsDigit(ctxtOccupationName.Text.Trim.Chars(0)) Then
                                XtraMessageBox.Show("Occupation Name Should Not Start With No", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ctxtOccupationName.Focus()
                                Exit Sub
                            End If
                        End If
                    End If

                    If CheckEmpty(ctxtOccupationName.Text) Then
                        XtraMessageBox.Show("Please Enter Valid Occupation Name", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtOccupationName.Focus()
                    Else
                        Dim ObjClsValidate As New clsValidate
                        Dim StrResult As String = ""
                        Dim sql As String = " "
                        sql &= "SELECT COUNTRYCODE "
                        sql &= "FROM RTA_COUNTRY "
                        ' The name is upper-cased and single quotes are doubled before it is put
                        ' in the literal. For example, "o'neil" becomes 'O''NEIL'.
                        sql = sql & "WHERE UPPER(COCCUPATIONNAME)= '" & UCase(ctxtOccupationName.Text.Trim).Replace("'", "''") & "'"

                        If pConSBC = "SBC" Then
                            pcstr = CStr(Rnd())
                            sql = sql & " -- " & pcstr
                            Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & sql)
                            sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & sql)
                        End If

                        StrResult = ObjClsValidate.GetRecord(sql, CInt(pConSBC))

                        ' An empty result from GetRecord stops the save and sends focus back to
                        ' the name.
                        If StrResult = "" Then
                            XtraMessageBox.Show("Data Validation not Done", Me.Text)
                            ctxtOccupationName.Focus()
                        Else
                            WaitForm.Instance("Saving...", Me) = True
                            Dim arrParam As New ArrayList
                            With arrParam
                                .Add("Occupation")
                                ' The current mode ("Add" or "Edit") is sent as Option, so the
                                ' same call serves both inserts and updates.
                                .Add("Option=" & pcOption)
                                .Add("cOccupationCode=" & ntxtOccupationCode.Text)
                                .Add("cOccupationName=" & ctxtOccupationName.Text.Trim)
                            End With
                            Dim StrErrMessage As String = CStr(ClsSBC.PostRecord("PC_UTI_OCCUP", arrParam, cApexConSTR, cApexUserID, cApexDBList(0), 1))
                            WaitForm.Instance("Loading...", Nothing) = False

                            Dim strPostResult As String()
                            strPostResult = Split(StrErrMessage, "AXIS")

                            ' On failure the mode and unlocked fields are kept, so the user can
                            ' correct the entry and save again.
                            If StrErrMessage.Substring(0, 2) <> "NB" Then
                                XtraMessageBox.Show(strPostResult(0).Substring(2), "Versys SmartLink - " & Text, MessageBoxButtons.OK)
                            Else
                                ' On success, the whole reply after its two-character prefix is
                                ' shown as the confirmation.
                                XtraMessageBox.Show(StrErrMessage.Substring(2), "Versys SmartLink - " & Text, MessageBoxButtons.OK)
                                arrParam.Clear()

                                ' The table is reloaded and the saved code is shown again from the
                                ' database. Then the form is locked and the mode goes back to
                                ' View.
                                Call ReClassData()
                                Call ReFillData(ntxtOccupationCode.Text)
                                Call ReFillGrid()

                                'Buttons
                                tb.LD_EnableDisableToolBar(brMainMenu, "Save")
                                objCmnFunctions.LD_EnableChange(Me, False)
                                Me.DNFillDisplay.Enabled = True
                                pcOption = "View"
                            End If
                        End If
                    End If
                End If
            Case DialogResult.No
                ' Answering No keeps the entered values. The code box is re-enabled only in Add
                ' mode, because in Edit mode it identifies the record.
                objCmnFunctions.LD_EnableChange(Me, True)
                Me.ntxtOccupationCode.Enabled = IIf(pcOption = "Add", True, False)
                ' If the mode is neither Add nor Edit, it becomes "Cancel", which the grid
                ' handlers treat like View.
                If pcOption <> "Add" And pcOption <> "Edit" Then pcOption = "Cancel"
            Case DialogResult.Cancel
                pcOption = "Cancel"
                ' Cancel throws away the typed values and reloads the table. It then shows the
                ' grid's focused row, or row 0 when no row is focused.
                objCmnFunctions.LD_ClearControls(Me)
                objCmnFunctions.LD_EnableChange(Me, False)
                For Each tlcButton As Object In brMainMenu.Items
                    If tlcButton.Name = "Save" Then
                        tlcButton.Enabled = False
                    Else
                        tlcButton.Enabled = True
                    End If
                Next
                Call ReClassData()
                If dtHeader.Rows.Count > 0 Then
                    Dim lnCurRowCount As Integer = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex

                    ' GetFocusedDataSourceRowIndex is negative when the grid has no focused data
                    ' row. For example, a focused index of 3 sets navigator position 3 and shows
                    ' dtHeader row 3.
                    If lnCurRowCount >= 0 Then
                        Me.DNFillDisplay.Position = Me.grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
                        Call ReFillData(dtHeader.Rows(lnCurRowCount).Item(0).ToString)
                    Else
                        Me.DNFillDisplay.Position = 0
                        Call ReFillData(dtHeader.Rows(0).Item(0).ToString)

                    End If

                    Call ReFillGrid()
                End If

                Me.DNFillDisplay.Enabled = True
        End Select
    End Sub




    Private Sub Search() Handles Me.SearchClicked
        Dim clientbrowse As New frmCommonSearch
        Dim lnCurRow As Integer = 0
        ' Clears the shared search return value before the dialog runs.
        pcSearch = ""
        Dim Condition As String = ""
        Condition &= "SELECT NOCCUPATIONCODE,"
        Condition &= "COCCUPATIONNAME FROM UTI_USCIFOCCUP"

        If pConSBC = "SBC" Then
            pcstr = CStr(Rnd())
            Condition = Condition & " -- " & pcstr
            Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & Condition)
            Condition = CommonCryptoEngine.EncryptSql(Condition, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & Condition)
        End If

        Dim StrArr() As String
        With clientbrowse
            .pcColWidth = "800"
            .Height = 348
            .SearchSQL = Condition
            .pcSearchFormCap = "SEARCH UTI Occupation Master"
            .Height = 348
            .SearchSQL = Condition

            .OrderBy = "order by NOCCUPATIONCODE"
            ' Each search field is written as Label=COLUMN, and entries are separated by "~".
            .SearchFiledsList = "Code=NOCCUPATIONCODE~Name=COCCUPATIONNAME"
            .ShowDialog(Me)
        End With

        ' The dialog returns "~"-separated values with the code first. An empty code makes
        ' ReFillData return without changing the boxes.
        StrArr = Split(clientbrowse.pcSearchRetString, "~")
        Call ReFillData(StrArr(0))
        ' Val reads the leading number, so "12" gives 12 and empty text gives 0.
        lnCurRow = CInt(Val(StrArr(0).ToString))

        ' When the dialog reports position 0, the grid row is found by code value instead.
        ' LocateByValue returns Integer.MinValue when no row matches, and the focus then stays
        ' where it was.
        If clientbrowse.pnNetPosition = 0 Then
            Dim lnRowHandle As Integer = LocateByValue(grVwUTIOccuMaster, "NOCCUPATIONCODE", lnCurRow)

            If lnRowHandle <> Integer.MinValue Then
                grVwUTIOccuMaster.FocusedRowHandle = lnRowHandle
            End If
        Else
            Me.DNFillDisplay.Position = clientbrowse.pnNetPosition
            grVwUTIOccuMaster.FocusedRowHandle = clientbrowse.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' This Event For Navigation Button Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' 
    Private Sub DnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Moves through dtHeader by hand. The new index is worked out from the button type and
            ' used only if it is in range.
            Dim lnStartPos As Integer = DNFillDisplay.Position           'Get the Current Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnStartPos = 0
                Case "Last"
                    ' Last is Count - 1. For example, with 5 rows it moves to index 4.
                    lnStartPos = dtHeader.Rows.Count - 1
                Case "Next"
                    lnStartPos = lnStartPos + 1
                Case "Prev"
                    lnStartPos = lnStartPos - 1
            End Select

            ' Out-of-range moves are ignored. For example, Next from index 4 of 5 rows gives 5,
            ' which fails the test, so nothing is reloaded.
            If lnStartPos >= 0 And lnStartPos < dtHeader.Rows.Count Then        'Check the boundaries
                Call ReFillData(dtHeader.Rows(lnStartPos).Item(0).ToString)
                grVwUTIOccuMaster.FocusedRowHandle = lnStartPos
            End If
            ' The navigation is written to the audit log on every button click, even when the
            ' boundary test blocked the move.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutioccupation)
        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub

#Region "Data Filling Process"

    ''' <summary>
    ''' Binds the grid to dtHeader's default view as read-only and fits the column widths. An empty
    ''' table leaves the grid's current source untouched.
    ''' </summary>
    Private Sub ReFillGrid()
        If dtHeader IsNot Nothing Then
            If dtHeader.Rows.Count > 0 Then
                grConUTIOccuMaster.DataSource = dtHeader.DefaultView
                grVwUTIOccuMaster.OptionsBehavior.Editable = False
                Call LD_AutoAdjustGridColumnWidth(grVwUTIOccuMaster)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicking the grid shows the clicked row in the text boxes and moves the navigator, except
    ''' while adding or editing.
    ''' </summary>
    Private Sub grConUTIOccuMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConUTIOccuMaster.Click

        If pcOption = "Add" Or pcOption = "Edit" Then
            Exit Sub
        End If

        ' The grid is bound to dtHeader.DefaultView without sorting, so this data-source index
        ' doubles as a dtHeader row index and a navigator position.
        Dim lnCurRowCount As Integer = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex

        If lnCurRowCount >= 0 Then
            Me.DNFillDisplay.Position = Me.grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
            Call ReFillData(dtHeader.Rows(lnCurRowCount).Item(0).ToString)
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Checks a new code when focus leaves the code box, but only in Add mode and while the form is
    ''' not closing. Focus is sent back until the code is non-empty, passes CheckEmpty and is not
    ''' already used.
    ''' </summary>
    Private Sub ntxtOccupationCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtOccupationCode.Leave
        If Not blnClosing Then
            If pcOption = "Add" Then
                If ntxtOccupationCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Please Enter Occupation Code", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtOccupationCode.Focus()
                    Exit Sub
                End If
                If CheckEmpty(ntxtOccupationCode.Text) Then
                    XtraMessageBox.Show("Please Enter Valid Occupation Code", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtOccupationCode.Focus()
                    Exit Sub
                End If
                ' OccupationCodeExist returns False when the code is already taken, so Not means a
                ' duplicate was found.
                If Not OccupationCodeExist(ntxtOccupationCode.Text) Then
                    ntxtOccupationCode.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks the code up in UTI_USCIFOCCUP. It returns True when no row matches, and when a row
    ''' matches it shows an error, refocuses the code box and returns False.
    ''' </summary>
    Public Function OccupationCodeExist(ByVal cOccupationCode As String) As Boolean
        Dim dt As DataTable
        Dim sql
        Dim cMessage As String = ""
        sql = ""

        sql &= "SELECT * "
        sql &= "from UTI_USCIFOCCUP "
        ' The code is compared as a quoted text literal, with single quotes doubled and
        ' surrounding blanks trimmed.
        sql &= "WHERE NOCCUPATIONCODE = '" & cOccupationCode.Trim.Replace("'", "''") & "'"

        If pConSBC = "SBC" Then
            pcstr = CStr(Rnd())
            sql = sql & " -- " & pcstr
            Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & sql)
        End If

        ' The status in cMessage is not examined here. Only the row count decides the result.
        dt = ClsSBC.GetDataTable(sql, cApexConSTR, cApexUserID, cApexDBList(0), cMessage, pConSBC)

        If dt.Rows.Count > 0 Then
            XtraMessageBox.Show("Occupation Code Already Exist", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtOccupationCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Keeps the navigator position and text boxes in step when the grid's focused row changes,
    ''' except during Add or Edit.
    ''' </summary>
    Private Sub grVwUTIOccuMaster_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTIOccuMaster.FocusedRowChanged
        If pcOption = "Add" Or pcOption = "Edit" Then
            Exit Sub
        End If
        Dim lnCurRowCount As Integer = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
        If lnCurRowCount >= 0 Then
            Me.DNFillDisplay.Position = lnCurRowCount
            Call ReFillData(dtHeader.Rows(lnCurRowCount).Item(0).ToString)
        End If
    End Sub


    ''' <summary>
    ''' Loads all occupations into a separate table and passes it to ShowDataTable. Nothing happens
    ''' when the query returns no rows.
    ''' </summary>
    Private Sub PrintList() Handles Me.PrintClicked
        Try
            Dim dtTmpTable As DataTable
            Dim Condition As String = ""
            Dim cMessage As String = ""
            Condition = ""

            Condition &= "SELECT NOCCUPATIONCODE,"
            Condition &= "COCCUPATIONNAME "
            Condition &= "FROM UTI_USCIFOCCUP"

            If pConSBC = "SBC" Then
                pcstr = CStr(Rnd())
                Condition = Condition & " -- " & pcstr
                Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & Condition)
                Condition = CommonCryptoEngine.EncryptSql(Condition, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & Condition)
            End If

            dtTmpTable = GetTableData(Condition, pConSBC)
            If Not dtTmpTable Is Nothing Then
                If dtTmpTable.Rows.Count > 0 Then
                    ShowDataTable(dtTmpTable, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' When this form is maximised, the main menu form's logo and motto controls are sent behind
    ''' other controls.
    ''' </summary>
    Private Sub frmUtiOccuMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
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
    ''' Handles keys for both text boxes. F1 opens the help topic for whichever box raised the
    ''' event. F2 opens the bulk-add form, copies back any name it returns into that box, and
    ''' reloads the table and grid to include new entries.
    ''' </summary>
    Private Sub ctxtOccupationName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOccupationName.KeyDown, ntxtOccupationCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ntxtOccupationCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "UTI_Master_Occupation_code.htm")
                    Case "ctxtOccupationName"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "UTI_Master_Occupation_name.htm")

                End Select
            ElseIf e.KeyCode = Keys.F2 Then
                Dim frmcmnBulkMaster As New frmAddBulkMasters
                frmcmnBulkMaster.mcoption = "O"
                frmcmnBulkMaster.ShowDialog(Me)
                If Not frmcmnBulkMaster.pcutimastername = "" Then
                    ' sender is late-bound, so the returned name goes into whichever of the two
                    ' boxes had focus.
                    sender.Text = frmcmnBulkMaster.pcutimastername
                End If
                Call ReClassData()
                Call ReFillGrid()
            End If
        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the name when focus leaves the name box. Nothing is checked in View mode or while the
    ''' form is closing.
    ''' </summary>
    Private Sub ctxtOccupationName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOccupationName.Validating
        If Not blnClosing Then

            If pcOption = "View" Then
                Exit Sub
            End If

            ' An empty name is reported only in Add or Edit mode. In other modes it falls through
            ' to the CheckEmpty test below.
            If ctxtOccupationName.Text.Trim = "" And (pcOption = "Add" Or pcOption = "Edit") Then
                XtraMessageBox.Show("Please Enter Occupation Name", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOccupationName.Focus()
                Exit Sub
            End If

            ' The first character is tested only when the trimmed name is non-empty, so
            ' Substring(0, 1) always has a character to read.
            If ctxtOccupationName.Text.Trim <> "" AndAlso IsNumeric(ctxtOccupationName.Text.Trim.Substring(0, 1)) Then
                If Char.IsDigit(ctxtOccupationName.Text.Trim.Chars(0)) Then
                    XtraMessageBox.Show("Occupation Name Should Not Start With No", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtOccupationName.Focus()
                End If
            ElseIf CheckEmpty(ctxtOccupationName.Text) Then
                XtraMessageBox.Show("Please Enter Valid Occupation Name", "Versys SmartLink - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOccupationName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Outside Add and Edit, P and N press the navigator's Prev and Next buttons, which run
    ''' DnFillDisplay_ButtonClick, and F1 opens the list help topic.
    ''' </summary>
    Private Sub frmUtiOccuMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If pcOption <> "Add" And pcOption <> "Edit" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "UTI_Master_Occupation_list.htm")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arrow and other keys in the grid re-read the focused row, as a click does, so the text boxes
    ''' follow keyboard movement too.
    ''' </summary>
    Private Sub grConUTIOccuMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTIOccuMaster.KeyDown
        If pcOption = "Add" Or pcOption = "Edit" Then
            Exit Sub
        End If

        Dim lnCurRowCount As Integer = grVwUTIOccuMaster.GetFocusedDataSourceRowIndex

        If lnCurRowCount >= 0 Then
            Me.DNFillDisplay.Position = Me.grVwUTIOccuMaster.GetFocusedDataSourceRowIndex
            Call ReFillData(dtHeader.Rows(lnCurRowCount).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Turns each toolbar item name into its event. Names that are not listed do nothing, and
    ''' Option Compare Text makes the name match case-insensitive.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Create"
                    RaiseEvent CreateClicked()
                Case "Edit"
                    RaiseEvent EditClicked()
                Case "Save"
                    RaiseEvent SaveClicked()
                Case "Reset"
                    RaiseEvent ResetClicked()
                Case "Delete"
                    RaiseEvent DeleteClicked()
                Case "Browse"
                    RaiseEvent BrowseClicked()
                Case "Search"
                    RaiseEvent SearchClicked()
                Case "Exit"
                    RaiseEvent ExitClicked()
                Case "Print"
                    RaiseEvent PrintClicked()
            End Select
        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Queries one occupation by code and writes its code and name into the text boxes. On empty or
    ''' non-numeric input, or when no row comes back, the boxes are left as they were.
    ''' </summary>
    Private Sub ReFillData(ByVal strOccupationCode As String)
        Try
            Dim dtTmpTable As DataTable
            Dim Condition As String = ""
            ' In VB, an empty string equals Nothing, so both "" and Nothing stop here.
            If strOccupationCode = Nothing Then
                'no data viewing
                Exit Sub
            End If
            Dim cMessage As String = ""

            Condition = ""

            Condition &= "SELECT NOCCUPATIONCODE,"
            Dim lnOccupationCode As Decimal
            ' The code is parsed as a number with the current culture. For example, " 0012 "
            ' becomes 12, while "AB" fails and exits.
            If Not Decimal.TryParse(strOccupationCode.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, lnOccupationCode) Then
                'no data viewing
                Exit Sub
            End If

            Condition &= "COCCUPATIONNAME FROM UTI_USCIFOCCUP"
            ' The number is written with invariant formatting and without quotes. For example, 12
            ' gives "WHERE NOCCUPATIONCODE = 12".
            Condition = Condition & " WHERE NOCCUPATIONCODE = " & lnOccupationCode.ToString(Globalization.CultureInfo.InvariantCulture)

            If pConSBC = "SBC" Then
                pcstr = CStr(Rnd())
                Condition = Condition & " -- " & pcstr
                Logger.WriteLog(LogCategory.DEBUG, "Before Cipher GetDataTable --> With qry: " & Condition)
                Condition = CommonCryptoEngine.EncryptSql(Condition, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DEBUG, "After Encryption-->With qry : " & Condition)
            End If

            dtTmpTable = ClsSBC.GetDataTable(Condition, cApexConSTR, cApexUserID, cApexDBList(0), cMessage, pConSBC)
            ' A failure status is shown, but processing goes on and the row count of the returned
            ' table is still checked.
            If cMessage.Trim.Substring(0, 2) <> "NB" Then
                XtraMessageBox.Show(cMessage.Substring(3).Trim, "Versys SmartLink - " & Text, MessageBoxButtons.OK)
            End If

            If dtTmpTable.Rows.Count = 0 Then Exit Sub

            ' Values are trimmed before display, so padded database values appear without
            ' surrounding blanks.
            ntxtOccupationCode.Text = Trim(dtTmpTable(0)("NOCCUPATIONCODE").ToString)
            ctxtOccupationName.Text = Trim(dtTmpTable(0)("COCCUPATIONNAME").ToString)

        Catch ex As Exception
            Call ShowException(ex, Me)
        End Try
    End Sub

End Class
