' Manages edits in two brokerage grids. In grvwextrabrokerage, leaving the Brokerage column can
' copy its value to the rows below, and leaving DeliveryDate checks the date with
' ClientBrokUpdDeliveryDateExist and, if it passes, appends a copy of the row with an empty date.
' In grvwlddeliverybrokerage, the same date check runs before leaving a row, and double-clicking a
' Name cell opens a modal detail form for that row's Code. The focus-change and double-click
' handlers do nothing while strFirmCodeForBrok is empty, and caught exceptions go to
' ClientErrorLog. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports System.IO.IsolatedStorage
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.ImageSlider
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils.Win.Hook
Imports DevExpress.LookAndFeel

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    Implements IMenuDetails

    ''' <summary>
    ''' While this is empty, the focused-column and double-click handlers return at once.
    ''' </summary>
    Dim strFirmCodeForBrok As String
    ''' <summary>
    ''' Gates the Brokerage sync prompt: once Cancel sets it False, leaving the Brokerage column
    ''' does nothing further while it stays False.
    ''' </summary>
    Dim lcChk As Boolean

#Region " grvwextrabrokerage_FocusedColumnChanged "

    ''' <summary>
    ''' Reacts to the column focus was leaving (e.PrevFocusedColumn), not the one just entered, so
    ''' it acts on the value the user has just typed.
    ''' </summary>
    Private Sub grvwextrabrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged
        Dim cnt As Integer = 0
        Dim i As Integer = 0
        Dim intMethod As Integer = 0
        Dim strSyncBrok As String = ""
        Try
            If strFirmCodeForBrok = "" Then
                Exit Sub
            Else
                If grvwextrabrokerage.DataSource Is Nothing Then
                    Exit Sub
                End If
                If Not (leFirm.EditValue).ToString.Trim = "" Then
                    ' A negative handle, as for a group or new-item row, falls back to row 0.
                    cnt = grvwextrabrokerage.FocusedRowHandle
                    If cnt < 0 Then
                        cnt = 0
                    End If
                    ' Rows without a scrip code are ignored.
                    If Not (grvwextrabrokerage.GetRowCellValue(cnt, "ScripCode")).ToString.Trim = "" Then
                        If e.PrevFocusedColumn.FieldName = "Brokerage" Then
                            If lcChk = False Then
                                Exit Sub
                            Else
                                If RTrim((grvwextrabrokerage.GetRowCellValue(cnt, "Brokerage")).ToString) <> "" Then
                                    strSyncBrok = (grvwextrabrokerage.GetRowCellValue(cnt, "Brokerage")).ToString
                                    intMethod = XtraMessageBox.Show("Do U Want to Sync with Remaining", "CCM", MessageBoxButtons.YesNoCancel)
                                    ' 6 is DialogResult.Yes and 2 is DialogResult.Cancel; No
                                    ' leaves the other rows unchanged and keeps the prompt active.
                                    If intMethod = 6 Then
                                        ' Only rows after the focused one are filled. For example,
                                        ' with focus on row 2 of 5, rows 3 and 4 receive the
                                        ' value, and any row with a blank ScripCode is skipped.
                                        For i = cnt + 1 To grvwextrabrokerage.RowCount - 1
                                            If Not (grvwextrabrokerage.GetRowCellValue(i, "ScripCode")).ToString.Trim = "" Then
                                                grvwextrabrokerage.SetRowCellValue(i, "Brokerage", strSyncBrok)
                                            End If
                                        Next
                                    ElseIf intMethod = 2 Then
                                        lcChk = False
                                    End If
                                Else
                                    Dim dlgDelrok As Windows.Forms.DialogResult
                                    dlgDelrok = XtraMessageBox.Show("Field Is Empty", "Warning")
                                End If
                            End If
                        ElseIf e.PrevFocusedColumn.FieldName = "DeliveryDate" Then
                            ' A DBNull date means the user cleared the cell, so no check is made
                            ' and no row is added.
                            If IsDBNull(grvwextrabrokerage.GetRowCellValue(cnt, "DeliveryDate")) Then
                                XtraMessageBox.Show("Field Cleared", "Warning")
                                Exit Sub
                            Else
                                Dim strCode As String = CStr(grvwextrabrokerage.GetRowCellValue(cnt, "ScripCode"))
                                Dim strName As String = CStr(grvwextrabrokerage.GetRowCellValue(cnt, "Name"))
                                If strName <> String.Empty Then
                                    ' Run only when the row has a name. A True result blanks the
                                    ' date just entered, and no copy row is added.
                                    If ClientBrokUpdDeliveryDateExist(strCode, strName, grvwextrabrokerage, cnt, CDate(grvwextrabrokerage.GetRowCellValue(cnt, "DeliveryDate")), CInt(grvwextrabrokerage.GetRowCellValue(cnt, "Quantity")), CStr(grvwextrabrokerage.GetRowCellValue(cnt, "Brokerage")), "Brokerage") = True Then
                                        grvwextrabrokerage.SetRowCellValue(cnt, "DeliveryDate", "")
                                        Exit Sub
                                    End If
                                End If
                                ' Runs a second check with an empty date string. A True result
                                ' stops before any row is appended.
                                If ClientBrokUpdDeliveryDateExist(strCode, strName, grvwextrabrokerage, cnt, "", CInt(grvwextrabrokerage.GetRowCellValue(cnt, "Quantity")), CStr(grvwextrabrokerage.GetRowCellValue(cnt, "Brokerage")), "Brokerage") = True Then
                                    Exit Sub
                                End If
                                ' The date is formatted as dd/MM/yyyy. A non-empty result lets the
                                ' copy row be appended.
                                If Format(grvwextrabrokerage.GetRowCellValue(cnt, "DeliveryDate"), "dd/MM/yyyy").ToString <> "" Then
                                    strSyncBrok = (grvwextrabrokerage.GetRowCellValue(cnt, "Brokerage")).ToString
                                    ' Saves the handle because AddNewRow moves focus to the new
                                    ' row. The saved handle is restored at the end.
                                    Dim selected As Integer = grvwextrabrokerage.FocusedRowHandle
                                    grvwextrabrokerage.AddNewRow()
                                    ' The new row is filled while it is the focused row.
                                    Dim intLastRow As Integer = grvwextrabrokerage.FocusedRowHandle
                                    With grvwextrabrokerage
                                        .SetRowCellValue(intLastRow, "ScripCode", .GetRowCellValue(cnt, "ScripCode"))
                                        .SetRowCellValue(intLastRow, "Name", .GetRowCellValue(cnt, "Name"))
                                        .SetRowCellValue(intLastRow, "Brokerage", strSyncBrok)
                                        ' The copy gets an empty DeliveryDate so another date can
                                        ' be entered for the same scrip. It keeps scrip, name,
                                        ' brokerage, side, rate and quantity, and its SrNo is "1".
                                        .SetRowCellValue(intLastRow, "DeliveryDate", "")
                                        .SetRowCellValue(intLastRow, "BuySell", .GetRowCellValue(cnt, "BuySell"))
                                        .SetRowCellValue(intLastRow, "ClientRate", .GetRowCellValue(cnt, "ClientRate"))
                                        .SetRowCellValue(intLastRow, "Quantity", .GetRowCellValue(cnt, "Quantity"))
                                        .SetRowCellValue(intLastRow, "SrNo", "1")
                                        ' Commits the new row before focus returns to the saved
                                        ' handle.
                                        .UpdateCurrentRow()
                                        .FocusedRowHandle = selected
                                    End With
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as CInt or CDate on a DBNull cell, is logged and the grid is left
            ' as it stands.
            ClientErrorLog(ex, Nothing)
        End Try
    End Sub

#End Region

#Region " grvwlddeliverybrokerage_BeforeLeaveRow "

    ''' <summary>
    ''' Runs the delivery-date check only when the DeliveryDate column is focused as the row is
    ''' left. It passes the Code column value and "Code" where the other grid passes Brokerage.
    ''' e.Allow is never changed, so the row is always left.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        Dim cnt As Integer = grvwlddeliverybrokerage.FocusedRowHandle
        ' A negative handle, meaning no data row is focused, skips all checks.
        If cnt < 0 Then
        Else
            Try
                If grvwlddeliverybrokerage.FocusedColumn.FieldName = "DeliveryDate" Then
                    If IsDBNull(grvwlddeliverybrokerage.GetRowCellValue(cnt, "DeliveryDate")) Then
                        XtraMessageBox.Show("Field Cleared", "Warning")
                        Exit Sub
                    End If
                    Dim strCode As String = CStr(grvwlddeliverybrokerage.GetRowCellValue(cnt, "ScripCode"))
                    Dim strName As String = CStr(grvwlddeliverybrokerage.GetRowCellValue(cnt, "Name"))
                    ' If the check returns True, the entered date is blanked before focus moves
                    ' on.
                    If ClientBrokUpdDeliveryDateExist(strCode, strName, grvwlddeliverybrokerage, cnt, CDate(grvwlddeliverybrokerage.GetRowCellValue(cnt, "DeliveryDate")), CInt(grvwlddeliverybrokerage.GetRowCellValue(cnt, "Quantity")), CStr(grvwlddeliverybrokerage.GetRowCellValue(cnt, "Code")), "Code") = True Then
                        grvwlddeliverybrokerage.SetRowCellValue(cnt, "DeliveryDate", "")
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                ClientErrorLog(ex, Nothing)
            End Try
        End If
    End Sub

#End Region

#Region " grvwlddeliverybrokerage_DoubleClick "

    Private Sub grvwlddeliverybrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwlddeliverybrokerage.DoubleClick
        If strFirmCodeForBrok = "" Then
            Exit Sub
        Else
            ' Only a double-click on a Name cell opens the details.
            If grvwlddeliverybrokerage.FocusedColumn.FieldName = "Name" Then
                ' These two values are set before the dialog is built, so they hold the current
                ' firm and a True flag while it is shown.
                FirmSelection = leFirm.EditValue
                dblFlag = True
                ' Holds the focused row's Code cell text, which is passed to the details form's
                ' constructor.
                Dim strSQLDelBrok As String = (grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("Code"))).ToString
                Try
                    Dim frmDelBrokDisplay As New frmDisplayDelbrok(strSQLDelBrok)
                    Dim dlgDelBrok As Windows.Forms.DialogResult
                    ' The details form opens modal with this form as owner. Any exception from it
                    ' is only logged.
                    dlgDelBrok = frmDelBrokDisplay.ShowDialog(Me)
                    ' A form shown with ShowDialog is only hidden when closed, not disposed, so it
                    ' is disposed here explicitly.
                    frmDelBrokDisplay.Dispose()
                    frmDelBrokDisplay = Nothing
                Catch ex As Exception
                    ClientErrorLog(ex, Nothing)
                End Try
            End If
        End If
    End Sub

#End Region

End Class
