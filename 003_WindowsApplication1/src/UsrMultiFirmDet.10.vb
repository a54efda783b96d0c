' Handles edits in two grids of this user control and checks client start dates through
' frmD.IsValidDateInRange. A rejected date is reset to 1 Jan 1900. When focus leaves the
' client-name column of the turn grid, the new name can be copied to the rows below it. A date
' earlier than 1900 adds a copy of its row dated 1 Jan 1900. Double-clicking the MCCol column of
' the carry grid sets the shared clickedMCCOL, clickedMCJOB and tmpcbMCCol fields. Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grVwMFTurn_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFTurn.FocusedColumnChanged
        Dim rowid_Renamed As Integer = 0
        Dim Ctr As Integer = 0
        Dim intSave As Integer = 0
        Dim strClientName As String = ""

        Try

            ' Nothing is checked until a user is logged in. PrevFocusedColumn is Nothing when no
            ' earlier column had focus, so there is no left cell to validate.
            If frmD.mcUser = "" Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            If Not grVwMFTurn.DataSource Is Nothing Then
                If Not frmD.cbUserID.ToString.Trim = "" Then

                    rowid_Renamed = grVwMFTurn.FocusedRowHandle
                    ' A negative handle, such as a new-item or group row, is clamped to 0, so the
                    ' first data row is checked instead.
                    If rowid_Renamed < 0 Then rowid_Renamed = 0

                    With grVwMFTurn
                        ' Rows without a client code are ignored, both here and in the loop below.
                        If Not grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientCode").ToString.Trim = "" Then
                            If e.PrevFocusedColumn.FieldName = "XClientName" Then
                                ' Copying the name is offered only while frmD.changeName is True.
                                ' Choosing Cancel sets it False, which stops further prompts.
                                If Not frmD.changeName Then
                                ElseIf Not RTrim(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientName").ToString) = ("") Then
                                    strClientName = grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientName").ToString
                                    intSave = XtraMessageBox.Show("Do you want to change all other client names to the new name: ", "Apply Changes?", MessageBoxButtons.YesNoCancel)

                                    If intSave = Windows.Forms.DialogResult.Yes Then
                                        ' Only rows after the edited one get the name. With the
                                        ' name edited in row 2 of 6 data rows, rows 3 to 5 change
                                        ' and rows 0 and 1 keep their names.
                                        For Ctr = rowid_Renamed + 1 To grVwMFTurn.DataRowCount - 1
                                            If Not grVwMFTurn.GetRowCellValue(Ctr, "XClientCode").ToString.Trim = "" Then
                                                grVwMFTurn.SetRowCellValue(Ctr, "XClientName", strClientName)

                                            End If
                                        Next Ctr

                                    ElseIf intSave = Windows.Forms.DialogResult.Cancel Then
                                        ' No leaves the other rows unchanged and keeps prompting.
                                        ' Cancel also switches prompting off.
                                        frmD.changeName = False

                                    End If
                                Else
                                    ' A blank name only raises a warning; the blank value stays in
                                    ' the cell.
                                    Dim dr As DialogResult = XtraMessageBox.Show("Client Name cannot be empty.", "Save Successfully!")
                                End If

                            ElseIf e.PrevFocusedColumn.FieldName = "XClientSDate" Then
                                ' An empty start date gets a warning and skips every later check.
                                If (IsDBNull(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientSDate"))) Then
                                    Dim dr As DialogResult = XtraMessageBox.Show("Invalid Client Start Date.", "Save Successfully!")
                                    Exit Sub
                                End If

                                Dim strClientCode As String = CStr(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientCode"))
                                Dim strMCCol As String = CStr(grVwMFTurn.GetRowCellValue(rowid_Renamed, "MCCol"))

                                ' When the range check returns True for the entered date, the date
                                ' is reset to 1 Jan 1900 and the handler stops. The name value and
                                ' the field name "XClientName" are passed along with the date.
                                If frmD.IsValidDateInRange(strClientCode, strMCCol, grVwMFTurn, rowid_Renamed, CDate(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientSDate")),
                                                           CInt(grVwMFTurn.GetRowCellValue(rowid_Renamed, "LastRowNo")), CStr(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientName")), "XClientName", CStr(grVwMFTurn.GetRowCellValue(rowid_Renamed, "ChUser"))) Then

                                    grVwMFTurn.SetRowCellValue(rowid_Renamed, "XClientSDate", "01/Jan/1900")
                                    Exit Sub

                                End If

                                ' The same check is repeated for 1 Jan 1900 itself. A True result
                                ' stops the handler before any row is added.
                                If frmD.IsValidDateInRange(strClientCode, strMCCol, grVwMFTurn, rowid_Renamed, CDate("01/Jan/1900"),
                                                           CInt(grVwMFTurn.GetRowCellValue(rowid_Renamed, "LastRowNo")), CStr(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientName")), "XClientName", CStr(grVwMFTurn.GetRowCellValue(rowid_Renamed, "ChUser"))) Then
                                    Exit Sub
                                End If

                                ' A start date before 1 Jan 1900 keeps its row. A second row with
                                ' the same client, code, end date, balance and LastRowNo is
                                ' appended, starting on 1 Jan 1900 and owned by the current user.
                                If CDate(grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientSDate")) < New Date(1900, 1, 1) Then

                                    strClientName = grVwMFTurn.GetRowCellValue(rowid_Renamed, "XClientName").ToString
                                    Dim Focusedrow As Integer
                                    ' AddNewRow moves focus to the new row, so the focused handle
                                    ' is saved here and restored below.
                                    Focusedrow = .FocusedRowHandle
                                    grVwMFTurn.AddNewRow()
                                    grVwMFTurn.UpdateCurrentRow()
                                    ' The committed row is taken to be the last data row, at index
                                    ' DataRowCount - 1.
                                    Ctr = grVwMFTurn.DataRowCount - 1
                                    .FocusedRowHandle = Focusedrow
                                    .SetRowCellValue(Ctr, "XClientCode", .GetRowCellValue(rowid_Renamed, "XClientCode"))
                                    .SetRowCellValue(Ctr, "MCCol", .GetRowCellValue(rowid_Renamed, "MCCol"))
                                    .SetRowCellValue(Ctr, "XClientName", strClientName)
                                    .SetRowCellValue(Ctr, "XClientSDate", "01/Jan/1900")
                                    .SetRowCellValue(Ctr, "XClientEDate", .GetRowCellValue(rowid_Renamed, "XClientEDate"))
                                    .SetRowCellValue(Ctr, "XTotalBal", .GetRowCellValue(rowid_Renamed, "XTotalBal"))
                                    .SetRowCellValue(Ctr, "LastRowNo", .GetRowCellValue(rowid_Renamed, "LastRowNo"))
                                    .SetRowCellValue(Ctr, "ChUser", frmD.cbUserID)
                                End If
                            End If
                        End If

                    End With

                End If
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the grid keeps working after a failed check.
            SaveErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The date is checked only when the row is left while the start-date column has focus. e.Allow
    ''' is never changed, so leaving the row goes ahead either way.
    ''' </summary>
    Private Sub grVwMFCarry_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grVwMFCarry.BeforeLeaveRow

        Dim rowid_Renamed As Integer = grVwMFCarry.FocusedRowHandle
        If rowid_Renamed < 0 Then Exit Sub

        Try

            If grVwMFCarry.FocusedColumn.FieldName = "XClientSDate" Then

                ' An empty start date shows a warning and skips the range check.
                If (IsDBNull(grVwMFCarry.GetRowCellValue(rowid_Renamed, "XClientSDate"))) Then
                    Dim dr As DialogResult = XtraMessageBox.Show("Invalid Client Name.", "Save Successfully!")
                    Exit Sub
                End If

                ' Unlike the turn grid, this passes the MCJob value and the field name "MCJob" to
                ' the range check. A True result resets the date to 1 Jan 1900.
                If frmD.IsValidDateInRange(CStr(grVwMFCarry.GetRowCellValue(rowid_Renamed, "XClientCode")), CStr(grVwMFCarry.GetRowCellValue(rowid_Renamed, "MCCol")), grVwMFCarry, rowid_Renamed, CDate(grVwMFCarry.GetRowCellValue(rowid_Renamed, "XClientSDate")),
                                           CInt(grVwMFCarry.GetRowCellValue(rowid_Renamed, "LastRowNo")), CStr(grVwMFCarry.GetRowCellValue(rowid_Renamed, "MCJob")), "MCJob", CStr(grVwMFCarry.GetRowCellValue(rowid_Renamed, "ChUser"))) Then
                    grVwMFCarry.SetRowCellValue(rowid_Renamed, "XClientSDate", "01/Jan/1900")
                    Exit Sub
                End If
            End If


        Catch ex As Exception
            SaveErrorLog(ex, Nothing)
        End Try


    End Sub
    Private Sub grVwMFCarry_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grVwMFCarry.DoubleClick
        ' Double-click takes effect only with a logged-in user who has a role, and only on the
        ' MCCol column.
        If Not frmD.mcUser = ("") Then
            If Not frmD.mcRole = ("") Then
                If Not grVwMFCarry.FocusedColumn.FieldName = ("MCCol") Then
                    Exit Sub
                Else
                    ' These flags record that the MCCol column, not the job column, was
                    ' double-clicked. tmpcbMCCol keeps the current user id.
                    clickedMCCOL = True
                    clickedMCJOB = False
                    tmpcbMCCol = frmD.cbUserID
                    Dim tmpDouble
                    tmpDouble = grVwMFCarry.GetRowCellValue(grVwMFCarry.FocusedRowHandle, "MCJob")
                    Dim dummy = New Object
                    dummy.fgDoubleClick(Me)
                    dummy = Nothing
                End If
            End If
        End If
    End Sub
End Class
