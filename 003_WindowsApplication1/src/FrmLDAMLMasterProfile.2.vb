' A form for viewing and maintaining profile records, each keyed by a firm number and shown one at
' a time. Load builds the toolbar, locks the controls, fills the firm data and shows the first row
' of DtLDAMLMasterProfile. Toolbar clicks go to the Add, Edit, Save, Cancel and other actions. The
' navigator and the master grid both redisplay a record by calling ClearCmbFirms and then
' LD_DisplayAMLMasterCode. StrOper holds the current mode, and the focus and validating handlers
' read it to decide whether to act. Option Compare Text makes every string comparison in this file
' case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.Resources
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress
Imports System.Data.OleDb
Imports System.ComponentModel

Imports DevExpress.XtraGrid.Columns

Imports System.Configuration.ConfigurationSettings
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.DXErrorProvider.ErrorProviderBase.IContainerValidator
Imports DevExpress.XtraEditors.ListBoxControl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraDiagram
Imports DevExpress.XtraRichEdit.Fields.EnumsConverters
Imports DevExpress.Office.History
Imports DevExpress.XtraCharts.Native
Imports System.Drawing.Printing
Imports DevExpress.XtraRichEdit.Utils
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.DXErrorProvider.ErrorProviderBase
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Docking
Imports DevExpress.DataProcessing.KMeansAlgorithm
Imports DevExpress.Utils.VisualEffects
Imports CCMService.Entity
Imports CCMService.Common
Partial Public Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar on Load, then switches which buttons are enabled as the mode changes
    ''' between Add and Cancel.
    ''' </summary>
    Dim clsToolBar As LDToolBar
    Dim lDCommonFunctionsObj As LDcommonFunctions
    ''' <summary>
    ''' The FormClosing handler cancels every close request while this is False.
    ''' </summary>
    Dim CanClose As Boolean
    ''' <summary>
    ''' Records that the navigator steps through by row index. The CFIRMNO column of the chosen row
    ''' is passed on to be displayed.
    ''' </summary>
    Dim DtLDAMLMasterProfile As DataTable
    ''' <summary>
    ''' The current mode: Consts.Add, Consts.Edit or Consts.Cancel. Handlers compare it before they
    ''' redisplay or validate.
    ''' </summary>
    Dim StrOper As String
    ''' <summary>
    ''' Shows the hints raised by the Validating handlers next to the field that failed.
    ''' </summary>
    Dim _tooltipController As CCMToolTipCtrl

    Private Sub FrmLDAMLMasterProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            ' These are the actions handed to LD_ToolBar to build the button set.
            Dim Ar As New ArrayList
            With Ar
                .Add(ACLDetails.AddDetails)
                .Add(ACLDetails.EditDetails)
                .Add(ACLDetails.DeleteDetails)
                .Add(ACLDetails.RefreshDetails)
                .Add(ACLDetails.AuthorisedDetails)
                .Add(ACLDetails.UnauthDetails)
                .Add(ACLDetails.ViewDetails)
                .Add(ACLDetails.PrintDetails)
            End With
            clsToolBar.LD_ToolBar(Me, LDBarManager, Bar1, Ar)
            ' The form opens read-only, and the toolbar is set to its Cancel state to match that.
            lDCommonFunctionsObj.LD_EnableChange(Me, False)
            clsToolBar.LD_EnableDisableToolBar(LDBarManager, Consts.Cancel)
            ' This runs before DtLDAMLMasterProfile is read below.
            LD_GetFirmNumber()
            ' Rows(0) is read only when DtLDAMLMasterProfile holds a row. With none, the first
            ' record is not shown and the tooltips and wait-form step below still run.
            If DtLDAMLMasterProfile.Rows.Count > 0 Then ClearCmbFirms(DtLDAMLMasterProfile.Rows(0).Item("CFIRMNO").ToString)

            ' This runs between ClearCmbFirms and LD_DisplayAMLMasterCode.
            ClearCheckList()
            If DtLDAMLMasterProfile.Rows.Count > 0 Then LD_DisplayAMLMasterCode(DtLDAMLMasterProfile.Rows(0).Item("CFIRMNO").ToString, Nothing)
            LD_SetControlToolTips()
            ' This runs last, after the first record and the tooltips are set up.
            WaitForm.Instance("Loading", False) = True
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDAMLMasterProfile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CanClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmAMLMasterProfile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Handle Esc button: Issue close confirmation msg if Esc is pressed  
        If e.KeyCode = Keys.Escape Then
            ' Answering Yes runs LDBar_Cancel. That puts the form back into view mode on the first
            ' record, and the form stays open.
            Dim result As DialogResult = XtraMessageBox.Show("Do You Want To Close...", "Close", MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                LDBar_Cancel()
            End If
        End If
    End Sub

    Private Sub LDBarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Items are matched by name, without regard to case. Names not listed do nothing. An
            ' exception from any action is reported through CustomErrorHandling.
            Select Case e.Item.Name
                Case "bBtnAdd"
                    LD_Add()
                Case "bBtnEdit"
                    LDBar_Edit()
                Case "bBtnSave"
                    LD_save()
                Case "bBtnCancel"
                    LD_Cancel()
                Case "bBtnDelete"
                    LDBar_Delete()
                Case "bBtnPrint"
                    LD_print()
                Case "bBtnRefresh"
                    LDBar_RefreshGrid()
                Case "bBtnClose"
                    LDBar_Close()
            End Select
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub


    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim Pos As Integer
            ' Button types not handled below keep the current position, so the same row is shown
            ' again.
            Pos = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                Pos = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                Pos = (DtLDAMLMasterProfile.Rows.Count - 1)
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                Pos = Pos + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                Pos = Pos - 1
            End If

            ' A position outside the table is ignored, with no audit entry and no redisplay. For
            ' example, with 5 rows at position 4, Next gives 5, which fails Pos < 5. With an empty
            ' table, Last gives -1 and is skipped too.
            If Pos >= 0 And Pos < DtLDAMLMasterProfile.Rows.Count Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, MenuTypeOptions.mnuAMLMasterProfile)
                ClearCmbFirms(DtLDAMLMasterProfile.Rows(Pos).Item("CFIRMNO").ToString.Trim)
                LD_DisplayAMLMasterCode(DtLDAMLMasterProfile.Rows(Pos).Item("CFIRMNO").ToString.Trim(), Nothing)
            End If

        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub

    'display values on text based on master record selected  
    Private Sub grVwAMLMAster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAMLMAster.FocusedRowChanged
        Try
            If grVwAMLMAster.RowCount > 0 Then
                Select Case StrOper
                    ' While adding or editing, moving the grid focus leaves the entry fields as
                    ' they are.
                    Case Consts.Add, Consts.Edit

                    Case Else
                        ' Here the first argument is the row's CUCC value and the second is
                        ' CFIRMNO. Load and the navigator pass CFIRMNO and Nothing instead.
                        ClearCmbFirms(grVwAMLMAster.GetRowCellValue(grVwAMLMAster.FocusedRowHandle, "CUCC"))
                        LD_DisplayAMLMasterCode(grVwAMLMAster.GetRowCellValue(grVwAMLMAster.FocusedRowHandle, "CUCC"), grVwAMLMAster.GetRowCellValue(grVwAMLMAster.FocusedRowHandle, "CFIRMNO"))
                End Select
            End If
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub CmbFirmNumber_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmNumber.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Space Then
            ' Space opens the firm combo's dropdown list.
            CmbFirmNumber.ShowPopup()
        End If
    End Sub

    Private Sub grVwFirm_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try

            ' Negative row handles are not reacted to here. The selection only follows the firm grid while
            ' not adding or editing, and only for rows whose Select cell equals Consts.True1.
            If grVwFirm.FocusedRowHandle >= 0 And (StrOper <> Consts.Add And StrOper <> Consts.Edit) Then
                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Select").ToString = Consts.True1 Then
                    ' The profile code currently typed is passed in first. After that, the combo's
                    ' Text and EditValue are both set to the row's cfirmNa value.
                    ClearCmbFirms(cTxtAMCProfileCode.Text)
                    CmbFirmNumber.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "cfirmNa")
                    CmbFirmNumber.EditValue = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "cfirmNa")
                End If
            End If

        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub cTxtTillDateTotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTxtTillDateTotal.LostFocus
        ' When the till-date total loses focus, entry moves to the LayoutControlGroup3 tab and its
        ' daily receipt field.
        TabbedControlGroup1.SelectedTabPage = LayoutControlGroup3
        cTxtDailyReceipt.Focus()
    End Sub

    Private Sub NumberOnly_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtDailyJobbing.KeyPress, cTxtDailyDelivery.KeyPress, _
    cTxtDailyTotal.KeyPress, cTxtDailyPayment.KeyPress, cTxtAMCProfileCode.KeyPress, _
    cTxtDailyReceipt.KeyPress, cTxtTillDateTotal.KeyPress, cTxtTotalDelivery.KeyPress, cTxtTotalJobbing.KeyPress, cTxtTotalPaymets.KeyPress, _
    cTxtTotalReceipt.KeyPress
        Try
            Dim ClsValidate As clsValidate.CustomValidationRule
            ClsValidate = New clsValidate.CustomValidationRule
            ' The shared validator receives the form, the typed key and the sender's type name. A
            ' key it rejects has its KeyChar overwritten below. The profile code box goes through
            ' the same check.
            Dim varValidNumber As Boolean = ClsValidate.Validate(Me, e.KeyChar, sender.GetType.Name, "Name", False)
            If (varValidNumber = False) Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub CmbFirmNumber_Validating(sender As Object, e As CancelEventArgs) Handles CmbFirmNumber.Validating
        ' This check runs in every mode. When it fails, a hint is shown and the cancelled event
        ' keeps focus in the combo.
        If CmbFirmNumber.EditValue = "" Then
            _tooltipController.ShowToolTip(CmbFirmNumber, "Please enter Firm numbers...", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAMCProfileCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAMCProfileCode.Validating
        ' The profile code is checked only while adding or editing, so browsing records never
        ' blocks on an empty box.
        If (StrOper = Consts.Add) Or (StrOper = Consts.Edit) Then
            'to check if all selected Text box Filled before user Saves The Record  
            If cTxtAMCProfileCode.Text = "" Then
                _tooltipController.ShowToolTip(cTxtAMCProfileCode, "Please enter AML Profile Codes...", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub LDBar_RefreshGrid()
        Try
            ' Reloads grVwAMLMAster through LD_FillGrid for this form.
            LD_FillGrid(grVwAMLMAster, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub LDBar_Cancel()
        Try
            ' The mode is reset before the first record is shown again, so focus handlers that
            ' fire during that redisplay act as in view mode.
            StrOper = Consts.Cancel
            clsToolBar.LD_EnableDisableToolBar(LDBarManager, Consts.Cancel) 'tool bar  
            dnFillDisplay.Enabled = True
            ' Unlike Load, this reads Rows(0) with no row-count check. With an empty table it
            ' throws, and the controls stay enabled while the error goes to CustomErrorHandling.
            ClearCmbFirms(DtLDAMLMasterProfile.Rows(0).Item("CFIRMNO").ToString)
            LD_DisplayAMLMasterCode(DtLDAMLMasterProfile.Rows(0).Item("CFIRMNO").ToString, Nothing)
            lDCommonFunctionsObj.LD_EnableChange(Me, False)
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub

    Private Sub LD_Add()
        Try
            ' Nothing happens unless LD_ChkLogin grants Add permission for this form's name.
            If LD_ChkLogin(Me.Name, UserAccess.Add) Then
                lDCommonFunctionsObj.LD_ClearControls(Me)
                lDCommonFunctionsObj.LD_EnableChange(Me, True)
                StrOper = Consts.Add
                clsToolBar.LD_EnableDisableToolBar(LDBarManager, Consts.Add) 'tool bar  
                ' The navigator is disabled so the record cannot change during entry. LDBar_Cancel
                ' turns it back on.
                dnFillDisplay.Enabled = False
                Dim bbar As Object
                ' Items are late-bound Objects, and only the one named Consts.bBtnAdd is disabled,
                ' so Add cannot start again while an entry is open.
                For Each bbar In LDBarManager.Items
                    If bbar.Name = Consts.bBtnAdd Then
                        bbar.enabled = False
                    End If
                Next
                CmbFirmNumber.Focus()
                ClearCheckList()
            End If
        Catch ex As Exception
            CustomErrorHandling(ex, Me)
        End Try
    End Sub


End Class
