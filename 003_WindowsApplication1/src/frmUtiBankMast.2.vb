' Maintains a table of bank codes and names: it lists them in a grid and a record navigator, shows
' one record in two text boxes, and adds, edits, deletes, browses, searches and exports them.
' Toolbar clicks and the Escape key become private events, and a handler in this class answers
' each one. The mode flag mCucat is shared by all of them: save sends it to the stored procedure,
' the leave checks only validate in modes "I" and "U", and the grid, navigator and keyboard
' handlers ignore input in those two modes. moDataTable holds the full list that FillDNFillDisplay
' loads, and both the navigator and the grid bind its DefaultView, so a row index in one is used
' as a position in the other. The form cannot be closed until the Exit handler confirms and sets
' IsExiting.
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmUtiBankMast
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the toolbar items on load and later switches them to preset states such as "New",
    ''' "Edit" and "Save".
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Full list ordered by code. The navigator position and the grid row handle are both used as
    ''' indexes into this table, and it is replaced each time the list is reloaded.
    ''' </summary>
    Dim moDataTable As New System.Data.DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag. It is "I" while adding, "U" while editing, "D" during a delete, "R" after a
    ''' refresh and "X" after a save or cancel, and its value is passed to the stored procedure as
    ''' the action.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Each toolbar action is routed through a private event so that the item-click handler and the
    ''' Escape key reach the same handler methods.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
    ''' <summary>
    ''' Set only by the Exit handler after confirmation. FormClosing refuses to close while it is
    ''' False, and both leave validators skip their checks once it is True.
    ''' </summary>
    Dim IsExiting As Boolean
    Private Property GridControl As Object
    ''' <summary>
    ''' The wait form is shown before the controls are built and is hidden again at the end of the
    ''' load handler's Try block.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Private Sub frmUtiBankMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close request is cancelled unless it comes through frmExit, which sets IsExiting
        ' first.
        If Not IsExiting Then e.Cancel = True
    End Sub
    Private Sub frmUtiBankMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape runs the same refresh handler as the toolbar, including its confirmation prompt.
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub frmUtiBankMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling the close button together with the FormClosing check leaves the Exit item as
        ' the only way to close the form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim arrIcon As ArrayList
            arrIcon = New ArrayList
            With arrIcon
                ' Each entry is a caption, with & marking its access key, followed by $ and a
                ' number passed as-is to LD_ToolBar. Other handlers compare item names such as
                ' "Add" and "Save".
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, arrIcon)
            ' The list must be loaded before the first row can be shown. With an empty table the
            ' boxes stay blank and the grid stays unbound.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            ' Fields stay read-only until Add or Edit. Every toolbar item is enabled except Save,
            ' which only makes sense during an add or an edit.
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Items are typed as Object, so name and enabled are resolved late, at run time.
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Me) = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads every bank ordered by code into moDataTable. The aliases NBANKCODE and CBANKNAME
    ''' matter: Find looks up grid rows by the column "NBANKCODE".
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrStr As String = ""
            Dim lcstring As String = ""
            lcstring = ""
            lcstring += " Select tblUtiBankMast.nBankcode As NBANKCODE, tblUtiBankMast.cBankname As CBANKNAME  "
            lcstring += " From tblUtiBankMast tblUtiBankMast Order by tblUtiBankMast.nBankcode "
            moDataTable = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' The error string starts with "99" on success. Any other prefix is shown from
            ' character 3 on, and the navigator is left unchanged.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is bound to the same DefaultView that FillGrid later gives to the
            ' grid.
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches one row by code and copies it into the two text boxes. The code is trimmed and its
    ''' quotes are doubled, so " 12 " is sent as '12'. Comparing to Nothing is also True for an
    ''' empty string, so "" exits before any query runs.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcErrStr As String = ""
            Dim lcstring As String = ""
            lcstring = ""
            If Lcstr = Nothing Then Exit Sub
            lcErrStr = ""
            lcstring = ""
            lcstring += " Select tblUtiBankMast.nBankcode As nBankcode,tblUtiBankMast.cBankname As cBankname "
            lcstring += " From tblUtiBankMast tblUtiBankMast Where tblUtiBankMast.nBankcode =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            Dim mDatatable As DataTable
            mDatatable = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' Unlike FillDNFillDisplay, this does not stop after an error. An empty result then
            ' leaves the boxes as they were.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErrStr.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If mDatatable.Rows.Count = 0 Then
                Exit Sub
            End If

            ntxtBankCode.Text = Trim(mDatatable(0).Item("nBankcode").ToString)
            ctxtBankName.Text = Trim(mDatatable(0).Item("cBankname").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the clicked item's Name to the matching private event. An unknown name does nothing.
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
    ''' Starts an add: the role check, then clearing the fields, setting mode "I" and unlocking
    ''' them. Refresh and Exit are disabled and the navigator is locked, so the mode can only be
    ''' left through Save.
    ''' </summary>
    Private Sub frmUtiBankMast_frmAdd() Handles Me.frmAdd
        If Not Checkrole("BANKMASTERADD", "Bank Add") Then Exit Sub
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each itm As Object In brMainMenu.Items
            If itm.name = "Refresh" Or itm.name = "Exit" Then
                itm.enabled = False
            End If
        Next
        DNFillDisplay.Enabled = False
        ctxtBankName.Text = ""
        ntxtBankCode.Focus()
    End Sub
    ''' <summary>
    ''' Opens the shared browse dialog on the full list. The aliases become column headers and
    ''' "100,200" gives one width per column. An empty return string means nothing was picked.
    ''' </summary>
    Private Sub frmUtiBankMast_frmBrowse() Handles Me.frmBrowse
        Dim FrmCommonBrowse As New FrmCommonBrowse
        Dim Lcstring As String = ""
        Lcstring = ""
        Lcstring += " Select tblUtiBankMast.nBankcode as ""Bank-Code"",tblUtiBankMast.cBankname as ""Bank Name"" "
        Lcstring += " from tblUtiBankMast tblUtiBankMast Order by tblUtiBankMast.nBankcode "
        With FrmCommonBrowse
            .pcBrowFormCap = "Browse : UTI-Bank Master"
            .pcColWidth = "100,200"
            .pcBrowQuery = Lcstring
            .pcBrowseInputString = "nBankcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            ' The returned string is used as the code to display. pnNetPosition serves as both the
            ' navigator position and the grid row handle, and these match only while the grid
            ' order matches moDataTable.
            DisplayRecords(FrmCommonBrowse.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
            grVwUTIBankMaster.FocusedRowHandle = .pnNetPosition
        End With
    End Sub
    ''' <summary>
    ''' Deletes the record currently shown, after the role check, a non-empty list and a Yes answer.
    ''' The procedure gets mode "D" plus the text box values as fields joined by ¥, with the value
    ''' last.
    ''' </summary>
    Private Sub frmUtiBankMast_frmDelete() Handles Me.frmDelete
        If Not Checkrole("BANKMASTERDEL", "Bank Delete") Then Exit Sub
        If moDataTable.Rows.Count = 0 Then XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK) : Exit Sub
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            mCucat = "D"
            Dim lcErrStr As String
            Dim larrlst As ArrayList
            larrlst = New ArrayList
            With larrlst
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" + mCucat)
                .Add("inbankcode¥I¥C¥" + ntxtBankCode.Text)
                .Add("icbankname¥I¥C¥" + ctxtBankName.Text.Trim)
            End With
            lcErrStr = LD_ExecProcedure("ZENSATRO.SP_UTIBANKMAST", larrlst, gcUserId, gcUserPass, gcDataString(0), 1)
            ' Setting the instance to False hides the wait form that was opened as "Deleting...".
            WaitForm.Instance("Loading...", Me) = False
            ' Failure text is the first ~ separated part with its two-character prefix removed.
            Dim aAlpha() As String = Split(lcErrStr, "~")
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(aAlpha(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' After deleting, the list is reloaded and the first remaining row is shown. When the
            ' table is empty the grid is unbound instead.
            FillDNFillDisplay()
            If mCucat = "D" Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConUTIBankMaster.DataSource = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts an edit in mode "U". The code box stays disabled because the code identifies the row
    ''' that the procedure updates, so only the name can change.
    ''' </summary>
    Private Sub frmUtiBankMast_frmEdit() Handles Me.frmEdit
        If Not Checkrole("BANKMASTEREDIT", "Bank Edit") Then Exit Sub
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Refresh" Or itm.name = "Exit" Then
                    itm.enabled = False
                End If
            Next
            ntxtBankCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtBankName.Focus()
        Else : XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' IsExiting must be set before Close, or FormClosing would cancel it. The listed frmMenu
    ''' entries are re-enabled before closing.
    ''' </summary>
    Private Sub frmUtiBankMast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutibank.Enabled = True
            End With
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, clears the fields, locks them, reloads the list and shows its first row.
    ''' Mode "R" lets the grid and navigator handlers respond again.
    ''' </summary>
    Private Sub frmUtiBankMast_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            Else
                grConUTIBankMaster.DataSource = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Three-way prompt. Yes validates and writes, No returns to editing with the mode kept, and
    ''' Cancel discards the changes and reloads.
    ''' </summary>
    Private Sub frmUtiBankMast_frmSave() Handles Me.frmSave
        Dim nAns As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        ' The DialogResult is stored as its number in a String and then compared with the
        ' MsgBoxResult constants. This works because Yes, No and Cancel share the values 6, 7 and
        ' 2 in both enums.
        If nAns = vbYes Then
            If Code_NoJunk(ntxtBankCode.Text) Then
                XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ntxtBankCode.Focus() : Exit Sub
            End If
            ' The first-character check runs only on a non-blank name, so Substring(0, 1) always
            ' has a character to read.
            If Not ctxtBankName.Text.Trim = Nothing Then
                If IsNumeric(ctxtBankName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus() : Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtBankName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtBankName.Focus() : Exit Sub
            End If
            ' The name must match an entry in the external account list, compared upper-cased and
            ' trimmed. For example, " abc bank " is looked up as 'ABC BANK'. An empty result
            ' rejects the save and points the user to F2.
            Dim objValidate As New clsValidate
            Dim DataTable = ""
            Dim Lcstring = " "
            Lcstring += " Select upper(trim(bankaccts.fibsacct)) as ""Name"" "
            Lcstring += " from ldbo.bankaccts@cmldlink "
            Lcstring += " Where upper(trim(bankaccts.fibsacct)) = '" & UCase(ctxtBankName.Text.Trim).Replace("'", "''") & "'"
            DataTable = objValidate.GetRecord(Lcstring)
            If DataTable = "" Then
                XtraMessageBox.Show("Invalid Bank Name, Press F2 For Help", Me.Text)
                ctxtBankName.Focus()
                Exit Sub
            End If


            ' Code uniqueness is not checked here. It is checked only when leaving the code box in
            ' mode "I", through BankCodeExist.
            WaitForm.Instance("Saving...", Me) = True
            Dim lcErrStr As String
            Dim larrlst As ArrayList
            larrlst = New ArrayList
            With larrlst
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" + mCucat)
                .Add("icbankcode¥I¥C¥" + ntxtBankCode.Text)
                .Add("icbankname¥I¥C¥" + ctxtBankName.Text.Trim)
            End With
            lcErrStr = LD_ExecProcedure("ZENSATRO.SP_UTIBANKMAST", larrlst, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Me) = False
            Dim aAlpha() As String = Split(lcErrStr, "~")
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(aAlpha(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the text after the "99" prefix is shown. The list is then reloaded and
            ' the saved code is redisplayed before mode "X" unblocks the grid handlers.
            XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            DisplayRecords(ntxtBankCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            mCucat = "X"
        ElseIf nAns = vbNo Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' mCucat keeps its mode so the next save sends it again. The code box is re-enabled only
            ' when the form was adding a record, never while editing one.
            ntxtBankCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf nAns = vbCancel Then
            ' Discards the edits: mode "X", cleared and locked fields, and a reloaded list.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                Dim nFocusRow As Integer

                ' The grid ignored focus changes during the add or edit, so this is still the row
                ' that was focused before. A negative index falls back to the first row.
                nFocusRow = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
                If nFocusRow >= 0 Then
                    DNFillDisplay.Position = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
                    DisplayRecords((moDataTable.Rows(nFocusRow).Item(0).ToString))
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the shared search dialog. In SearchFiledsList, § separates a label from its column and
    ''' ¥ separates the fields.
    ''' </summary>
    Private Sub frmUtiBankMast_frmFind() Handles Me.frmFind
        Dim FrmObj As New frmCommonSearch
        Dim larrSearchList() As String
        Dim lnFocusrow As Integer
        Dim lcstring = ""
        lnFocusrow = 0
        With FrmObj
            .pcSearchFormCap = "Find : UTI-Bank Master"
            lcstring = ""
            lcstring += " Select tblUtiBankMast.nBankcode as ""Bank-Code"",tblUtiBankMast.cBankname as ""Bank Name"" "
            lcstring += " From tblUtiBankMast tblUtiBankMast"
            pHelpon = ""
            With FrmObj
                .pcColWidth = "100,200"
                .Height = 348
                .SearchSQL = lcstring
                .OrderBy = "Order by tblUtiBankMast.nBankcode"
                .SearchFiledsList = "Bank Code§tblUtiBankMast.nBankcode¥Bank Name§tblUtiBankMast.cBankname"
                .ShowDialog(Me)
            End With
        End With
        ' The first ¥ separated part of the result is taken as the code. If it is empty,
        ' DisplayRecords returns at once and Val gives 0.
        larrSearchList = Split(FrmObj.pcSearchRetString, "¥")
        DisplayRecords(larrSearchList(0))
        lnFocusrow = Val(larrSearchList(0).ToString)
        ' A zero position makes the grid row be found by its NBANKCODE value, and Integer.MinValue
        ' is treated as no match. Any other position is used directly as both the navigator
        ' position and the grid row handle.
        If FrmObj.pnNetPosition = 0 Then
            Dim nRowHandle As Integer = GetRowHandleByColumnValue(grVwUTIBankMaster, "NBANKCODE", lnFocusrow)
            If Not nRowHandle = Integer.MinValue Then grVwUTIBankMaster.FocusedRowHandle = nRowHandle
        Else
            DNFillDisplay.Position = FrmObj.pnNetPosition
            grVwUTIBankMaster.FocusedRowHandle = FrmObj.pnNetPosition
        End If
    End Sub
    ''' <summary>
    ''' Works out the target row index from the button type: First is 0, Last is Count-1, and Next
    ''' or Prev adds or subtracts 1 from the current position.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim nPosition As Integer

            nPosition = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    nPosition = 0
                Case "Last"
                    nPosition = moDataTable.Rows.Count - 1
                Case "Next"
                    nPosition = nPosition + 1
                Case "Prev"
                    nPosition = nPosition - 1
            End Select

            ' Out-of-range targets are ignored. For example, Next on the last of 5 rows gives 5,
            ' which is not less than 5, so nothing changes. The navigation is logged either way.
            If nPosition >= 0 And nPosition < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(nPosition).Item(0).ToString)
                grVwUTIBankMaster.FocusedRowHandle = nPosition
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutibank)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by both boxes. F1 opens a help topic chosen by the sender's name. F2 opens the bulk
    ''' master form, copies any name it returns into the box that raised the key, and then reloads
    ''' the list and grid.
    ''' </summary>
    Private Sub ctxtBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles ctxtBankName.KeyDown, ntxtBankCode.KeyDown

        Try

            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ntxtBankCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2379")
                    Case "ctxtBankName" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2380")
                End Select
            End If
            If e.KeyCode = Keys.F2 Then
                Dim AddForm As New frmAddBulkMasters
                AddForm.mcoption = "UTIBANK"
                AddForm.ShowDialog(Me)
                If Not AddForm.pcutimastername = "" Then
                    sender.Text = AddForm.pcutimastername
                End If
                FillDNFillDisplay()
                FillGrid()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Runs only in modes "I" and "U" and not while exiting. Each failing check puts focus back in
    ''' the box, so the user cannot leave it while the name is invalid. The blank check comes first
    ''' so that Substring(0, 1) always has a character.
    ''' </summary>
    Private Sub ctxtBankName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtBankName.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtBankName.Text.Trim = "" Then
                    XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus() : Exit Sub
                End If
                If IsNumeric(ctxtBankName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus() : Exit Sub
                End If
                If Code_NoJunk(ctxtBankName.Text) Then
                    XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus() : Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only while adding. It checks for a blank code, then junk characters, then a duplicate,
    ''' and refocuses the box on each failure.
    ''' </summary>
    Private Sub ntxtBankCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtBankCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then
                If ntxtBankCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ntxtBankCode.Focus() : Exit Sub
                End If
                If Code_NoJunk(ntxtBankCode.Text) Then
                    XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ntxtBankCode.Focus() : Exit Sub
                End If
                ' The text is converted to Integer for the parameter, so "015" is looked up as 15.
                If Not BankCodeExist(ntxtBankCode.Text) Then
                    ntxtBankCode.Focus() : Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Despite the name, returns True when the code is free. When a row with that code exists, it
    ''' shows a message and returns False. The Integer parameter keeps the value unquoted in the
    ''' query.
    ''' </summary>
    Function BankCodeExist(ByVal nBankcode As Integer) As Boolean
        Dim lcstring As Object
        Dim mDtable As DataTable
        Dim lcErrStr = ""
        lcstring = " "
        lcstring += " Select tblUtiBankMast.nBankcode as nBankcode "
        lcstring += " from tblUtiBankMast tblUtiBankMast "
        lcstring += " Where tblUtiBankMast.nBankcode = " & nBankcode
        mDtable = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
        If mDtable.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ntxtBankCode.Focus()
            BankCodeExist = False
        Else
            BankCodeExist = True
        End If
    End Function
    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator and makes it read-only. With no rows
    ''' the grid is left as it is, so callers unbind it themselves.
    ''' </summary>
    Private Sub FillGrid()
        grVwUTIBankMaster.ColumnPanelRowHeight = 30
        If Not moDataTable Is Nothing Then
            If moDataTable.Rows.Count > 0 Then
                grConUTIBankMaster.DataSource = moDataTable.DefaultView
                grVwUTIBankMaster.OptionsBehavior.Editable = False
                SetGridFeatures(grVwUTIBankMaster)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clicking the grid moves the navigator to the focused data-source row and displays that row.
    ''' A negative index means no data row is focused, and the click is ignored while adding or
    ''' editing.
    ''' </summary>
    Private Sub grConUTIBankMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConUTIBankMaster.Click
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim nFocusRow As Integer

        nFocusRow = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
        If nFocusRow >= 0 Then
            DNFillDisplay.Position = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords((moDataTable.Rows(nFocusRow).Item(0).ToString))
        End If
    End Sub
    ''' <summary>
    ''' Keeps the navigator and text boxes in step with grid focus, using the data-source index,
    ''' except while adding or editing.
    ''' </summary>
    Private Sub grVwUTIOccuMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTIBankMaster.FocusedRowChanged
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim nFocusRow As Integer

        nFocusRow = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
        If nFocusRow >= 0 Then
            DNFillDisplay.Position = nFocusRow
            DisplayRecords((moDataTable.Rows(nFocusRow).Item(0).ToString))
        End If
    End Sub
    ''' <summary>
    ''' Exports the full list with display headers through a separate query, and opens the
    ''' spreadsheet only when at least one row is returned.
    ''' </summary>
    Private Sub frmUtiBankMast_frmExcel() Handles Me.frmExcel
        Try
            Dim lcstring As String = ""
            Dim lcErrStr As String = ""
            Dim dtExcelData As DataTable
            lcstring = ""
            lcstring += " Select tblUtiBankMast.nBankcode as ""Bank-Code"",tblUtiBankMast.cBankname as ""Bank Name"" "
            lcstring += " from tblUtiBankMast tblUtiBankMast Order by tblUtiBankMast.nBankcode "
            dtExcelData = GetDataTable(lcstring)
            If dtExcelData IsNot Nothing Then
                If dtExcelData.Rows.Count > 0 Then FrmSpreadSheet.ShowDocument(dtExcelData, Me, True, Nothing, Nothing, False, True, False)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When maximised, sends the listed frmMenu controls to the back.
    ''' </summary>
    Private Sub frmUtiBankMast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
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
    ''' Does nothing in modes "I" and "U". Otherwise P and N press the navigator's Prev and Next
    ''' buttons, which runs its ButtonClick handler, and F1 opens the form's help topic.
    ''' </summary>
    Private Sub frmUtiBankMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        If e.KeyCode = Keys.P Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
        ElseIf e.KeyCode = Keys.N Then
            DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2991")
        End If
    End Sub
    ''' <summary>
    ''' Same focus-to-record sync as the grid click, run on key presses in the grid.
    ''' </summary>
    Private Sub grConUTIBankMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTIBankMaster.KeyDown
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim nFocusRow As Integer
        nFocusRow = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
        If nFocusRow >= 0 Then
            DNFillDisplay.Position = grVwUTIBankMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords((moDataTable.Rows(nFocusRow).Item(0).ToString))
        End If
    End Sub
    ''' <summary>
    ''' The frmMenu item returned here is the same one passed to the navigation audit log.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Menu = frmMenu.mnuutibank
        End Get
    End Property
  
End Class
