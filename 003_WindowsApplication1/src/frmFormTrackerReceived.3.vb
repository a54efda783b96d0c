' Runs the received-forms tracker screen and makes every string comparison in this file
' case-insensitive, including the toolbar item-name checks. Load builds the toolbar from a list of
' item codes, loads the combo and grids, and leaves only BarReceive disabled. Toolbar clicks are
' turned into form events by item name. Handlers then move the form between the doctype states
' "NEW", "RECORDCOURIER" and "CANCEL", with grid locking and toolbar toggles to match. The
' handlers share the fields doctype, SaveOrAdd, HoldState, FRMREFCODE and isclose.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Raised only from c_ItemClick when the barOrderHold toolbar item is clicked.
    ''' </summary>
    Private Event OnOrderHold As OnOrderHoldEventHandler

    ''' <summary>
    ''' While isclose is False every close attempt is cancelled, so isclose must be True before
    ''' Close can succeed.
    ''' </summary>
    Private Sub frmFormTrackerReceived_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If isclose = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The user right "FormTrackerReceivedNew" is checked first, with "FormTrackerReceived" as the
    ''' default name. If the check fails, nothing on the form changes.
    ''' </summary>
    Private Sub c_OnFormCloseonTracker() Handles Me.OnFormCloseonTracker
        GC.Collect()
        Dim fname As String = "FormTrackerReceivedNew"
        Dim Defname As String = "FormTrackerReceived"
        If (CheckUseRight(fname, Defname) = False) Then Exit Sub
        Try
            Call LD_ClearControls(Me)
            doctype = "NEW"
            ' The toolbar is switched to New_Report mode, then New_Report and BarReceive are
            ' disabled so neither can be clicked while a new entry is open.
            Call LD_EnableDisableToolBar(brmainmenu, CInt(Reports_Things_subs_names.New_Report).ToString)

            For Each Itm As Object In brmainmenu.Items
                ' Item names are enum values written as text, so an enum value of 7 matches only
                ' an item named "7". Itm is typed Object, so Name and enabled are resolved at run
                ' time.
                If Itm.Name = CInt(Reports_Things_subs_names.New_Report).ToString Or Itm.Name = CInt(Reports_Things_subs_names.BarReceive).ToString Then
                    Itm.enabled = False
                End If
            Next

            ctxtDocType.Text = "RECEIVED"
            ctxtOperator.Text = OP
            dtRecgivDate.DateTime = Now.Date
            ctxtBranch.Enabled = True
            cmdAccept.Visible = True
            cmdrefresh.Visible = True
            ctxtBranch.Focus()
            cmbIOFlag.SelectedIndex = 0
            ' Binding to DefaultView means grid edits are written straight into dtSelectedCourier.
            grConSelectedCourier.DataSource = dtSelectedCourier.DefaultView
            grvwSelectedCourier.OptionsBehavior.Editable = True

            'remove autofilter of grid
            With grvwSelectedCourier
                ' The active filter and sort are cleared before being disabled, so the grid shows
                ' every row in table order and the user cannot reorder or hide rows.
                .ActiveFilter.Clear()
                .ClearSorting()
                .OptionsView.ShowAutoFilterRow = False
                .OptionsCustomization.AllowSort = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
            End With
            Call LD_InitForFormtrackerTab()
            ' These state values are set last, so an exception earlier in the block leaves the
            ' previous SaveOrAdd and HoldState in place.
            SaveOrAdd = 0            'set state of current Tab
            HoldState = 1
        Catch ex As Exception
            Dim ex1 As Exception
            ex1 = ex
            Call LD_ErrorSave(ex1, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on New_Report clicks and is gated by the "FormTrackerReceivedEdit" right. It enters
    ''' "RECORDCOURIER" only if the focused row has a TNumber and dtCourierDetails has at least one
    ''' row; otherwise it shows one of two messages.
    ''' </summary>
    Private Sub c_OnAddnew() Handles Me.OnAddnew
        GC.Collect()
        Dim fname As String = "FormTrackerReceivedEdit"
        Dim Defname As String = "FormTrackerReceived"
        If (CheckUseRight(fname, Defname) = False) Then Exit Sub
        Try
            Dim rowNum As Integer = grvwSelectedCourier.FocusedRowHandle
            ' Convert.ToString turns a null cell into "", so a missing TNumber takes the
            ' MessageMain111 branch.
            If Convert.ToString(grvwSelectedCourier.GetRowCellValue(rowNum, "TNumber")).Trim <> "" Then
                If dtCourierDetails.Rows.Count > 0 Then
                    doctype = "RECORDCOURIER"
                    lecourieredit.Enabled = True
                    ctxtrefcode.Enabled = True
                    dtRecgivDate.Enabled = True
                    cmdAddnew.Visible = True
                    cmdAddnew.Enabled = True
                    With grvwSelectedCourier
                        .OptionsBehavior.Editable = True
                        ' Only these three columns are locked; every other column of the
                        ' selected-courier grid stays editable.
                        .Columns("TNumber").OptionsColumn.ReadOnly = True
                        .Columns("SenderRefCode").OptionsColumn.ReadOnly = True
                        .Columns("DeliveredDate").OptionsColumn.ReadOnly = True
                    End With

                    With grvwSelectedCourier
                        .ActiveFilter.Clear()
                        .ClearSorting()
                        .OptionsView.ShowAutoFilterRow = False
                        .OptionsCustomization.AllowSort = False
                        .OptionsCustomization.AllowFilter = False
                        .OptionsCustomization.AllowGroup = False
                    End With


                    ' Old_Report mode is applied, then New_Report and BarReceive are disabled
                    ' again on top of it.
                    Call LD_EnableDisableToolBar(brmainmenu, CInt(Reports_Things_subs_names.Old_Report).ToString)
                    For Each Itm As Object In brmainmenu.Items
                        If Itm.Name = CInt(Reports_Things_subs_names.New_Report).ToString Or Itm.Name = CInt(Reports_Things_subs_names.BarReceive).ToString Then
                            Itm.enabled = False
                        End If
                    Next
                Else
                    XtraMessageBox.Show(MessageMainR, "CCM " & Me.Text, MessageBoxButtons.OK)
                End If
            Else
                XtraMessageBox.Show(MessageMain111, "CCM " & Me.Text, MessageBoxButtons.OK)

                Exit Sub
            End If

        Catch ex As Exception
            Dim ex1 As Exception
            ex1 = ex
            Call LD_ErrorSave(ex1, Me)
        End Try
    End Sub
    Private Sub frmFormTrackerReceived_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        GC.Collect()
        ' The close button is disabled here, and FormClosing also blocks closing while isclose is
        ' False.
        Call LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' Each entry is an enum value as text and names one toolbar item that LD_ToolBar sets
            ' up.
            Dim ToolBarSubs As New ArrayList
            Dim tmp As String = ""

            With ToolBarSubs
                .Add(CInt(Reports_Things_subs_names.New_Report).ToString)
                .Add(CInt(Reports_Things_subs_names.New_Order).ToString)
                .Add(CInt(Reports_Things_subs_names.Save_Returned_Report).ToString)
                .Add(CInt(Reports_Things_subs_names.Save_Report).ToString)
                .Add(CInt(Reports_Things_subs_names.BarBtn_RCopy).ToString)
                .Add(CInt(Reports_Things_subs_names.barEditOrders).ToString)
                .Add(CInt(Reports_Things_subs_names.BarReceive).ToString)
                .Add(CInt(Reports_Things_subs_names.BarDelivered).ToString)
                .Add(CInt(Reports_Things_subs_names.barOrderHold).ToString)
            End With

            Call LD_ToolBar(Me, brmainmenu, Bar1, ToolBarSubs)
            Call LD_InitFormLoadForFormtrackerTab()
            Call LD_EnableChange(Me, False)

            ' Every item is enabled except BarReceive, and each item's Tag is set to a copy of its
            ' Name.
            For Each Itm As Object In brmainmenu.Items
                If Itm.Name = CInt(Reports_Things_subs_names.BarReceive).ToString Then
                    Itm.enabled = False
                Else
                    Itm.enabled = True
                End If
                Itm.Tag = Itm.Name
            Next

            cmbIOFlag.SelectedIndex = 0
            cmdAccept.Visible = False
            cmdrefresh.Visible = False
            cmdAddnew.Visible = False
            cmdAccept.Enabled = False
            cmdrefresh.Enabled = False
            Call LD_LoadSellerCombo()
            FRMREFCODE = True
            ' The date is read from row 0 of grvwDate. If that value cannot be converted by CDate,
            ' the exception is caught and the remaining load steps are skipped.
            LD_LoadHoldListGird(CDate(grvwDate.GetRowCellValue(0, "RecGivDate")))

            Call LD_LoadReceivedOrdersNotPrinted()
            grvwcourierDetails.Focus()
            cmbOrderOriginType.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
            ' The check editor stores decimal 1 for checked and 0 for unchecked. Null and grayed
            ' values both show as unchecked or 0, so the column never shows an indeterminate
            ' state.
            Dim checkBoxEdit As RepositoryItemCheckEdit = cOR_COURIER
            checkBoxEdit.ValueChecked = 1D
            checkBoxEdit.ValueUnchecked = 0D
            checkBoxEdit.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            checkBoxEdit.NullText = 0D
            checkBoxEdit.ValueGrayed = 0D
            ' The wait indicator is set to False on both the success path and the error path, so a
            ' load failure never leaves it showing.
            WaitForm.Instance("GCodeToolStripMainNext2", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("GCodeToolStripMainNext2", Nothing) = False
            Dim ex1 As Exception
            ex1 = ex
            Call LD_ErrorSave(ex1, Me)
        End Try
    End Sub
    Private Sub c_OnKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' If the user answers Yes to the confirmation, the form goes to "CANCEL" and repeats
            ' the same reload steps as Load. No toolbar rebuild is done here.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("الغاء العمليه ؟    ", "CCM " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    doctype = "CANCEL"
                    Call LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    Call LD_EnableChange(Me, False)
                    For Each Itm As Object In brmainmenu.Items
                        If Itm.Name = CInt(Reports_Things_subs_names.BarReceive).ToString Then
                            Itm.enabled = False
                        Else
                            Itm.enabled = True
                        End If
                    Next
                    Call LD_LoadSellerCombo()
                    FRMREFCODE = True
                    LD_LoadHoldListGird(CDate(grvwDate.GetRowCellValue(0, "RecGivDate")))
                    Call LD_LoadReceivedOrdersNotPrinted()
                    ' After reloading, focus goes back to the first date row, which is the row the
                    ' hold list was just loaded from.
                    grvwDate.FocusedRowHandle = 0
                    cmdAccept.Visible = False
                    cmdrefresh.Visible = False
                    cmdAddnew.Visible = False
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' The help file must sit next to the executable; topic id "1" is opened.
                Help.ShowHelp(Me, IO.Path.Combine(Application.StartupPath, "format_help.CHM"), HelpNavigator.TopicId, "1")
            End If
        Catch ex As Exception
            Dim ex1 As Exception
            ex1 = ex
            Call LD_ErrorSave(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Item names are checked in order and only the first match raises an event. Unknown names do
    ''' nothing. BarDelivered raises OnHold, while barOrderHold raises OnOrderHold.
    ''' </summary>
    Private Sub c_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brmainmenu.ItemClick
        Try
            If e.Item.Name = CInt(Reports_Things_subs_names.Close).ToString Then
                RaiseEvent OnClose()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.barRefresh).ToString Then
                RaiseEvent OnRefresh()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.New_Report).ToString Then
                RaiseEvent OnAddnew()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.cmdAccept).ToString Then
                RaiseEvent OnAccept()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.grvwSelectedCourier_removerow).ToString Then
                RaiseEvent OnDelete()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.barLoad).ToString Then
                RaiseEvent OnExcel()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.BarReceive).ToString Then

                RaiseEvent OnReceive()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.BarDelivered).ToString Then
                RaiseEvent OnHold()
            ElseIf e.Item.Name = CInt(Reports_Things_subs_names.barOrderHold).ToString Then
                RaiseEvent OnOrderHold()
            End If

        Catch ex As Exception
            Dim ex1 As Exception
            ex1 = ex
            Call LD_ErrorSave(ex1, Me)
        End Try
    End Sub

End Class
