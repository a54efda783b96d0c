' Maintains a table of bill categories, each a code with a description, in a form that pairs a
' grid and a data navigator with two text boxes. Load builds the toolbar and reads every row into
' moDataTable, which feeds both the navigator and the grid; DisplayRecords then re-reads one row
' by code to fill the text boxes. Toolbar clicks pass through BarManager_ItemClick into private
' events, each handled by a method of this form, and mCucat carries the current mode between them:
' Save sends it to the stored procedure and the key handlers test it. After each successful save
' or delete the table is reloaded and a record is redisplayed, and the form can only close once
' the Exit handler has set IsExiting. Option Compare Text makes every string "=" in this file
' case-insensitive, including the toolbar item names, mode letters and the "99" result prefix.
Option Compare Text

Public Class frmBillCategoryMaster

    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds every category ordered by code and is replaced on each reload; positions read from the
    ''' navigator and the grid are used directly as indexes into its Rows.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode letter set by the handlers: "I" in Add, "U" in Edit, "D" in Delete, "R" in Refresh or
    ''' Escape, "X" on a cancelled save, "S" in Search.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' One parameterless delegate per toolbar action, used only to type the private events below.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmSearchEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmExcelEventHandler()

    ''' <summary>
    ''' These events are raised only by this form and each is handled here through Handles Me.frmX,
    ''' so a toolbar click and a key press can share one handler.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmSearch As frmSearchEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler

    ''' <summary>
    ''' Stays False until the user confirms Exit; FormClosing cancels every close while it is False.
    ''' </summary>
    Private IsExiting As Boolean


    ''' <summary>
    ''' The wait form is shown before the controls are built and is hidden again at the end of Load
    ''' or in its error handler.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance.Caption = "Loading..."
        WaitForm.Instance.Visible = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Cancelling here stops any close request, including Alt+F4, unless frmExit has first set
    ''' IsExiting.
    ''' </summary>
    Private Sub frmBillCategoryMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting Then
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Outside insert and update, Escape sets the mode to "R" before raising refresh, so the mode
    ''' stays "R" even if the user then answers No to the prompt.
    ''' </summary>
    Private Sub frmBillCategoryMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' While inserting or updating, the KeyDown handler raises the refresh prompt instead.
        If e.KeyChar = Chr(Keys.Escape) = True AndAlso Not (mCucat = "I" Or mCucat = "U") Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmBillCategoryMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the window's close button disabled, closing can only go through the Exit toolbar
        ' action.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim LcForm As Form
        Me.Top = 0
        Me.Left = 0

        ' Unstructured handler: any failure below jumps to Errhand, which hides the wait form and
        ' reports the error.
        On Error GoTo Errhand
        Dim arrToolBar As New ArrayList
        ' Each entry gives a caption, with & before its access-key letter, and a number after "$";
        ' LD_ToolBar reads these to build the toolbar items.
        With arrToolBar
            .Add("&Add$0")
            .Add("&Edit$1")
            .Add("&Delete$2")
            .Add("&Save$3")
            .Add("Ex&cel$4")
            .Add("Sear&ch$5")
            .Add("&Browse$6")
            .Add("E&xit$7")
        End With

        moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, arrToolBar)
        ' The table must be loaded before anything below reads its row count.
        FillDNFillDisplay()

        ' With an empty table the text boxes stay blank and the grid is left unbound.
        If moDataTable.Rows.Count > 0 Then
            DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            FillGrid()
        End If

        ' The form starts in browse mode: fields are read-only and Save is the only disabled item,
        ' since nothing is pending.
        moLdcommFunc.LD_EnableChange(Me, False)
        Dim tn_Toolbar As Object
        ' The items are handled late-bound as Object, so name and enabled are resolved at run
        ' time.
        For Each tn_Toolbar In brMainMenu.Items
            If tn_Toolbar.name = "Save" Then
                tn_Toolbar.enabled = False
            Else
                tn_Toolbar.enabled = True
            End If
        Next tn_Toolbar
        WaitForm.Instance.Caption = "Loading..."
        WaitForm.Instance.Visible = False
        Exit Sub
Errhand:
        WaitForm.Instance.Visible = False
        Dim LnLine As Integer
        If System.Text.RegularExpressions.Regex.IsMatch(Err.GetException.StackTrace, ":line") Then
            If Val(System.Text.RegularExpressions.Regex.Match(Err.GetException.StackTrace, ":line").Index) > 0 Then Integer.TryParse(System.Text.RegularExpressions.Regex.Match(Err.GetException.StackTrace, ":line (\d+)").Groups(1).Value, LnLine)
        End If
        DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " + Err.Description + vbCrLf + "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbCrLf + "Line No : " & LnLine, "ZENSATRO Error")

    End Sub

    ''' <summary>
    ''' Swaps in a newly queried table and rebinds only the navigator; the grid keeps the old view
    ''' until FillGrid runs, so callers call FillGrid after this when they need the grid current.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcStr As String
        Dim lcErrStr As String
        Try
            lcErrStr = ""
            lcStr = " "
            lcStr = lcStr + " Select Trim(tblclbillcategory.CBILLCODE) as CBILLCODE ,Trim(tblclbillcategory.CBILLCATEGORY) as CBILLCATEGORY "
            lcStr = lcStr + " from tblclbillcategory"
            lcStr = lcStr + " Order by tblclbillcategory.CBILLCODE"
            ' The error string set by this call is not examined here; any exception goes to
            ' CatchOperations.
            moDataTable = ModDataCall.LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads a single category from the database by trimmed code rather than copying from
    ''' moDataTable, so the text boxes show the stored values.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lcSql As String
        Dim lcErrStr As String
        Dim Loresult As DataTable
        Dim LnLine As Integer
        Try
            lcSql = "" : lcErrStr = ""
            ' In Visual Basic a string compared with Nothing is also equal when empty, so both
            ' Nothing and "" leave the text boxes unchanged.
            If Lcstr = Nothing Then Exit Sub
            lcSql = " "
            lcSql = lcSql + " Select Trim(tblclbillcategory.CBILLCODE) as CBILLCODE ,Trim(tblclbillcategory.CBILLCATEGORY) as CBILLCATEGORY "
            ' Doubling single quotes keeps the literal intact; a code such as O'B is sent as
            ' 'O''B'.
            lcSql += " from tblclbillcategory Where Trim(tblclbillcategory.CBILLCODE) =  '" & Lcstr.Trim.Replace("'", "''") & "' "
            Loresult = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' An error string starting with "99" counts as success; otherwise its text from the
            ' third character on is shown.
            If Not lcErrStr.Trim.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' If no row matches, the text boxes keep whatever they showed before.
            If Loresult.Rows.Count > 0 Then
                '    'Set the value in the controls area on the textboxs,lovcontrols,versioncontrol
                ctxtBillCatCode.Text = Trim(Loresult.Rows(0).Item("CBILLCODE").ToString())
                ctxtBillCatDesc.Text = Trim(Loresult.Rows(0).Item("CBILLCATEGORY").ToString())
            End If

        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then Integer.TryParse(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value, LnLine)
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " + ex.Message + vbCrLf + "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbCrLf + "Line No : " & LnLine, "ZENSATRO Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name; any name not listed here does nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Dim LnLine As Integer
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
            ElseIf e.Item.Name = "Search" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If

            Exit Sub
        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then Integer.TryParse(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value, LnLine)
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " + ex.Message + vbCrLf + "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbCrLf + "Line No : " & LnLine, "ZENSATRO Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Checks the add role, clears the fields, switches to insert mode and enables editing.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmAdd() Handles Me.frmAdd
        Dim LnLine As Integer
        Dim tn_Toolbar As Object
        Dim LcCCDesc As String = ""
        Try
            If Not Checkrole("BILLCATEGORYMASTADD", "Bill Category Master") Then
                Exit Sub
            End If
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            'To disable the toolbar options
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
            For Each tn_Toolbar In Me.brMainMenu.Items
                If tn_Toolbar.name = "Refresh" Or tn_Toolbar.name = "Exit" Then
                    tn_Toolbar.enabled = False
                End If
            Next tn_Toolbar
        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then Integer.TryParse(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value, LnLine)
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " + ex.Message + vbCrLf + "Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbCrLf + "Line No : " & LnLine, "ZENSATRO Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog on every category; an empty return string means nothing was
    ''' picked and the form is left as it was.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmBrowse() Handles Me.frmBrowse
        Dim LcForm As Form
        Dim lcBrowstr As String
        Dim FrmBrow As New FrmCommonBrowse

        lcBrowstr = ""
        ' Column aliases here are the headings the browse dialog shows, and pcColWidth gives their
        ' widths in the same order.
        lcBrowstr = lcBrowstr + " Select Trim(tblclbillcategory.CBILLCODE) as ""Bill Category Code"" ,Trim(tblclbillcategory.CBILLCATEGORY) as ""Bill Category Desc"" "
        lcBrowstr = lcBrowstr + " from tblclbillcategory "
        lcBrowstr = lcBrowstr + " Order by tblclbillcategory.CBILLCODE "

        FrmBrow.pcBrowFormCap = "Browse : Bill Category Master Details"
        FrmBrow.pcColWidth = "100,200"
        FrmBrow.pcBrowQuery = lcBrowstr
        FrmBrow.pcBrowseInputString = "CBILLCODE"
        FrmBrow.ShowDialog(Me)
        If FrmBrow.pcBrowRetString = String.Empty Then

        Else
            DisplayRecords(FrmBrow.pcBrowRetString)
            ' The position returned by the dialog is applied to both the navigator and the grid so
            ' that they stay in step with the displayed record.
            DNFillDisplay.Position = FrmBrow.pnNetPosition
            grVwBillCategory.FocusedRowHandle = FrmBrow.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Requires the delete role, at least one loaded row and a Yes answer, then sends the shown
    ''' code and description to the procedure with mode "D".
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmDelete() Handles Me.frmDelete
        Dim lcErrStr As String
        Dim arrResultData() As String
        Dim lcStr As String
        Dim ArrData As ArrayList
        If Not Checkrole("BILLCATEGORYMASTDEL", "Bill Category Master") Then
            Exit Sub
        End If

        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If


        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance.Caption = "Saving..."
            WaitForm.Instance.Visible = True

            ArrData = New ArrayList
            ' Parameter order is the output result first, then mode, code and description; Save
            ' builds the same list.
            ArrData.Add("oresult¥O¥C¥") 'outresult error.
            ArrData.Add("iuact¥I¥C¥" & mCucat)  'operation type. I-insert U-update D-delete
            ArrData.Add("icBillCode¥I¥C¥" & ctxtBillCatCode.Text.Trim)
            ArrData.Add("icBillCateDesc¥I¥C¥" & ctxtBillCatDesc.Text.Trim)

            WaitForm.Instance.Visible = False
            lcStr = CStr(ModDataCall.LD_ExecProcedure("zensatro.sp_BillCategoryMaster", ArrData, gcUserId, gcUserPass, gcDataString(0), 1))
            ' On failure only the first "~" piece is shown, minus its first two characters; for
            ' example "XXCategory in use~more" shows "Category in use".
            arrResultData = Split(lcStr, "~")
            If Not lcStr.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(arrResultData(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Else
                ' After a successful delete the table is reloaded before its row count decides
                ' whether the first remaining record can be shown.
                FillDNFillDisplay()
                If mCucat = "D" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If

                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                If moDataTable.Rows.Count <> 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    ' When the last category has gone, the grid is unbound and the cleared fields
                    ' stay empty.
                    grConBillCategory.DataSource = Nothing
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs the edit role and a loaded record; the code box and navigator are disabled so that
    ''' neither the key nor the current record can change while updating.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmEdit() Handles Me.frmEdit
        Dim tn_Toolbar As Object
        If Not Checkrole("BILLCATEGORYMASTEDIT", "Bill Category Master") Then
            Exit Sub
        End If

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
            For Each tn_Toolbar In Me.brMainMenu.Items
                If tn_Toolbar.name = "Refresh" Or tn_Toolbar.name = "Exit" Then
                    tn_Toolbar.enabled = False
                End If
            Next tn_Toolbar
            ctxtBillCatCode.Enabled = False
            DNFillDisplay.Enabled = False
            ' Focus goes to the description, the only field left editable in update mode.
            ctxtBillCatDesc.Focus()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' On Yes, re-enables the parent menu entries, records the exit in the audit and closes the
    ''' form.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' This must be set before Me.Close, or FormClosing would cancel the close.
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuBillCategoryMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuBillCategoryMaster)
            End With
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Asks before discarding anything; on Yes, returns to browse mode, reloads the table, rebinds
    ''' the grid and shows the first record if there is one.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmRefresh() Handles Me.frmRefresh
        Dim tn_Toolbar As Object
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each tn_Toolbar In Me.brMainMenu.Items
                If tn_Toolbar.name = "Save" Then
                    tn_Toolbar.enabled = False
                Else
                    tn_Toolbar.enabled = True
                End If
            Next tn_Toolbar
            FillDNFillDisplay()
            FillGrid()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offers three outcomes: Yes sends the entries, No keeps editing, and Cancel discards the
    ''' entries and returns to browse mode.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmSave() Handles Me.frmSave
        Dim outresultstring As String
        Dim arrResultData() As String
        Dim lcStr As String
        Dim ArrData As ArrayList
        Dim ValSave As String
        Dim lcTop As Integer
        Dim tn_Toolbar As Object

        ValSave = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If ValSave = vbYes Then
            WaitForm.Instance.Caption = "Saving..."
            WaitForm.Instance.Visible = True

            ArrData = New ArrayList
            ArrData.Add("oresult¥O¥C¥") 'outresult error.
            ' The mode letter is sent as-is, "I" after Add or "U" after Edit, together with the
            ' trimmed field values.
            ArrData.Add("iuact¥I¥C¥" & mCucat)  'operation type. I-insert U-update D-delete
            ArrData.Add("icBillCode¥I¥C¥" & ctxtBillCatCode.Text.Trim)
            ArrData.Add("icBillCateDesc¥I¥C¥" & ctxtBillCatDesc.Text.Trim)

            WaitForm.Instance.Visible = False
            lcStr = CStr(ModDataCall.LD_ExecProcedure("zensatro.sp_BillCategoryMaster", ArrData, gcUserId, gcUserPass, gcDataString(0), 1))
            arrResultData = Split(lcStr, "~")
            ' On failure the form stays in edit mode with the entries intact, so the user can
            ' correct them and save again.
            If Not lcStr.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(arrResultData(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On success the whole result after its first two characters is shown, then the
                ' table is reloaded and the saved code, still in the text box, is re-read and
                ' displayed.
                DevExpress.XtraEditors.XtraMessageBox.Show(lcStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                FillDNFillDisplay()
                DisplayRecords(ctxtBillCatCode.Text)
                FillGrid()
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf ValSave = vbNo Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ctxtBillCatCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf ValSave = vbCancel Then
            ' Cancel drops the entries and restores browse mode, then redisplays the record the
            ' grid had focused, for example data row 2 when the third row was focused.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each tn_Toolbar In Me.brMainMenu.Items
                If tn_Toolbar.name = "Save" Then
                    tn_Toolbar.enabled = False
                Else
                    tn_Toolbar.enabled = True
                End If
            Next tn_Toolbar
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                lcTop = grVwBillCategory.GetFocusedDataSourceRowIndex()
                ' A negative index means the grid has no focused data row, so the first record is
                ' shown instead.
                If lcTop >= 0 Then
                    DNFillDisplay.Position = grVwBillCategory.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(lcTop).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub frmBillCategoryMaster_frmExcel() Handles Me.frmExcel
        ' Hands the grid view to the shared spreadsheet form for export.
        FrmSpreadSheet.ShowDocument(Me.grVwBillCategory, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog, but only while a code is displayed; otherwise it reports
    ''' that no data exists.
    ''' </summary>
    Private Sub frmBillCategoryMaster_frmSearch() Handles Me.frmSearch
        Dim lcStr As String
        Dim LcFormObj As frmCommonSearch
        Try
            If ctxtBillCatCode.Text.Trim <> "" Then
                LcFormObj = New frmCommonSearch
                mCucat = "S"
                lcStr = ""
                lcStr += " Select Trim(tblclbillcategory.CBILLCODE) as ""Bill Category Code"" ,Trim(tblclbillcategory.CBILLCATEGORY) as ""Bill Category Desc"" "
                lcStr += " from tblclbillcategory"
                With LcFormObj
                    pHelpon = ""
                    .Text = "Bill Category Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each entry pairs a caption the dialog shows with the column expression it
                    ' searches on.
                    .SearchFiledsList = "Bill Category Code§tblclbillcategory.CBILLCODE¥Bill Category Desc§Trim(tblclbillcategory.CBILLCATEGORY)"
                    .SearchSQL = lcStr
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblclbillcategory.CBILLCODE "

                    .ShowDialog()
                    ' An empty result list means the search was closed without a pick.
                    If .ResultList.Trim = "" Then Exit Sub
                    ' The first piece of the returned string is the category code, which
                    ' DisplayRecords uses to fetch the row.
                    Dim arrResultData1 = Split(LcFormObj.pcSearchRetString, "¥")
                    DisplayRecords(arrResultData1(0).ToString())
                    DNFillDisplay.Position = LcFormObj.pnNetPosition
                    grVwBillCategory.FocusedRowHandle = LcFormObj.pnNetPosition
                End With
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's current position and the button type, and
    ''' displays it only when it falls inside the table.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnCurRow As Integer
        Dim lcVerType As String
        Try
            lnCurRow = DNFillDisplay.Position
            lcVerType = e.Button.ButtonType.ToString

            If lcVerType = "First" Then
                lnCurRow = 0
            ElseIf lcVerType = "Last" Then
                lnCurRow = moDataTable.Rows.Count - 1
            ElseIf lcVerType = "Next" Then
                lnCurRow = lnCurRow + 1
            ElseIf lcVerType = "Prev" Then
                lnCurRow = lnCurRow - 1
            End If

            ' Out-of-range moves show nothing and are not audited; for example Prev at position 0
            ' gives -1, and Last on five rows gives 4.
            If lnCurRow >= 0 And lnCurRow <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lnCurRow).Item(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuBillCategoryMaster)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the grid to the current table's view and keeps the grid read-only, so all edits go
    ''' through the text boxes.
    ''' </summary>
    Private Sub FillGrid()
        grConBillCategory.DataSource = moDataTable.DefaultView
        grVwBillCategory.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Syncs the navigator and the text boxes with the row focused by a click.
    ''' </summary>
    Private Sub grConBillCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConBillCategory.Click
        Dim LnRow As Integer
        LnRow = grVwBillCategory.GetFocusedDataSourceRowIndex()
        If LnRow >= 0 Then
            DNFillDisplay.Position = grVwBillCategory.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(LnRow).Item(0).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Also runs when code sets FocusedRowHandle, as Browse and Search do, keeping the navigator
    ''' and text boxes on the focused row.
    ''' </summary>
    Private Sub grVwBillCategory_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwBillCategory.FocusedRowChanged
        Dim LnRow As Integer
        LnRow = grVwBillCategory.GetFocusedDataSourceRowIndex()
        If LnRow >= 0 Then
            DNFillDisplay.Position = LnRow
            DisplayRecords(moDataTable.Rows(LnRow).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' While inserting or updating, Escape asks to clear the form; otherwise P and N press the
    ''' navigator's Prev and Next buttons, which runs DNFillDisplay_ButtonClick.
    ''' </summary>
    Private Sub frmBillCategoryMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent frmRefresh()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while inserting or updating; otherwise shows the grid's focused row and moves the
    ''' navigator to it.
    ''' </summary>
    Private Sub grConBillCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConBillCategory.KeyDown
        Dim lcTop As Integer
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            lcTop = grVwBillCategory.GetFocusedDataSourceRowIndex()

            If lcTop < 0 Then
                Exit Sub
            End If
            DisplayRecords(moDataTable.Rows(lcTop).Item(0).ToString)
            DNFillDisplay.Position = lcTop
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
