' Maintains records that pair an IP address with a branch code for a set of firms, through a
' DevExpress grid form driven by a toolbar. Toolbar clicks become private events, each handled by
' one method here. FunToProceCall loads the master list into dtGrid, grvw_DataBind shows it, and
' funrefreshGrid fills the two editors and ticks the firms of one record. New and Edit unlock the
' editors and the firm grid; Save or Delete then run one gfnTransaction per ticked firm, passing
' pcFocusName so one call serves new, edit and delete. Option Compare Text makes the = and Select
' Case name checks below case-insensitive.
Option Compare Text

Public Class FrmLdIpAndBranchMaster

    Dim LD_ToolBar As New LDToolBar
    Dim LDconnection As New LDconnection
    ''' <summary>
    ''' Master list filled by FunToProceCall and bound to grvwipbranch. Focused-row indexes from
    ''' that view are read back into it, so it must be the table currently bound.
    ''' </summary>
    Dim dtGrid As New DataTable
    Dim LDcommonFunctions As New LDcommonFunctions
    Dim boolForm As Boolean
    ''' <summary>
    ''' Name of the pending operation ("mnunew", "mnuedit" or "mnudelete"). Save and Delete send it
    ''' as the "0" parameter of each transaction. It keeps its value until another handler sets it.
    ''' </summary>
    Dim pcFocusName As String
    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick. The Find event is handled by
    ''' FrmLdIpAndBranchMaster_SearchBtn, and the Browse event by FrmLdIpAndBranchMaster_FindBtn.
    ''' </summary>
    Private Event ecNew()
    Private Event ecSave()
    Private Event ecDelete()
    Private Event ecEdit()
    Private Event ecClose()
    Private Event ecReset()
    Private Event ecFind()
    Private Event ecBrowse()
    ''' <summary>
    ''' Builds query text. getLdIpAndBranchMaster is used in mode 1, with empty filters for lists or
    ''' with branch, date and IP for one record, and in mode 2 for the master list. getALLFirmnumber
    ''' is used in mode 3 for all firms.
    ''' </summary>
    Dim LDIpAndBranchMaster As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        ' The wait form is shown before the designer controls are built and is switched off at the
        ' end of the Load handler.
        WaitForm.Instance.IsOn(, Me) = True
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog on the unfiltered mode 1 query and loads the picked record
    ''' into the editors and firm grid.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_FindBtn() Handles Me.ecBrowse
        Dim frmCommonbrowse As New FrmCommonBrowse
        Dim strBrowse As String = ""
        strBrowse = LDIpAndBranchMaster.getLdIpAndBranchMaster(gblFinEntity, 1, "", "", "", gblDataSourceIsOracle)
        frmCommonbrowse.pcBrowseInputString = "branchcode ,ipaddress ,lastentdate"
        With frmCommonbrowse
            .pcBrowFormCap = Me.Text
            .Width = 400
            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = strBrowse
            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New Point(200, 200)
            .mbmultivalue = True
            .ShowDialog(Me)
            ' An empty return string means nothing was picked, so the form is left as it was.
            If .pcBrowRetString = String.Empty Then
            Else
                ' The picked row comes back joined by "|". For "A|B|C", funrefreshGrid receives
                ' "C" as pcdate, "B" as pcIpAddress and "A" as pcbranchcode.
                Dim pcArrBrowString() As String = Split(frmCommonbrowse.pcBrowRetString, "|", -1, CompareMethod.Text)
                If pcArrBrowString.Count > 0 Then
                    funrefreshGrid(pcArrBrowString(2), pcArrBrowString(1), pcArrBrowString(0))
                End If

            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the master list, shows the first record, builds the toolbar and leaves the form in
    ''' read-only view with Save disabled.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        'disable Close Button
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Dim pcArrLst As New ArrayList
        Dim BarItem2 As Object
        Dim pcType As String = ""
        ' Toolbar item names handed to LD_ToolBar. The brMainMenu_ItemClick dispatch and the
        ' enable loops below match on these same names.
        With pcArrLst
            .Add("mnunew")
            Dim intmnusave As Integer = .Add("mnusave")
            Dim intmnuReset As Integer = .Add("mnureset")
            Dim intmnuedit As Integer = .Add("mnuedit")
            Dim intmnudelete As Integer = .Add("mnudelete")
            Dim intmnuclose As Integer = .Add("mnuclose")
            Dim intmnufind As Integer = .Add("mnufind")
        End With
        FunToProceCall()
        ' Columns 2, 0 and 1 of the first row are passed as pcdate, pcIpAddress and pcbranchcode.
        ' When the list is empty, nothing is shown and the grid is left unbound.
        If dtGrid.Rows.Count > 0 Then
            funrefreshGrid(dtGrid.Rows(0)(2).ToString, dtGrid.Rows(0)(0).ToString, dtGrid.Rows(0)(1).ToString)
            grvw_DataBind()
        End If
        grconipbranch.Enabled = True
        LD_ToolBar.LD_ToolBar(Me, brMainMenu, Bar1, pcArrLst)
        LDcommonFunctions.LD_EnableChange(Me, False)
        ' Every item except Save is enabled, and each caption is set to its item name.
        For Each BarItem2 In brMainMenu.Items
            If BarItem2.Name = "mnusave" Then
                BarItem2.enabled = False
            Else
                BarItem2.enabled = True
            End If
            BarItem2.caption = BarItem2.Name
        Next
        ' The tick column stores decimal 1 or 0, with null shown as unticked. Save and Delete read
        ' it by comparing the "chk" cell with 1.
        With RepositoryItemCheckEdit1
            .ValueChecked = Decimal.One
            .ValueUnchecked = Decimal.Zero
            .ValueGrayed = Decimal.Zero
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = Decimal.Zero
            .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        End With

        WaitForm.Instance.IsOn = False
    End Sub

    ''' <summary>
    ''' Prepares an empty entry. Editors are cleared and enabled, the firm grid is reloaded
    ''' unticked, the master grid is locked, and Close is disabled until the entry is saved or
    ''' cancelled.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_NewBtn() Handles Me.ecNew
        Try
            Dim pcEffDt As String = ""
            Dim pcEntityCode As String = ""
            ' clspreValidation decides whether the operation may start. A False result leaves the
            ' form untouched.
            If clspreValidation(pcEffDt, pcEntityCode) = False Then
                Exit Sub
            End If
            LDcommonFunctions.LD_ClearControls(Me)
            LDcommonFunctions.LD_EnableChange(Me, True)
            LD_ToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuNew")
            Dim dtfirm As New DataTable
            Dim Qry As String = ""
            ' Loads all firms into the tickable firm grid.
            Qry = LDIpAndBranchMaster.getALLFirmnumber(gblFinEntity, 3, gblDataSourceIsOracle)
            dtfirm = clsGetQryResDT(Qry, gblDataSourceIsOracle)
            If dtfirm IsNot Nothing Then
                If dtfirm.Rows.Count > 0 Then

                    grConFirm.DataSource = dtfirm.DefaultView
                    grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                    ' Ticks the firms found in dtGrid's "firmcode" column. The loop below then
                    ' unticks every row, so a new entry always starts with no firm selected.
                    For i = 0 To dtGrid.Rows.Count - 1
                        Dim intView As Integer
                        ' A negative handle means no firm row has that code in column 1, so that
                        ' code is skipped.
                        intView = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtGrid.Rows(i)("firmcode").ToString())
                        If intView >= 0 Then
                            With grvwFirmDetails
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(intView, grvwFirmDetails.Columns("chk"), 1)
                                .SetRowCellValue(intView, grvwFirmDetails.Columns("Effdate"), "21-Apr-2019")
                                .OptionsBehavior.Editable = False
                            End With
                        End If
                    Next
                End If
            End If

            grvwFirmDetails.OptionsBehavior.Editable = True
            grconipbranch.Enabled = False

            For j = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(j, "chk", 0)
            Next
            Dim BarItem7 As Object
            ' Only Close is disabled here. The other items keep whatever state
            ' LD_EnableDisableToolBar gave them.
            For Each BarItem7 In brMainMenu.Items
                If BarItem7.Name = "mnuclose" Then
                    BarItem7.enabled = False
                End If
            Next
            pcFocusName = "mnunew"
            CtxtBranchCode.Focus()
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the shown record for change, keeping the branch code read-only while the IP address
    ''' and firm ticks stay editable. It needs at least one record in dtGrid.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_EditBtn() Handles Me.ecEdit
        Try
            Dim pcEffDt As String = ""
            Dim pcEntityCode As String = ""

            If clspreValidation(pcEffDt, pcEntityCode) = False Then
                Exit Sub

            End If

            If dtGrid.Rows.Count > 0 Then
                pcFocusName = "mnuedit"

                LDcommonFunctions.LD_EnableChange(Me, True)

                ctxtipAddress.Enabled = True
                ctxtipAddress.Select()
                ctxtipAddress.Focus()
                grconipbranch.Enabled = True
                ' The branch code cannot be changed during an edit; only the IP address and the
                ' firm ticks can.
                CtxtBranchCode.Properties.ReadOnly = True
                LD_ToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuedit")
                grvwFirmDetails.OptionsBehavior.Editable = True
                Dim BarItem8 As Object
                For Each BarItem8 In brMainMenu.Items
                    If BarItem8.Name = "mnuclose" Then
                        BarItem8.enabled = False
                    End If
                Next
                CtxtBranchCode.Focus()
            Else
                Dim szmsg = (DevExpress.XtraEditors.XtraMessageBox.Show("No data found.", "Warning - " + Me.Text, MessageBoxButtons.OK))
            End If
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Checks that both editors are filled and that at least one firm is ticked. After confirmation
    ''' it sends one transaction per ticked firm, then on success reloads and returns to read-only
    ''' view.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_SaveBtn() Handles Me.ecSave
        Try
            Dim pcResdata As String = ""
            If CtxtBranchCode.Text = "" Then
                Dim szmsg = (DevExpress.XtraEditors.XtraMessageBox.Show("Enter branch code.", "Warning - " + Me.Text))
                CtxtBranchCode.Focus()
                Exit Sub
            ElseIf ctxtipAddress.Text = "" Then
                Dim szmsg = (DevExpress.XtraEditors.XtraMessageBox.Show("Enter ip address.", "Warning - " + Me.Text))
                ctxtipAddress.Focus()
                Exit Sub
            Else

                Dim chk As Integer = 0
                ' Commits a tick still open in the grid editor, so the loops below read its new
                ' value.
                grvwFirmDetails.CloseEditor()
                If grvwFirmDetails.RowCount = 0 Then
                    Dim szmsg = (DevExpress.XtraEditors.XtraMessageBox.Show("No firm found.", "Warning - " + Me.Text, MessageBoxButtons.OK))
                Else
                    ' Stops at the first ticked row. One is enough to allow the save.
                    For j = 0 To grvwFirmDetails.RowCount - 1
                        If grvwFirmDetails.GetRowCellValue(j, "chk") = 1 Then
                            chk = 1
                            Exit For
                        End If
                    Next
                    If chk = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Select the firm detail.", "Warning - " + Me.Text, MessageBoxButtons.OK)
                    Else
                        ' Any answer other than Yes leaves the form in edit mode with nothing
                        ' sent.
                        Dim szmsg As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save?", "Warning - " + Me.Text, (MessageBoxButtons.YesNo))
                        If szmsg = vbYes Then
                            WaitForm.Instance.IsOn = True
                            Dim pcFirmcode As String = ""

                            If grvwFirmDetails.RowCount > 0 Then

                                ' One transaction runs per ticked firm. pcResdata keeps the first
                                ' failed result, or the last result if every call succeeds.
                                For j = 0 To grvwFirmDetails.RowCount - 1
                                    If grvwFirmDetails.GetRowCellValue(j, "chk") = 1 Then
                                        pcFirmcode = (grvwFirmDetails.GetRowCellValue(j, "firmcode")).ToString

                                        Dim pcArrLst As New ArrayList
                                        With pcArrLst
                                            .Add("CCMPG1037")
                                            ' Each parameter is tagged with its position digit.
                                            ' "0" carries the pending operation, so the same call
                                            ' covers both new and edit. For example, branch "B1"
                                            ' is sent as "3B1".
                                            .Add("0" & pcFocusName)
                                            .Add("1" & pcFirmcode)
                                            .Add("2" & ctxtipAddress.Text)
                                            .Add("3" & CtxtBranchCode.Text)

                                        End With
                                        WaitForm.Instance.IsOn = False
                                        Dim pcResult As String = gfnTransaction("isert_RECORD", pcArrLst, gProviderName, gConnectionString, gFnVCCM(0), 1)
                                        If pcResdata = "" OrElse pcResdata.StartsWith("11") Then pcResdata = pcResult
                                    End If
                                Next
                                ' Results start with a two-character code, and "11" means success.
                                ' A failing result such as "XXbad|…" shows "bad", the text before
                                ' the first "|" with the code removed. A pcResdata of "11Saved"
                                ' shows "Saved".
                                Dim pcArrspliter() = Split(pcResdata, "|", -1, CompareMethod.Text)
                                If pcResdata.Substring(0, 2) <> "11" Then
                                    Dim szerr = (DevExpress.XtraEditors.XtraMessageBox.Show(pcArrspliter(0).Substring(2), "Warning - " + Me.Text, MessageBoxButtons.OK))
                                    Me.Cursor = Cursors.Arrow
                                    Exit Sub
                                End If
                                Dim res = (DevExpress.XtraEditors.XtraMessageBox.Show(pcResdata.Substring(2), "Warning - " + Me.Text, MessageBoxButtons.OK))
                                ' Reloads the list and redisplays its first row, which relies on
                                ' the list having at least one row after the save.
                                FunToProceCall()
                                funrefreshGrid(dtGrid.Rows(0)(2).ToString, dtGrid.Rows(0)(0).ToString, dtGrid.Rows(0)(1).ToString)

                                grvw_DataBind()
                                Me.Cursor = Cursors.Arrow
                                LD_ToolBar.LD_EnableDisableToolBar(brMainMenu, "mnusave")
                                LDcommonFunctions.LD_EnableChange(Me, False)
                                grvwFirmDetails.OptionsBehavior.Editable = False
                                grvwipbranch.OptionsBehavior.Editable = False
                                grconipbranch.Enabled = True


                            End If
                        Else
                            Exit Sub

                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' After validation and confirmation, runs the delete transaction once per ticked firm for the
    ''' shown IP address and branch. It then reloads the list and returns to read-only view.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_DeleteBtn() Handles Me.ecDelete
        Try
            Dim pcEffDt As String = ""
            Dim pcEntityCode As String = ""

            If clspreValidation(pcEffDt, pcEntityCode) = False Then
                Exit Sub
            End If

            Dim pcResdata As String = ""

            Dim Resultval As String = (DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete?", "Warning - " + Me.Text, (MessageBoxButtons.YesNo)))
            If Resultval = vbYes Then
                Me.Cursor = Cursors.WaitCursor

                ' Set before the loop, so every transaction in this run carries "0mnudelete".
                pcFocusName = "mnudelete"
                Dim pcFirmcode As String = ""

                WaitForm.Instance.IsOn = True
                If grvwFirmDetails.RowCount > 0 Then

                    For j = 0 To grvwFirmDetails.RowCount - 1
                        If grvwFirmDetails.GetRowCellValue(j, "chk") = 1 Then
                            pcFirmcode = (grvwFirmDetails.GetRowCellValue(j, "firmcode")).ToString

                            Dim pcArrLst As New ArrayList
                            With pcArrLst
                                .Add("CCMPG1037")
                                .Add("0" & pcFocusName)
                                .Add("1" & pcFirmcode)
                                .Add("2" & ctxtipAddress.Text)
                                .Add("3" & CtxtBranchCode.Text)
                            End With
                            WaitForm.Instance.IsOn = False
                            ' As in Save, the first failed result, or the last result if every
                            ' call succeeds, is checked and shown.
                            Dim pcResult As String = gfnTransaction("isert_RECORD", pcArrLst, gProviderName, gConnectionString, gFnVCCM(0), 1)
                            If pcResdata = "" OrElse pcResdata.StartsWith("11") Then pcResdata = pcResult

                        End If
                    Next
                    ' An empty result means no firm row was ticked, so no transaction ran.
                    If pcResdata = "" Then
                        WaitForm.Instance.IsOn = False
                        Me.Cursor = Cursors.Arrow
                        DevExpress.XtraEditors.XtraMessageBox.Show("Select the firm detail.", "Warning - " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim pcArrspliter() = Split(pcResdata, "|", -1, CompareMethod.Text)
                    ' The check and message work as in Save. Only the text between the code and
                    ' the first "|" is shown on failure.
                    If pcResdata.Substring(0, 2) <> "11" Then
                        Dim szmsg = (DevExpress.XtraEditors.XtraMessageBox.Show(pcArrspliter(0).Substring(2), "Warning - " + Me.Text, MessageBoxButtons.OK))
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    Dim res = (DevExpress.XtraEditors.XtraMessageBox.Show(pcResdata.Substring(2), "Warning - " + Me.Text, MessageBoxButtons.OK))
                    FunToProceCall()
                    ' Refills from the first remaining row, or clears the editors when none remain.
                    If dtGrid.Rows.Count > 0 Then
                        funrefreshGrid(dtGrid.Rows(0)(2).ToString, dtGrid.Rows(0)(0).ToString, dtGrid.Rows(0)(1).ToString)
                    Else
                        LDcommonFunctions.LD_ClearControls(Me)
                    End If

                    grvw_DataBind()
                    Me.Cursor = Cursors.Arrow
                    LD_ToolBar.LD_EnableDisableToolBar(brMainMenu, "mnusave")
                    LDcommonFunctions.LD_EnableChange(Me, False)
                    grvwFirmDetails.OptionsBehavior.Editable = False
                    grconipbranch.Enabled = True
                End If
            Else
                Exit Sub

            End If
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads dtGrid from the mode 2 query. LD_DataTable returns its status through arrvalue. A
    ''' status starting with "11" is success; any other status is shown without the two-character
    ''' code. If the call throws, dtGrid keeps its earlier table.
    ''' </summary>
    Private Sub FunToProceCall()
        Try

            Dim qry As String
            Dim arrvalue As String = ""
            Dim pcarr As String = ""
            qry = ""
            qry = LDIpAndBranchMaster.getLdIpAndBranchMaster(gblFinEntity, 2, "", "", "", gblDataSourceIsOracle)

            dtGrid = LDconnection.LD_DataTable(qry, gProviderName, gConnectionString, gFnVCCM(0), arrvalue, Nothing, gblDataSourceIsOracle)
            ' The status is trimmed before its code is read, but the message below cuts two
            ' characters from the untrimmed text.
            If arrvalue.Trim.Substring(0, 2) = "11" Then
                Exit Sub
            Else
                Dim res = (DevExpress.XtraEditors.XtraMessageBox.Show(arrvalue.Substring(2), "Warning - " + Me.Text, MessageBoxButtons.OK))
                Exit Sub
            End If
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Binds dtGrid to the master grid and sets captions and widths for its first three columns by
    ''' position, so the query must return at least three columns.
    ''' </summary>
    Private Sub grvw_DataBind()

        Try
            grconipbranch.DataSource = dtGrid.DefaultView
            With grvwipbranch
                .ColumnPanelRowHeight = 30
                .Columns(0).Caption = "Firm Code"
                .Columns(0).Width = 100
                .Columns(1).Caption = "IP Address"
                .Columns(1).Width = 130
                .Columns(2).Caption = "Branch Code"
                .Columns(2).Width = 100
            End With

        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Shows one record. The editors are cleared and then filled from the first row of the mode 1
    ''' lookup. The firm grid is reloaded, and firms whose code appears in the lookup's "Firm Code"
    ''' column are ticked. Any exception is handed to LD_ExceptionHandler, leaving the form partly
    ''' refreshed.
    ''' </summary>
    Private Sub funrefreshGrid(pcdate As String, pcIpAddress As String, pcbranchcode As String)

        Try

            Dim qry As String
            Dim dtview As New DataTable
            Dim arrvalue As String = ""
            qry = ""
            ' Cleared first, so the editors stay empty when the lookup returns no row.
            ctxtipAddress.Text = ""
            CtxtBranchCode.Text = ""
            qry = LDIpAndBranchMaster.getLdIpAndBranchMaster(gblFinEntity, 1, pcbranchcode, pcdate, pcIpAddress, gblDataSourceIsOracle)

            dtview = clsGetQryResDT(qry, gblDataSourceIsOracle)
            If dtview IsNot Nothing Then
                If dtview.Rows.Count > 0 Then

                    ctxtipAddress.Text = dtview.Rows(0)("ipaddress").ToString.Trim
                    CtxtBranchCode.Text = dtview.Rows(0)("branchcode").ToString.Trim

                End If
            End If

            Dim dtfirm As New DataTable
            qry = ""
            ' Reloading the firm list drops every earlier tick; only the ticks made below remain.
            qry = LDIpAndBranchMaster.getALLFirmnumber(gblFinEntity, 3, gblDataSourceIsOracle)
            dtfirm = clsGetQryResDT(qry, gblDataSourceIsOracle)
            If dtfirm IsNot Nothing Then
                If dtfirm.Rows.Count > 0 Then

                    grConFirm.DataSource = dtfirm.DefaultView
                    grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1

                    ' The editors being empty means the lookup gave no row or blank values.
                    ' Because And does not short-circuit, all three tests are evaluated. The same
                    ' ticking then runs and the method returns early.
                    If pcIpAddress IsNot Nothing And CtxtBranchCode.Text = "" And ctxtipAddress.Text = "" Then
                        For i = 0 To dtview.Rows.Count - 1
                            Dim intView As Integer
                            intView = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtview.Rows(i)("Firm Code").ToString())
                            If intView >= 0 Then
                                With grvwFirmDetails
                                    ' The view is made editable only while the two cells are
                                    ' written, then locked again, whatever its state was before.
                                    ' Callers that need the firm grid editable reset this
                                    ' afterwards.
                                    .OptionsBehavior.Editable = True
                                    .SetRowCellValue(intView, grvwFirmDetails.Columns("chk"), 1)
                                    .SetRowCellValue(intView, grvwFirmDetails.Columns("Effdate"), "21-Apr-2019")
                                    .OptionsBehavior.Editable = False
                                End With
                            End If
                        Next
                        Exit Sub
                    End If

                    For i = 0 To dtview.Rows.Count - 1
                        Dim intView As Integer
                        intView = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtview.Rows(i)("Firm Code").ToString())
                        If intView >= 0 Then
                            With grvwFirmDetails
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(intView, grvwFirmDetails.Columns("chk"), 1)
                                .SetRowCellValue(intView, grvwFirmDetails.Columns("Effdate"), "21-Apr-2019")
                                .OptionsBehavior.Editable = False
                            End With
                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows the record under the newly focused master row.
    ''' </summary>
    Private Sub grvwipbranch_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwipbranch.FocusedRowChanged
        Try

            ' Converts the view row to its dtGrid row, so sorting or filtering the grid still
            ' reads the right record. A negative value, with no data row focused, is ignored.
            Dim intRow As Integer = grvwipbranch.GetFocusedDataSourceRowIndex()
            If intRow >= 0 Then
                funrefreshGrid(dtGrid.Rows(intRow)(2).ToString, dtGrid.Rows(intRow)(0).ToString, dtGrid.Rows(intRow)(1).ToString)

            End If


        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Shared by both editors. Each typed character is checked against the rule named by the
    ''' editor's Tag with the "txtcharacters" set.
    ''' </summary>
    Private Sub CtxtBranchCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CtxtBranchCode.KeyPress, ctxtipAddress.KeyPress
        Try
            Dim valrule As New clsValidate.CustomValidationRule
            Dim valive As Boolean = valrule.Validate(sender, e.KeyChar, sender.Properties.Tag, "txtcharacters", False)

            If valive = False Then
                ' A rejected key is replaced with the null character, so the character is not
                ' entered.
                e.KeyChar = Nothing
            End If

        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, re-enables the main menu entries, drops the helper objects, closes the
    ''' form and calls LD_FinSession.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_CloseBtn() Handles Me.ecClose
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to close?",
                                                      "Warning - " + Me.Text, (MessageBoxButtons.YesNo)) = Windows.Forms.DialogResult.Yes Then
                boolForm = True

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuIpandBranchMaster.Enabled = True
                End With
                ' These helpers are cleared before Close. Any handler here that runs after this
                ' point would find them set to Nothing.
                LDcommonFunctions = Nothing
                LDconnection = Nothing
                LD_ToolBar = Nothing
                Me.Close()
                LD_FinSession()
            End If
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a toolbar item name to its private event. Names are compared case-insensitively, and
    ''' any other name is ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = "mnunew" Then
                RaiseEvent ecNew()
            ElseIf e.Item.Name = "mnuedit" Then
                RaiseEvent ecEdit()
            ElseIf e.Item.Name = "mnusave" Then
                RaiseEvent ecSave()
            ElseIf e.Item.Name = "mnudelete" Then
                RaiseEvent ecDelete()
            ElseIf e.Item.Name = "mnuclose" Then
                RaiseEvent ecClose()
            ElseIf e.Item.Name = "mnufind" Then
                RaiseEvent ecFind()
            ElseIf e.Item.Name = "mnubrowse" Then
                RaiseEvent ecBrowse()
            ElseIf e.Item.Name = "mnureset" Then
                RaiseEvent ecReset()
            End If

        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels any pending entry by returning to read-only view: editors are cleared and locked,
    ''' every item except Save is enabled, and the list and first record are reloaded from the
    ''' database.
    ''' </summary>
    Private Sub funViewGrid()

        Dim BarItem11 As Object
        Try

            LDcommonFunctions.LD_ClearControls(Me)
            LDcommonFunctions.LD_EnableChange(Me, False)
            For Each BarItem11 In brMainMenu.Items
                If BarItem11.Name = "mnusave" Then
                    BarItem11.enabled = False
                Else
                    BarItem11.enabled = True
                End If
            Next

            grconipbranch.Enabled = True
            FunToProceCall()
            ' With an empty list the editors stay cleared and the grid keeps its previous binding.
            If dtGrid.Rows.Count > 0 Then
                funrefreshGrid(dtGrid.Rows(0)(2).ToString, dtGrid.Rows(0)(0).ToString, dtGrid.Rows(0)(1).ToString)
                grvw_DataBind()
            End If
            grvwipbranch.OptionsBehavior.Editable = False
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdIpAndBranchMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try

            ' Escape, after confirmation, discards any unsaved change through funViewGrid.
            If e.KeyCode = Keys.Escape Then

                If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to cancel?", "Warning - " + Me.Text, (MessageBoxButtons.YesNo)) = Windows.Forms.DialogResult.Yes Then
                    funViewGrid()

                End If
            End If
            If e.KeyCode = Keys.F1 Then

                ' F1 opens the compiled help file in the application's start folder at this form's
                ' topic.
                Help.ShowHelp(Me, Application.StartupPath & "\CCMHELP.chm", HelpNavigator.Topic, "LM_CCM210.htm")

            End If

        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F1 inside either editor opens the same help topic as the form-level handler.
    ''' </summary>
    Private Sub ctrl_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CtxtBranchCode.KeyDown, ctxtipAddress.KeyDown

        If e.KeyCode = Keys.F1 Then
            Select Case sender.Name
                Case "CtxtBranchCode"
                    Help.ShowHelp(Me, Application.StartupPath & "\CCMHELP.chm", HelpNavigator.Topic, "LM_CCM210.htm")
                Case "ctxtipAddress"
                    Help.ShowHelp(Me, Application.StartupPath & "\CCMHELP.chm", HelpNavigator.Topic, "LM_CCM210.htm")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Opens the shared search dialog on the mode 1 list query and loads the chosen record.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_SearchBtn() Handles Me.ecFind
        Dim frmSearch As New frmCommonSearch
        Dim strSearch As String = ""
        strSearch = ""
        strSearch = LDIpAndBranchMaster.getLdIpAndBranchMaster(gblFinEntity, 1, "", "", "", gblDataSourceIsOracle)
        ' For this one data source value, the query text is decrypted and only the part before the
        ' first "Union" is kept; the match ignores case.
        If gblDataSourceIsOracle = "OBBS16" Then
            strSearch = CCMService.Common.CommonCryptoEngine.DecryptSql(strSearch, "<SQL_DECRYPTION_KEY>")
            Dim strArr() As String = Split(strSearch, "Union", -1, CompareMethod.Text)
            strSearch = strArr(0)
        End If
        ' The shared filter string is cleared before each search.
        pcSearchFilterArr = ""
        With frmSearch
            .pcSearchFormCap = "Search - " & Me.Text
            .StartPosition = FormStartPosition.CenterParent
            .SearchSQL = strSearch
            .OrderBy = "ipaddress,branchcode,lastentdate"
            .SearchFiledsList = "ipaddress ,branchcode ,lastentdate"
        End With

        frmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
        Dim pcReturnValues As DialogResult = frmSearch.ShowDialog(Me)
        If frmSearch.pcSearchRetString <> "" Then
            ' The chosen row comes back joined by "¿". Elements 2, 1 and 0 go to pcdate,
            ' pcIpAddress and pcbranchcode, the same order as in Browse.
            Dim pcArrayRetStr() = Split(frmSearch.pcSearchRetString, "¿", -1, CompareMethod.Text)
            funrefreshGrid(pcArrayRetStr(2), pcArrayRetStr(1), pcArrayRetStr(0))
        End If
    End Sub

    ''' <summary>
    ''' Reset does not change the editors. It runs the unfiltered mode 1 query and, when rows come
    ''' back, hands them to LD_ShowRptResults_GroupWise.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_ResetBtn() Handles Me.ecReset
        Try

            Dim qry As String
            Dim dtview As DataTable
            Dim arrvalue As String = ""
            qry = ""
            qry = LDIpAndBranchMaster.getLdIpAndBranchMaster(gblFinEntity, 1, "", "", "", gblDataSourceIsOracle)

            dtview = clsGetQryResDT(qry, gblDataSourceIsOracle)
            If dtview IsNot Nothing Then
                If dtview.Rows.Count > 0 Then
                    LD_ShowRptResults_GroupWise(dtview, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            LD_ExceptionHandler(ex, Me)
        End Try
    End Sub
End Class
