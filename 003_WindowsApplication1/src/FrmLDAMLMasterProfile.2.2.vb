' Runs a maintenance form for AML master profiles, where each profile is kept per firm and has
' daily and running totals for jobbing, delivery, receipts and payments. Toolbar clicks, Escape
' and navigator buttons all go through the mode string mcuact ("I" add, "U" edit, "D" delete, "R"
' refresh) and then reload one profile with GetDisplayRecord and its firm list with
' GetFirmNumberGrid. The two grid focus handlers skip that reload while in add or edit mode, so
' values being typed are not overwritten. Option Compare Text makes every string test here
' case-insensitive, including toolbar item names and mode letters.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim moldToolBar As New LDToolBar
    Dim moLdCommonFunction As New LDcommonFunctions
    ''' <summary>
    ''' Profile rows that drive the navigator and the startup load. The code reads their
    ''' "namlprofilecode" column by row index, so row 0 is the first profile.
    ''' </summary>
    Dim modtDataNavigator As New DataTable
    ''' <summary>
    ''' Empty until a toolbar action sets it. Any value other than "I" or "U" lets the grid handlers
    ''' reload records.
    ''' </summary>
    Dim mcuact As String = ""
    Dim moAllFirm As New DataTable
    ''' <summary>
    ''' Firm rows for the current profile. The No branch of OnDelete rebinds the firm grid to this
    ''' table.
    ''' </summary>
    Dim moDTFirmNumber As New DataTable
    Dim mbFirm As String = ""
    Dim moCcmToolTip As New CCMToolTipCtrl
    ''' <summary>
    ''' Keeps the string form of the No answer from OnDelete, so the next Delete press can skip the
    ''' prompt.
    ''' </summary>
    Dim lcDeleteRow As String = ""

    Public Sub New()
        ' Shown before InitializeComponent, so the wait form covers control creation and the Load
        ' handler, which hides it as its last step.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Private Sub FrmLDAMLMasterProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim larl As System.Collections.ArrayList
        Try
            Me.Left = 0
            Me.Top = 0

            larl = New Collections.ArrayList
            With larl
                ' Each entry is a caption with its & access key, followed by $ and a number.
                ' LD_ToolBar turns the list into Bar1's items.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            'Tools creation for the form
            moldToolBar.LD_ToolBar(Me, LDBarManager, Bar1, larl)
            ' Controls start locked and Save starts disabled, so nothing can be saved until Add or
            ' Edit unlocks them.
            moLdCommonFunction.LD_EnableChange(Me, False)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")

            GetDnFillDisplay()
            ' Rows(0) is read only when GetDnFillDisplay loaded at least one profile. With an
            ' empty table the first-record loads are skipped and the other loads still run.
            If modtDataNavigator.Rows.Count > 0 Then GetDisplayRecord(modtDataNavigator.Rows(0)("namlprofilecode").ToString)
            GetAllFirmNumber()
            If modtDataNavigator.Rows.Count > 0 Then GetFirmNumberGrid(modtDataNavigator.Rows(0)("namlprofilecode").ToString, Nothing)
            GetGridDetails()
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDAMLMasterProfile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled whenever mbValue is False, so the form closes only once that flag
        ' is True.
        If mbValue = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmLDAMLMasterProfile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape asks first, because OnRefresh drops any unsaved add or edit and returns to
            ' the first profile.
            If XtraMessageBox.Show("Do you want to refresh this Record", "ZENSATRO: AML Master Profile", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                OnRefresh()
            End If
        End If
    End Sub

    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Dispatch is by item Name, so these strings must match the names LD_ToolBar gives the
            ' items. Names with no branch here, such as one for Find or Browse missing, do
            ' nothing.
            If e.Item.Name = "Add" Then
                OnAdd()
            ElseIf e.Item.Name = "Edit" Then
                OnEdit()
            ElseIf e.Item.Name = "Delete" Then
                OnDelete()
            ElseIf e.Item.Name = "Save" Then
                Onsave()
            ElseIf e.Item.Name = "Find" Then
                OnFind()
            ElseIf e.Item.Name = "Browse" Then
                OnBrowse()
            ElseIf e.Item.Name = "Excel" Then
                OnExcel()
            ElseIf e.Item.Name = "Exit" Then
                OnExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnPosition As Integer
        Try
            ' The move starts from the navigator's current Position and is checked against the
            ' table before any load. For example, Prev at 0 gives -1 and Last with 5 rows gives 4.
            lnPosition = dnFillDisplay.Position

            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                lnPosition = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                lnPosition = modtDataNavigator.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                lnPosition += 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                lnPosition -= 1
            End If
            ' Moves that fall outside 0 to Count-1 are dropped silently, and so are not audited.
            If lnPosition >= 0 And lnPosition < modtDataNavigator.Rows.Count Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuAMLMasterProfile)
                GetDisplayRecord(modtDataNavigator.Rows(lnPosition)("namlprofilecode").ToString.Trim)
                ' Nothing is passed for the firm, while the grid handler below passes the focused
                ' row's firm number.
                GetFirmNumberGrid(modtDataNavigator.Rows(lnPosition)("namlprofilecode").ToString.Trim, Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwAMLMAster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAMLMAster.FocusedRowChanged
        Try
            If grVwAMLMAster.RowCount > 0 Then
                If mcuact <> "I" And mcuact <> "U" Then
                    ' The profile code and firm number come from the grid's display captions, so
                    ' these column captions must stay unchanged.
                    GetDisplayRecord(grVwAMLMAster.GetRowCellValue(grVwAMLMAster.FocusedRowHandle, "AML Profile Code"))
                    GetFirmNumberGrid(grVwAMLMAster.GetRowCellValue(grVwAMLMAster.FocusedRowHandle, "AML Profile Code"), grVwAMLMAster.GetRowCellValue(grVwAMLMAster.FocusedRowHandle, "Firm Number"))
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CmbFirmNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmNumber.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbFirmNumber.ShowPopup()
        End If
    End Sub

    Private Sub grVwFirm_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try

            ' Acts only outside add and edit mode, on data rows from handle 0 whose Select cell is "1".
            ' The profile is reloaded first so that setting the firm is the last step.
            If grVwFirm.FocusedRowHandle >= 0 And mcuact <> "I" And mcuact <> "U" Then

                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Select").ToString = "1" Then

                    GetDisplayRecord(cTxtAMCProfileCode.Text)

                    ' Text and EditValue are both set to the firm cell, so the combo shows and
                    ' holds the same value.
                    CmbFirmNumber.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Firm")
                    CmbFirmNumber.EditValue = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Firm")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtTillDateTotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTxtTillDateTotal.LostFocus
        ' Leaving the last field of one tab switches to the tab with the daily fields and starts
        ' at daily receipt.
        TabbedControlGroup1.SelectedTabPage = LayoutControlGroup3
        cTxtDailyReceipt.Focus()
    End Sub

    Private Sub cTxtDailyJobbing_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtDailyJobbing.KeyPress, cTxtDailyTotal.KeyPress, cTxtDailyReceipt.KeyPress, cTxtDailyPayment.KeyPress, cTxtDailyDelivery.KeyPress, cTxtTotalJobbing.KeyPress, cTxtTotalDelivery.KeyPress, cTxtTotalReceipt.KeyPress, cTxtTotalPaymets.KeyPress, cTxtTillDateTotal.KeyPress, cTxtAMCProfileCode.KeyPress
        Try
            Dim lobjValidations As New clsValidate.CustomValidationRule
            Dim lbValidate As Boolean
            ' Each editor picks its validation rule through its own Properties.Tag. The sender is
            ' used late-bound, so every handled control needs that property.
            lbValidate = lobjValidations.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation", False)
            If Not lbValidate Then e.KeyChar = ""

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CmbFirmNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirmNumber.Validating
        ' Unlike the profile code check, this blocks leaving the combo in any mode while it is
        ' empty.
        If CmbFirmNumber.EditValue = "" Then
            moCcmToolTip.ShowToolTip(CmbFirmNumber, "Firm Cannot be left Blank", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAMCProfileCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtAMCProfileCode.Validating
        ' A blank profile code is allowed while browsing and is rejected only in add or edit mode.
        If mcuact = "I" Or mcuact = "U" Then
            If cTxtAMCProfileCode.Text = "" Then
                moCcmToolTip.ShowToolTip(cTxtAMCProfileCode, "AML Code cannot be left Blank.", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If

    End Sub

    'Called on click of Excel from Tool bar
    Private Sub OnExcel()
        Try
            ' Exports the profile grid view, not the firm grid, to the spreadsheet form.
            FrmSpreadSheet.ShowDocument(grVwAMLMAster, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub
    Private Sub OnRefresh()
        Try

            mcuact = "R"
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            dnFillDisplay.Enabled = True
            ' Reloads from row 0 of the navigator table, so Refresh always returns to the first
            ' profile.
            GetDisplayRecord(modtDataNavigator.Rows(0)("namlprofilecode").ToString)

            GetFirmNumberGrid(modtDataNavigator.Rows(0)("namlprofilecode").ToString, Nothing)
            moLdCommonFunction.LD_EnableChange(Me, False)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnAdd()
        Try
            Dim lCode As String = "LDAMLProfileMasterAdd"
            Dim lCodeDesc As String = " "
            ' Nothing changes unless the role check for the add code passes.
            If Checkrole(lCode, lCodeDesc) = True Then
                moLdCommonFunction.LD_ClearControls(Me)
                moLdCommonFunction.LD_EnableChange(Me, True)
                mcuact = "I"
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                dnFillDisplay.Enabled = False

                ' Exit is disabled while adding, so leaving add mode goes through Save or Refresh.
                For Each lobjBaritem In LDBarManager.Items
                    If lobjBaritem.name = "Exit" Then
                        lobjBaritem.enabled = False
                    End If
                Next
                CmbFirmNumber.Focus()
                ' The firm list is reloaded after the controls are cleared, so the combo offers
                ' every firm for the new record.
                GetAllFirmNumber()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnEdit()
        Try
            Dim lCode As String = "LDAMLProfileMasterEdit"
            Dim lCodeDesc As String = " "
            If Checkrole(lCode, lCodeDesc) = True Then
                mcuact = "U"
                moLdCommonFunction.LD_EnableChange(Me, True)
                ' The firm grid is made editable and the profile code and firm combo are disabled,
                ' so an edit can change the totals but not the record's key.
                grVwFirm.OptionsBehavior.Editable = True
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                dnFillDisplay.Enabled = False
                For Each lobjBaritem In LDBarManager.Items
                    If lobjBaritem.name = "Exit" Then
                        lobjBaritem.enabled = False
                    End If
                Next
                cTxtAMCProfileCode.Enabled = False
                CmbFirmNumber.Enabled = False
                cTxtDailyJobbing.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnDelete()
        Dim lDeleteMsg As String
        Try
            Dim lCode As String = "LDAMLProfileMasterDel"
            Dim lCodeDesc As String = " "
            If Checkrole(lCode, lCodeDesc) Then
                ' Once the No path has stored its answer, a later Delete skips the prompt and goes
                ' straight to mode "D" with the selected firm row.
                If lcDeleteRow = "7" Then
                    mcuact = "D"
                    GetProcedure()
                    Exit Sub
                End If
                ' Yes deletes the profile from all firms. No lets the user pick one firm row
                ' first. Cancel leaves everything as it was.
                lDeleteMsg = XtraMessageBox.Show(" Do You want to Delete this Record from All Firms?", "ZENSATRO - AML Master Profile", MessageBoxButtons.YesNoCancel)
                If lDeleteMsg = System.Windows.Forms.DialogResult.Yes Then
                    mcuact = "D"
                    GetProcedure()
                ElseIf lDeleteMsg = System.Windows.Forms.DialogResult.No Then
                    lcDeleteRow = lDeleteMsg
                    Dim lDialogResult As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - AML Master Profile", MessageBoxButtons.OK)
                    If lDialogResult = System.Windows.Forms.DialogResult.OK Then
                        grVwFirm.OptionsBehavior.Editable = True
                        ' The grid is rebound to the firm table and made editable, so the user can
                        ' select the row that the next Delete press removes.
                        grConFirm.DataSource = moDTFirmNumber
                        lcDeleteRow = lDeleteMsg
                    Else
                        Exit Sub
                    End If

                ElseIf lDeleteMsg = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    'Called on click of Save from Tool bar 
    Private Sub Onsave()
        If XtraMessageBox.Show("Do You want to save this Record ?", "ZENSATRO- AML Master Profile", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' This is the same routine OnDelete calls after setting "D"; here it runs with
            ' whatever mode Add or Edit left in mcuact.
            GetProcedure()
        End If
    End Sub

End Class
