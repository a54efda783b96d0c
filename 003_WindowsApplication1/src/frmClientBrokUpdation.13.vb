' Handles edits and row actions on four brokerage grids. When focus leaves the charge indicator
' column of the turnover grid, it can copy that indicator to later rows. When focus leaves the
' era-changed date column, it checks the date through CheckDatesPosition and may reset the row or
' split it into a new row. The context menu of any of the four grids stores the grid's menu name,
' the row's vcn code, its date and its row handle in fields. DeleteBrok reads those fields, so it
' relies on the popup handler having run for the row being deleted.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports CCMService.Entity

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' An empty msCode makes the column handler return at once.
    ''' </summary>
    Private msCode As String
    Private mCnnCode As Integer
    ''' <summary>
    ''' Gates copying of the charge indicator. It is cleared when the user answers Cancel.
    ''' </summary>
    Private mUpdateVariationFlg As Boolean
    ''' <summary>
    ''' The four fields below are set together by the popup handler and read by DeleteBrok.
    ''' </summary>
    Private mMenuName As String
    Private mVariationVcnCode As String
    Private mGrvwRowIndex As Integer
    Private mEraChangedDt As String

    ''' <summary>
    ''' PrevFocusedColumn is the column just left, so this runs after the user edits a cell and
    ''' moves away. Only the charge indicator and era-changed date columns trigger any work.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged

        Dim mRowIndex As Integer = 0
        Dim mIndex2 As Integer = 0
        Dim mAns As Integer = 0
        Dim mChargeInd As String = ""
        Try
            If msCode = "" Then
                Exit Sub
            End If
            If grvwldturnoverbrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            ' With no firm chosen, nothing is checked or changed.
            If leFirm.EditValue.ToString.Trim <> "" Then
                mRowIndex = grvwldturnoverbrokerage.FocusedRowHandle
                ' A negative handle, such as the new-item row, is not a data row and is skipped.
                If mRowIndex < 0 Then
                    Exit Sub
                End If
                ' Rows with a blank dpid are skipped.
                If grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_dpid).ToString.Trim <> "" Then
                    If e.PrevFocusedColumn.FieldName = sx1906_chargeind Then
                        If mUpdateVariationFlg = False Then
                            Exit Sub
                        Else
                            If RTrim(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_chargeind).ToString) <> "" Then
                                mChargeInd = grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_chargeind).ToString
                                ' Yes copies the indicator to later rows and No changes nothing.
                                ' Cancel clears mUpdateVariationFlg, so later exits from this
                                ' column return early until the flag is true again.
                                mAns = XtraMessageBox.Show(sdx22bd, sdx22c8, MessageBoxButtons.YesNoCancel)
                                If mAns = vbYes Then
                                    ' The loop covers every row after the focused one. For
                                    ' example, with focus on row 2 of 5 rows, rows 3 and 4 get the
                                    ' indicator if their dpid is not blank. When the focused row
                                    ' is the last one, the loop runs zero times.
                                    For mIndex2 = mRowIndex + 1 To grvwldturnoverbrokerage.RowCount - 1
                                        If grvwldturnoverbrokerage.GetRowCellValue(mIndex2, sx1906_dpid).ToString.Trim <> "" Then
                                            grvwldturnoverbrokerage.SetRowCellValue(mIndex2, sx1906_chargeind, mChargeInd)
                                        End If
                                    Next
                                ElseIf mAns = vbCancel Then
                                    mUpdateVariationFlg = False
                                End If
                            Else
                                XtraMessageBox.Show(sdx22de, sdx22f9)
                            End If
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = sx1906_erachangeddt Then
                        ' A null date shows a message and leaves the row as it is.
                        If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_erachangeddt)) = True Then
                            Dim rst As DialogResult = XtraMessageBox.Show(sdx2329, sdx2352)
                            Exit Sub
                        Else
                            Dim mDpId As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_dpid))
                            Dim mExchangeId As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1907_exchangeid))
                            'Check - Date is not Lesser Than erachangeddt..
                            If CheckDatesPosition(mDpId, mExchangeId, grvwldturnoverbrokerage, mRowIndex, CDate(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_erachangeddt)), CInt(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1908_clientcode)), CStr(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_chargeind)), sx1906_chargeind) = True Then
                                grvwldturnoverbrokerage.SetRowCellValue(mRowIndex, sx1906_erachangeddt, sxe61)
                            Else
                                ' A second check uses sxe61 as the date. A split happens only when
                                ' this check is False and the formatted date sorts below sxe61.
                                ' Under Option Compare Text this is a string comparison, so the
                                ' order follows the characters of the sxf1-formatted value.
                                If CheckDatesPosition(mDpId, mExchangeId, grvwldturnoverbrokerage, mRowIndex, CDate(sxe61), CInt(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1908_clientcode)), CStr(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_chargeind)), sx1906_chargeind) = False Then
                                    If Format(grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_erachangeddt), sxf1).ToString < sxe61 Then
                                        mChargeInd = grvwldturnoverbrokerage.GetRowCellValue(mRowIndex, sx1906_chargeind).ToString
                                        ' The handle is saved before AddNewRow, because AddNewRow
                                        ' moves focus to the new row.
                                        Dim mGrvwRowHandle As Integer = grvwldturnoverbrokerage.FocusedRowHandle
                                        ' The split adds a new row and fills it while it is still
                                        ' the focused new row. UpdateCurrentRow then commits it.
                                        grvwldturnoverbrokerage.AddNewRow()
                                        ' After AddNewRow, the focused handle is the new row's
                                        ' handle, which the copies below write to.
                                        Dim mRowCount As Integer = grvwldturnoverbrokerage.FocusedRowHandle
                                        With grvwldturnoverbrokerage
                                            ' The new row copies the edited row's keys, indicator
                                            ' and flags. The new row gets the sxe61 date and the
                                            ' sx908 vcn code. Focus then goes back to the edited row.
                                            .SetRowCellValue(mRowCount, sx1906_dpid, .GetRowCellValue(mRowIndex, sx1906_dpid))
                                            .SetRowCellValue(mRowCount, sx1907_exchangeid, .GetRowCellValue(mRowIndex, sx1907_exchangeid))
                                            .SetRowCellValue(mRowCount, sx1906_chargeind, mChargeInd)
                                            .SetRowCellValue(mRowCount, sx1906_erachangeddt, sxe61)
                                            .SetRowCellValue(mRowCount, sx1906_onoff, .GetRowCellValue(mRowIndex, sx1906_onoff))
                                            .SetRowCellValue(mRowCount, sx1906_variationno, .GetRowCellValue(mRowIndex, sx1906_variationno))
                                            .SetRowCellValue(mRowCount, sx1908_clientcode, .GetRowCellValue(mRowIndex, sx1908_clientcode))
                                            .SetRowCellValue(mRowCount, sxc2c3, .GetRowCellValue(mRowIndex, sxc2c3))
                                            .SetRowCellValue(mRowCount, sx1907_vcncode, sx908)
                                        End With
                                        grvwldturnoverbrokerage.UpdateCurrentRow()
                                        grvwldturnoverbrokerage.FocusedRowHandle = mGrvwRowHandle
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged. Cells set before the failure keep their values.
            LogEx.Log(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Sets all four grids to editable or read-only together.
    ''' </summary>
    Private Sub SetGridEditMode(ByVal blnEdit As Boolean)
        grvwldjobbingbrokerage.OptionsBehavior.Editable = blnEdit
        grvwlddeliverybrokerage.OptionsBehavior.Editable = blnEdit
        grvwldturnoverbrokerage.OptionsBehavior.Editable = blnEdit
        grvwextrabrokerage.OptionsBehavior.Editable = blnEdit
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the Home menu item that belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As BarButtonItem Implements IMenuDetails.Menu
        Get
            Return Home.mnuBrokVariation
        End Get
    End Property

    ''' <summary>
    ''' sender is typed as Object, so FocusedRowHandle, Name and GetRowCellValue are bound at run
    ''' time.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwldturnoverbrokerage.PopupMenuShowing, grvwlddeliverybrokerage.PopupMenuShowing, grvwextrabrokerage.PopupMenuShowing, grvwldjobbingbrokerage.PopupMenuShowing
        ' On a negative handle no menu is built, and the stored fields keep their earlier values.
        If sender.FocusedRowHandle >= 0 Then
            Dim popupMenu As DevExpress.XtraGrid.Menu.GridViewMenu = New DevExpress.XtraGrid.Menu.GridViewMenu(sender)
            ' The default items are cleared, so the menu holds only the single item added below.
            popupMenu.Items.Clear()
            ' Maps the grid's name to the menu name that DeleteBrok later uses to pick a grid. If
            ' no name matches, mMenuName keeps its previous value.
            If sender.Name = sx17643d Then
                mMenuName = sx1256c4
            ElseIf sender.Name = sx17627f Then
                mMenuName = sx1256d7
            ElseIf sender.Name = sx1760d2 Then
                mMenuName = sx1256ea
            ElseIf sender.Name = sx175ed3 Then
                mMenuName = sx147853
            End If

            Dim mVcnValue As Object = sender.GetRowCellValue(sender.FocusedRowHandle, sx1907_vcncode)
            Dim mDtValue As Object = sender.GetRowCellValue(sender.FocusedRowHandle, sx1906_erachangeddt)
            ' DBNull becomes an empty string. The date is stored as text, and DeleteBrok compares
            ' that text to sxe61.
            mVariationVcnCode = If(IsDBNull(mVcnValue), "", CStr(mVcnValue))
            mEraChangedDt = If(IsDBNull(mDtValue), "", CStr(mDtValue))
            mGrvwRowIndex = sender.FocusedRowHandle
            popupMenu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(sx2b2c, AddressOf VariationForAllClient))
            e.Menu = popupMenu
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation and sends a request with the connection code, menu name and vcn code.
    ''' The row is removed from the grid only after the reply shows success.
    ''' </summary>
    Private Sub DeleteBrok()

        Try
            Dim mAns As String
            mAns = XtraMessageBox.Show(sdx282b, sxf236 & Text, MessageBoxButtons.YesNo)
            Select Case mAns
                Case vbYes
                    ' A row whose stored date equals sxe61 is refused with a message.
                    If mEraChangedDt = sxe61 Then
                        Dim Rst As DialogResult = XtraMessageBox.Show(sdee7, Text)
                        Exit Sub
                    End If
                    Dim mList1 As New ArrayList
                    Dim mTmpExcep As String
                    With mList1
                        .Add(sv0024)
                        .Add(sx3a9e)
                        .Add(sx32da & mCnnCode)
                        .Add(sx3a9f & mMenuName)
                        .Add(sx3aa2 & mVariationVcnCode)
                    End With
                    WaitForm.Instance(sxc2, Nothing) = False
                    ' The reply's first two characters are a status code, and the rest is a
                    ' message.
                    mTmpExcep = PostASPJson(sx3aaf, mList1, gsWebUser, gsWebToken, CStr(gaUserDetails(0)(0)), 1)

                    ' If the status differs from sxdaa8, the text from index 2 on is shown and the
                    ' grid is left untouched. A reply shorter than two characters throws and
                    ' reaches the catch.
                    If mTmpExcep.Substring(0, 2) <> sxdaa8 Then
                        Dim Rst As DialogResult = XtraMessageBox.Show(mTmpExcep.Substring(2), sv17da, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    ' mGrvwRowIndex is the handle captured when the menu opened, so it must still
                    ' point to the same row.
                    If mMenuName = sx1256c4 Then
                        grvwldjobbingbrokerage.DeleteRow(mGrvwRowIndex)
                    ElseIf mMenuName = sx1256ea Then
                        grvwlddeliverybrokerage.DeleteRow(mGrvwRowIndex)
                    ElseIf mMenuName = sx147853 Then
                        grvwldturnoverbrokerage.DeleteRow(mGrvwRowIndex)
                    ElseIf mMenuName = sx1256d7 Then
                        grvwextrabrokerage.DeleteRow(mGrvwRowIndex)
                    End If
            End Select
        Catch ex As Exception
            ' Failures are logged with this form passed in, and no grid row is deleted.
            LogEx.Log(ex, Me)
        End Try
    End Sub

End Class
