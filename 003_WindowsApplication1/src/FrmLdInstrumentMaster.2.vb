' Maintains the instrument master through a form whose toolbar, record navigator, grids and lookup
' dialogs all end in the same pair of calls, FillCombo followed by dnFillDisplay_SelectChanged,
' which redisplay one instrument and firm. The navigator steps through the form-level dtTable by
' the shared index _currentRow, while the firm and instrument grids, Browse and Search supply the
' instrument and firm from their own rows or returned strings. Toolbar clicks are dispatched by
' item name to the LD_ routines. Option Compare Text makes every string comparison here
' case-insensitive, so a flag of "d" matches "D".
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraEditors
Imports DevExpress.CodeParser
Imports CCMService.Entity
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars

Partial Public Class FrmLdInstrumentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim mbtooles As LDToolBar
    ''' <summary>
    ''' Instrument rows that the navigator and the firm grid index by _currentRow; Load and the
    ''' navigator read it but never reload it.
    ''' </summary>
    Dim dtTable As DataTable
    Dim cmn As LDcommonFunctions
    ''' <summary>
    ''' Row index into dtTable, reset to the navigator's position whenever a move would leave the
    ''' table.
    ''' </summary>
    Dim _currentRow As Integer
    ''' <summary>
    ''' Set to True only in LD_Exit, just before the form closes.
    ''' </summary>
    Dim mbCancelFlg As Boolean
    Dim cmode As String
    Private cToolTipctr As CCMToolTipCtrl
    Dim objInstrument As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Builds the toolbar before any data is shown, then fills the first instrument, then sets the
    ''' toolbar to its FillDetails state, so the bar exists before its state is changed.
    ''' </summary>
    Private Sub FrmLdInstrumentMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            Dim arylst As New ArrayList
            With arylst
                .Add(ToolstripNameConstants.Add)
                .Add(ToolstripNameConstants.Edit)
                .Add(ToolstripNameConstants.Save)
                .Add(ToolstripNameConstants.Cancel)
                .Add(ToolstripNameConstants.Delete)
                .Add(ToolstripNameConstants.Search)
                .Add(ToolstripNameConstants.Print)
                .Add(ToolstripNameConstants.Exit)
            End With
            '/// Create tool bar 
            mbtooles.LD_ToolBar(Me, LDBarManger, MainBar, arylst)
            CreateGridColumnMenus()
            ' Load reads Rows(0) here and again below only when the instrument table has rows,
            ' so an empty table still reaches the toolbar state set-up.
            If dtTable.Rows.Count > 0 Then FillCombo(dtTable.Rows(0)(CommonFields.cLDInstrument).ToString, Nothing)

            ManageHeader()

            ' Called with False before DisplayData, so the first display happens with the form in
            ' that state.
            cmn.LD_EnableChange(Me, False)
            DisplayData()
            If dtTable.Rows.Count > 0 Then dnFillDisplay_SelectChanged(dtTable.Rows(0)(CommonFields.cLDInstrument), Nothing)

            mbtooles.LD_EnableDisableToolBar(LDBarManger, ToolstripNameConstants.FillDetails)
            ' Reached only when no step above throws, so an error in Load leaves this WaitForm
            ' flag unchanged.
            WaitForm.Instance("IsDataLoaded", Nothing) = False

        Catch ex1 As Exception
            errHandler(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the navigator's own position and moves the index by the pressed button before
    ''' checking range.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs)
        Try
            _currentRow = Me.dnFillDisplay.Position

            ' First and Last map to 0 and Count - 1; with an empty table Last gives -1, which the
            ' range check below rejects.
            If e.Button.ButtonType = NavigatorButtonType.First Then
                _currentRow = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                _currentRow += 1
            ElseIf (e.Button.ButtonType = NavigatorButtonType.Last) Then
                _currentRow = dtTable.Rows.Count - 1
            ElseIf (e.Button.ButtonType = NavigatorButtonType.Prev) Then
                _currentRow -= 1
            End If

            ' Next on the last row or Prev on the first moves outside the table; the index goes
            ' back to the navigator's position and the display stays as it was. With 5 rows,
            ' Next from index 4 gives 5, which is outside 0..4.
            If _currentRow >= 0 And _currentRow <= dtTable.Rows.Count - 1 Then
                FillCombo(dtTable.Rows.Item(_currentRow)(CommonFields.cLDInstrument).ToString, Nothing)
                ' Passes the current text of cTxtInstrumentType rather than the row value read on
                ' the line above.
                dnFillDisplay_SelectChanged(cTxtInstrumentType.Text, Nothing)
            Else
                _currentRow = Me.dnFillDisplay.Position
            End If
        Catch ex1 As Exception
            errHandler(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Refills only when the focused firm row's flag equals "D", taking the instrument from dtTable
    ''' at _currentRow and the firm from the grid row, then copies the row's NAME into ChkCmbFirm.
    ''' </summary>
    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        Try
            If grVwFirm.RowCount > 0 Then
                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, CommonFields.cLDmasterflag) = "D" Then
                    FillCombo(CStr(dtTable.Rows(_currentRow)(CommonFields.cLDInstrument)), CStr(grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, NSE_Fields.FIRM)))
                    ChkCmbFirm.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, NSE_Fields.NAME)
                End If
            End If
        Catch ex1 As Exception
            ' Errors are reported with Nothing instead of the form.
            errHandler(ex1, Nothing)
        End Try
    End Sub
    Private Sub grVwFirm_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs)

        grVwFirm_FlipCheckBox()
    End Sub
    ''' <summary>
    ''' Toggles the flag cell: a value of "0" becomes 1, anything else becomes 0. For example "0"
    ''' gives 1, "1" gives 0, and a null cell, read as an empty string, gives 0.
    ''' </summary>
    Private Sub grVwFirm_FlipCheckBox()

        ' With exactly one row selected, the focused row is written, not looked up among the
        ' selection; with none selected nothing changes.
        If grVwFirm.SelectedRowsCount = 1 Then
            Dim RowHandle As Integer = grVwFirm.FocusedRowHandle
            Dim Value = IIf(Convert.ToString(grVwFirm.GetRowCellValue(RowHandle, CommonFields.cLDmasterflag)) = "0", 1D, 0D)
            grVwFirm.SetFocusedRowCellValue(CommonFields.cLDmasterflag, Value)
        ElseIf grVwFirm.SelectedRowsCount > 1 Then
            Dim SelectedRowsHandles As Integer() = grVwFirm.GetSelectedRows
            For Each RowHandle As Integer In SelectedRowsHandles
                Dim Value = IIf(Convert.ToString(grVwFirm.GetRowCellValue(RowHandle, CommonFields.cLDmasterflag)) = "0", 1D, 0D)
                grVwFirm.SetRowCellValue(RowHandle, CommonFields.cLDmasterflag, Value)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Uses the text box's instrument and the focused details row's firm for both the combo fill
    ''' and the display.
    ''' </summary>
    Private Sub DGLDInstrument_RowEnter(sender As Object, e As FocusedRowChangedEventArgs)
        Try
            If grVwInstrumentDetails.RowCount > 0 Then
                FillCombo(cTxtInstrumentType.Text, CStr(grVwInstrumentDetails.GetRowCellValue(grVwInstrumentDetails.FocusedRowHandle, NSE_Fields.FIRM)))
                dnFillDisplay_SelectChanged(cTxtInstrumentType.Text, CStr(grVwInstrumentDetails.GetRowCellValue(grVwInstrumentDetails.FocusedRowHandle, NSE_Fields.FIRM)))
            End If
        Catch ex1 As Exception
            errHandler(ex1, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the clicked item by its Name; names with no branch here, such as Edit and Print, do
    ''' nothing.
    ''' </summary>
    Private Sub ToolbarMasters_ItemClick(sender As Object, e As ItemClickEventArgs)
        Try
            If e.Item.Name = ToolstripNameConstants.Add Then
                Call LD_ADD()
            ElseIf e.Item.Name = ToolstripNameConstants.Cancel Then
                Call LD_Cancel()
            ElseIf e.Item.Name = ToolstripNameConstants.Save Then
                Call LD_Save()
            ElseIf e.Item.Name = ToolstripNameConstants.FillDetails Then
                Call LD_FillDetails()
            ElseIf e.Item.Name = ToolstripNameConstants.BrowseBtn Then
                Call LD_Browse()
            ElseIf e.Item.Name = ToolstripNameConstants.SearchBtn Then
                Call LD_Search()
            ElseIf e.Item.Name = ToolstripNameConstants.Delete Then
                Call LD_Delete()
            ElseIf e.Item.Name = ToolstripNameConstants.Exit Then
                Call LD_Exit()
            End If
        Catch ex As Exception
            errHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The lookup runs on every validation, but its result is only checked in add or edit mode. The
    ''' local dtTable hides the form-level table, so this lookup never replaces the navigator's
    ''' rows.
    ''' </summary>
    Private Sub TxtInstrumentType_Validating(sender As Object, e As CancelEventArgs)
        Try
            Dim strQuery As String = ""
            Dim dtTable As New DataTable
            strQuery = objInstrument.getLdInstrumentMaster(LDExchangeId, LDConst.Master, cTxtInstrumentType.Text, "", mode)
            dtTable = clsMapByName.FillDataTable(strQuery, DBName, NSE_Common.Conversion_Type, StrConArr(Db_Connection.CCMCommon), 1, mode)
            ' An empty entry fails in both add and edit mode. Setting e.Cancel keeps focus in the
            ' text box until the entry passes.
            If strCallMode = CommonFile.StrCallModeAdd Or strCallMode = CommonFile.StrCallModeEdit Then
                If cTxtInstrumentType.Text = "" Then
                    cToolTipctr.ShowToolTip(cTxtInstrumentType, ErrorConstants.InstrumentTypeError, SystemIcons.Information.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
                ' In add mode, any row returned for the typed text counts as a duplicate.
                If dtTable.Rows.Count > 0 And strCallMode = CommonFile.StrCallModeAdd Then
                    cToolTipctr.ShowToolTip(cTxtInstrumentType, ErrorConstants.DuplicateInstrumentTypeError, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True

                End If
            End If
        Catch ex As Exception
            errHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Selects the first row before moving focus, so the grid opens on row 0.
    ''' </summary>
    Private Sub FocusInstrumentGrid(sender As Object, e As EventArgs)
        Try
            grVwInstrumentDetails.SelectRow(0)
            grConInstrumentDetails.Focus()
        Catch ex As Exception
            errHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub DGLDInstrument_EditorKeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' Only the Space key opens the firm popup; other keys pass through.
            If e.KeyCode = Keys.Space Then
                ChkCmbFirm.ShowPopup()
            End If

        Catch ex As Exception
            errHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the expiry-day popup on any key. With no Try block, an error here is left to the
    ''' caller.
    ''' </summary>
    Private Sub GrcLDExpDay_EditorKeyDown(sender As Object, e As KeyEventArgs)
        CmbInstrumentExpDay.ShowPopup()
    End Sub
    Private Sub LD_Exit()

        Try
            ' Answering No leaves the form open and the menu items unchanged.
            If XtraMessageBox.Show(WarningConstants.ClosingPrompt, QuestionTitleConstants.Question, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbCancelFlg = True

                ' Turns these five menu entries back on before closing.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuInstrumentMaster.Enabled = True


                End With

                Me.Close()
            End If

        Catch ex As Exception
            errHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common browse dialog for instruments and redisplays the chosen entry.
    ''' </summary>
    Private Sub LD_Browse()

        Try
            Dim strQuery As String = ""
            Dim objfrmcommon As New FrmCommonBrowse
            Dim strspilt As String() = Nothing
            strQuery = objInstrument.getLdInstrumentMaster(LDExchangeId, LDConst.Browse, "", "", mode)
            With objfrmcommon
                .pcBrowFormCap = LDConst.cInstrumentMaster
                .pcBrowseoption = CommonFields.cLDInstrument
                .pcBrowQuery = strQuery
                .mbmultivalue = True
                .Width = 150
            End With
            objfrmcommon.ShowDialog()
            ' The dialog returns the firm and the instrument joined by "!~!", firm first; for
            ' example "F1!~!OPT" gives firm F1 and instrument OPT.
            strspilt = Split(objfrmcommon.pcBrowRetString, "!~!")
            ' An empty return, meaning nothing was chosen, skips the redisplay even though the
            ' split above has already run.
            If objfrmcommon.pcBrowRetString <> "" Then
                FillCombo(strspilt(1), strspilt(0))
                dnFillDisplay_SelectChanged(strspilt(1), strspilt(0))
            End If
        Catch ex As Exception
            errHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same browse query as LD_Browse, but hands it to the search dialog as plain SQL.
    ''' </summary>
    Private Sub LD_Search()

        Try
            Dim strQuery As String = ""
            Dim objfrmcommon As New frmCommonSearch
            Dim strspilt As String() = Nothing
            strQuery = objInstrument.getLdInstrumentMaster(LDExchangeId, LDConst.Browse, "", "", mode)
            ' In mode "D" the query is decrypted first, and only the text before the first "!" is
            ' kept as the SQL.
            If mode = "D" Then

                strQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(strQuery, "d")
                Dim cSplit As String() = Split(strQuery, "!")
                strQuery = cSplit(0)
            End If
            With objfrmcommon
                .pcSearchFormCap = LDConst.cInstrumentMaster
                .SearchFiledsList = CommonFields.cLDInstrument
                .GridColumnNames = CommonFields.cLDInstrument
                .SearchSQL = strQuery
                .ShowDialog()
            End With

            ' The search dialog joins firm and instrument with a single "~", firm first, unlike
            ' the "!~!" used by the browse dialog.
            strspilt = Split(objfrmcommon.pcSearchRetString, "~")

            If objfrmcommon.pcSearchRetString <> "" Then
                FillCombo(strspilt(1), strspilt(0))
                dnFillDisplay_SelectChanged(strspilt(1), strspilt(0))
            End If

        Catch ex As Exception
            errHandler(ex, Me)
        End Try

    End Sub

End Class
