' Event handlers for the master form's toolbar, record navigator, instrument-type field, popups
' and numeric fields. Toolbar clicks are passed on as form-level events, and the navigator loads
' the chosen row of pbldtData through blFillData and then FillDisplay. Shared state carries this
' work: pblslNO holds the current row index, pblCheckAddEdit holds the mode, which decides whether
' fields are enabled and whether checks apply, and pblDtFirmDetail supplies firm names. Option
' Compare Text makes every string comparison here case-insensitive, including the instrument-type
' Select Case matches, so "futidx" is treated like "FUTIDX".
Option Compare Text
Imports System.Data.OleDb
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.About
Imports System.ComponentModel

Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Form Events "
    ''' <summary>
    ''' Matches the clicked bar item by its Name and raises the matching form event. An item whose
    ''' name matches none of these buttons does nothing. RaiseEvent runs its handlers in turn, so an
    ''' exception in any of them is caught here.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            Select Case e.Item.Name
                Case BtnNew.Name
                    RaiseEvent btnNew_Click()
                Case BtnCancel.Name
                    RaiseEvent blbtnCancel_Click()
                Case BtnDelete.Name
                    RaiseEvent blbtnDelete_Click()
                Case BtnSave.Name
                    RaiseEvent blbtnSave_Click()
                Case BtnExit.Name
                    RaiseEvent blbtnExit_Click()
                Case BtnEdit.Name
                    RaiseEvent blbtnEdit_Click()
                Case btnSearch.Name
                    RaiseEvent blbtnSearch_Click()
                Case BtnNtf.Name
                    RaiseEvent blbtnNtf_Click()
            End Select
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The new index starts from the navigator's Position and is then moved by the button, so
    ''' Position 3 with Next gives 4. Any other button type leaves pblslNO equal to Position.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            pblslNO = dnFillDisplay.Position
            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                pblslNO += 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                pblslNO -= 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                pblslNO = pbldtData.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                pblslNO = 0
            End If
            ' This bounds check drops moves off either end. With 4 rows, Next from 3 gives 4,
            ' which fails the check, so nothing reloads. Last on an empty table gives -1 and is
            ' dropped too.
            If pblslNO >= 0 And pblslNO < pbldtData.Rows.Count Then
                ' The row is loaded with blFillData before FillDisplay, and both receive the same
                ' SEG_CODE and SYMBOL pair.
                blFillData(pbldtData.Rows(pblslNO)("SEG_CODE").ToString, pbldtData.Rows(pblslNO)("SYMBOL").ToString)
                FillDisplay(pbldtData.Rows(pblslNO)("SEG_CODE").ToString, pbldtData.Rows(pblslNO)("SYMBOL").ToString)
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only in add or edit mode, and any other mode leaves the enabled state unchanged. The
    ''' listed futures and options types enable the eight lot, unit and price fields, and every
    ''' other type disables them.
    ''' </summary>
    Private Sub LeInstrumentType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeInstrumentType.EditValueChanged
        Try
            If pblCheckAddEdit = ADD_CHECK Or pblCheckAddEdit = EDIT_CHECK Then
                Select Case LeInstrumentType.Text
                    Case "FUTCOM", "FUTIDX", "FUTIRC", "FUTIRD", "FUTIRT", "FUTBLN", _
                        "OPTBLN", "OPTCOM", "OPTIDX", "OPTSTK", "OPTIRC"
                        Me.cTxtBaseUnit.Enabled = True
                        Me.cTxtTradeableLot.Enabled = True
                        Me.CcboUnitOfMeasurement.Enabled = True
                        Me.CcboUnitofTrading.Enabled = True
                        Me.cTxtNumPrice.Enabled = True
                        Me.cTxtNumerator.Enabled = True
                        Me.cTxtDenom.Enabled = True
                        Me.cTxtDPrice.Enabled = True
                    Case Else
                        Me.cTxtBaseUnit.Enabled = False
                        Me.cTxtTradeableLot.Enabled = False
                        Me.CcboUnitOfMeasurement.Enabled = False
                        Me.CcboUnitofTrading.Enabled = False
                        Me.cTxtNumPrice.Enabled = False
                        Me.cTxtNumerator.Enabled = False
                        Me.cTxtDenom.Enabled = False
                        Me.cTxtDPrice.Enabled = False
                End Select
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Instrument types are loaded when the editor's handle is created. They load again on its
    ''' button click and when Space is pressed.
    ''' </summary>
    Private Sub LeInstrumentType_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles LeInstrumentType.HandleCreated
        blLoadInstrumentType()
    End Sub
    Private Sub GrVwFirmNumber_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwFirmNumber.FocusedRowChanged
        Try
            ' Only handles of zero and above are acted on. Negative handles, which are
            ' special rows, never load data or set the firm name.
            If GrVwFirmNumber.FocusedRowHandle >= 0 Then
                ' The firm's data is loaded in every mode except add. It uses the search code text
                ' together with the focused row's FIRM_NO.
                If pblCheckAddEdit <> ADD_CHECK Then
                    blFillData(Me.cTxtSearchCode.Text, GrVwFirmNumber.GetFocusedRowCellValue("FIRM_NO"))
                End If
                ' The row handle is used directly as an index into pblDtFirmDetail. The name
                ' therefore comes from the table row at the same position as the focused grid row.
                If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, "GRID_CHECK") = 1 Then
                    Me.ChkCmbFirmName.Text = pblDtFirmDetail.Rows(GrVwFirmNumber.FocusedRowHandle)("FIRM_NAME").ToString
                End If
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Space reloads the instrument types before opening the popup, so the list is refreshed each
    ''' time it is shown this way.
    ''' </summary>
    Private Sub LeInstrumentType_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles LeInstrumentType.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                blLoadInstrumentType()
                Me.LeInstrumentType.ShowPopup()
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Pressing Space opens this combo's popup, and the handlers below do the same for their
    ''' editors. Other keys pass through unchanged.
    ''' </summary>
    Private Sub CcboUnitOfMeasurement_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CcboUnitOfMeasurement.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                Me.CcboUnitOfMeasurement.ShowPopup()
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub CcboUnitofTrading_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CcboUnitofTrading.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                Me.CcboUnitofTrading.ShowPopup()
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub LeCashSearchCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles LeCashSearchCode.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                Me.LeCashSearchCode.ShowPopup()
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub CcboCompulsoryDemat_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CcboCompulsoryDemat.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                Me.CcboCompulsoryDemat.ShowPopup()
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub ChkCmbFirmName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ChkCmbFirmName.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                Me.ChkCmbFirmName.ShowPopup()
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Val reads only a leading number, so "12abc" gives 12 and passes. Empty or non-numeric text
    ''' gives 0 and is rejected. Setting e.Cancel keeps the focus in the field. Unlike the other
    ''' price checks, this one is skipped in RIGHT_CHECK mode.
    ''' </summary>
    Private Sub cTxtNumerator_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cTxtNumerator.Validating
        Try
            If Val(cTxtNumerator.Text) <= 0 And pblCheckAddEdit <> RIGHT_CHECK Then
                TltTipInsertEdit.ShowToolTip(cTxtNumerator, "Value Can not 0 or Negative ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub LeInstrumentType_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LeInstrumentType.ButtonClick
        blLoadInstrumentType()
    End Sub
    ''' <summary>
    ''' Chooses where the focus goes after the cash search code changes. Derivative types go to the
    ''' numerator, and all others go to the contract expiry date. This runs in every mode, with no
    ''' add or edit test.
    ''' </summary>
    Private Sub LeCashSearchCode_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeCashSearchCode.EditValueChanged
        Try
            Select Case LeInstrumentType.Text
                Case "FUTCOM", "FUTIDX", "FUTIRC", "FUTIRD", "FUTIRT", "FUTBLN", _
                    "OPTBLN", "OPTCOM", "OPTIDX", "OPTSTK", "OPTIRC"
                    cTxtNumerator.Focus()
                Case Else
                    DtContractExpiry.Focus()
            End Select
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub cTxtNumPrice_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cTxtNumPrice.Validating
        Try
            ' This compares the numeric value of the text, not the text itself.
            If Val(cTxtNumPrice.Text) <= 0 Then
                TltTipInsertEdit.ShowToolTip(cTxtNumPrice, "Value Can not 0 or Negative ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub cTxtDenom_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cTxtDenom.Validating
        Try
            ' Same rule as the numeric price check: Val turns non-numeric text into 0, so it is
            ' refused, and cancelling keeps the focus in the field.
            If Val(cTxtDenom.Text) <= 0 Then
                TltTipInsertEdit.ShowToolTip(cTxtDenom, "Value Can not 0 or Negative ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
    Private Sub cTxtDPrice_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cTxtDPrice.Validating
        Try
            ' The same positive-value rule applies here, with no mode exemption.
            If Val(cTxtDPrice.Text) <= 0 Then
                TltTipInsertEdit.ShowToolTip(cTxtDPrice, "Value Can not 0 or Negative ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            HandleMessageAndErrors(ex, Me)
        End Try
    End Sub
#End Region

End Class
