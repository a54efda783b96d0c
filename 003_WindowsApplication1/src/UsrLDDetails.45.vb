' Checks the cell a user has just left in the exchange grid, then either rejects the entry or
' offers to copy it down the column. When focus leaves one of seven columns (trdt, sett_no,
' isett_no, scrip_cd, series, contractno, ctclid), the trimmed value is passed to
' objClientMaster.ValidateEntry, and objClientMaster's load flags then decide the outcome. A
' rejected entry shows a message, puts focus back on that column and blanks the cell. An accepted
' one can be copied, after a Yes/No prompt, into that column for the focused row and every row
' below it. Option Compare Text makes every string = in the file case-insensitive, so a FieldName
' that differs from these literals only in case still takes its branch.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Imaging
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPdfViewer
Imports System.Data.SqlClient

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after the grid has already moved focus, so e.PrevFocusedColumn is the column whose cell
    ''' was just edited; the handler can only react by moving focus back, not by cancelling the
    ''' move.
    ''' </summary>
    Private Sub grVwldexchbase_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwldexchbase.FocusedColumnChanged

        ' mFrmRow is both the row whose value is checked and the first row of any copy-down;
        ' mFrmValue holds the trimmed value that gets copied.
        Dim mFrmRow As Integer = 0
        Dim mFrmValue As String = String.Empty

        ' Visual Basic string equality treats Nothing as equal to the empty string, so an unset
        ' CGRedID also stops the handler here, before the Try.
        If objClientMaster.CGRedID = "" Then Exit Sub

        Try

            ' A negative handle means the focus is not on a data row (for example a group row), so
            ' there is no cell value to check.
            If grVwldexchbase.FocusedRowHandle < 0 Then Exit Sub
            ' The grid's first focused column has no column before it.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            ' With no firm selected (EditValue is Nothing) or a blank one, there is nothing to
            ' check or copy.
            If leldfirmname.EditValue Is Nothing OrElse leldfirmname.EditValue.ToString.Trim = "" Then Exit Sub

            mFrmRow = grVwldexchbase.FocusedRowHandle
            If mFrmRow < 0 Then mFrmRow = 0

            ' Rows without an acct_node are left alone, so column checks only start once the
            ' account is filled in; a cell holding Nothing would make ToString throw and land in
            ' the Catch.
            If grVwldexchbase.GetRowCellValue(mFrmRow, "acct_node").ToString.Trim = "" Then Exit Sub

            ' Each branch handles one column and leaves the method when done, so at most one
            ' branch runs per focus change.
            If e.PrevFocusedColumn.FieldName = "trdt" Then

                ' A blank cell just exits: clearing a cell neither triggers the rejection message
                ' nor offers a copy-down.
                If grVwldexchbase.GetRowCellValue(mFrmRow, "trdt").ToString.Trim = "" Then Exit Sub

                Dim bValid As Boolean = objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "trdt").ToString.Trim, "", "", "")
                ' And evaluates all four operands. The branch depends on the flags as they stand
                ' once ValidateEntry has returned: all four False rejects the entry, and any one
                ' True accepts it.
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False Then
                    Dim dres As New DialogResult
                    dres = XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    ' Focus is returned before the cell is cleared, so the user lands back on the
                    ' rejected column and finds it empty.
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "trdt", "")
                    Exit Sub
                Else
                    ' Re-reading the handle gives the same row as mFrmRow, which is already known
                    ' to be zero or more.
                    mFrmRow = grVwldexchbase.FocusedRowHandle
                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "trdt").ToString.Trim

                    ' Only Yes copies; No leaves the accepted value in the current row alone.
                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        ' Copies from the edited row to the last row the view counts. With focus
                        ' on row 3 of 10 rows, rows 3 through 9 receive the value and rows 0 to 2
                        ' keep theirs.
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "trdt", mFrmValue)
                        Next
                    End If

                End If

                Exit Sub

            End If

            ' Same flow as the trdt branch, applied to sett_no; ValidateEntry again receives
            ' "trdt" as its first argument, with this column's value second.
            If e.PrevFocusedColumn.FieldName = "sett_no" Then

                If grVwldexchbase.GetRowCellValue(mFrmRow, "sett_no").ToString.Trim = "" Then Exit Sub

                Dim bValid As Boolean = objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "sett_no").ToString.Trim, "", "", "")
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False Then
                    Dim dres As New DialogResult
                    dres = XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "sett_no", "")
                    Exit Sub
                Else
                    ' mFrmRow is reused as read at the top rather than re-read from
                    ' FocusedRowHandle; both name the same row here.
                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "sett_no").ToString.Trim

                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "sett_no", mFrmValue)
                        Next
                    End If

                End If

                Exit Sub
            End If


            ' Same flow for isett_no, written without keeping the return values of ValidateEntry
            ' or the message box.
            If e.PrevFocusedColumn.FieldName = "isett_no" Then

                If grVwldexchbase.GetRowCellValue(mFrmRow, "isett_no").ToString.Trim = "" Then Exit Sub

                objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "isett_no").ToString.Trim, "", "", "")
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False Then
                    XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "isett_no", "")
                    Exit Sub
                Else
                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "isett_no").ToString.Trim

                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "isett_no", mFrmValue)
                        Next
                    End If

                End If

                Exit Sub

            End If


            ' Same flow for scrip_cd: a blank cell exits, the load flags choose between rejecting
            ' and offering the copy-down.
            If e.PrevFocusedColumn.FieldName = "scrip_cd" Then
                If grVwldexchbase.GetRowCellValue(mFrmRow, "scrip_cd").ToString.Trim = "" Then Exit Sub

                Dim bValid As Boolean = objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "scrip_cd").ToString.Trim, "", "", "")
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False Then
                    XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "scrip_cd", "")
                    Exit Sub
                Else
                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "scrip_cd").ToString.Trim

                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "scrip_cd", mFrmValue)
                        Next
                    End If

                End If

                Exit Sub

            End If


            ' Same flow for series, copying the trimmed value into the series column of the
            ' focused row and every later row on Yes.
            If e.PrevFocusedColumn.FieldName = "series" Then

                If grVwldexchbase.GetRowCellValue(mFrmRow, "series").ToString.Trim = "" Then Exit Sub

                Dim bValid As Boolean = objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "series").ToString.Trim, "", "", "")
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False Then
                    Dim dres As New DialogResult
                    dres = XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "series", "")
                    Exit Sub
                Else

                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "series").ToString.Trim

                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "series", mFrmValue)
                        Next
                    End If
                End If

                Exit Sub
            End If

            ' Same flow for contractno.
            If e.PrevFocusedColumn.FieldName = "contractno" Then
                If grVwldexchbase.GetRowCellValue(mFrmRow, "contractno").ToString.Trim = "" Then Exit Sub
                Dim bValid As Boolean = objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "contractno").ToString.Trim, "", "", "")
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False Then
                    Dim dres As New DialogResult
                    dres = XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "contractno", "")
                    Exit Sub
                Else
                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "contractno").ToString.Trim

                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "contractno", mFrmValue)
                        Next
                    End If
                End If
                Exit Sub

            End If

            ' Last branch, so it needs no Exit Sub: leaving it reaches the end of the Try.
            If e.PrevFocusedColumn.FieldName = "ctclid" Then

                If grVwldexchbase.GetRowCellValue(mFrmRow, "ctclid").ToString.Trim = "" Then Exit Sub

                Dim bValid As Boolean = objClientMaster.ValidateEntry("trdt", grVwldexchbase.GetRowCellValue(mFrmRow, "ctclid").ToString.Trim, "", "", "")
                ' bOLIID joins the four load flags for this column only, so a True bOLIID alone is
                ' enough to accept a ctclid value and offer the copy-down.
                If objClientMaster.bScripLoad = False And objClientMaster.bLegSplitLoad = False And objClientMaster.bCfsplLoad = False And objClientMaster.bscripsToolLoad = False And objClientMaster.bOLIID = False Then
                    Dim dres As New DialogResult
                    dres = XtraMessageBox.Show("The Field Cannot be left Blank.", "CCM")
                    grVwldexchbase.FocusedColumn = e.PrevFocusedColumn
                    grVwldexchbase.SetRowCellValue(mFrmRow, "ctclid", "")
                    Exit Sub
                Else
                    mFrmValue = grVwldexchbase.GetRowCellValue(mFrmRow, "ctclid").ToString.Trim

                    If XtraMessageBox.Show("This would set all values of the Firm to the current value in all continuing lines ", "CCM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For i = mFrmRow To grVwldexchbase.RowCount - 1
                            grVwldexchbase.SetRowCellValue(i, "ctclid", mFrmValue)
                        Next
                    End If
                End If

            End If

        Catch ex As Exception
            ' Exceptions are reported asynchronously and not rethrown, so the grid keeps whatever
            ' state it had reached; a copy-down interrupted partway leaves the rows already
            ' written changed.
            Dim iex As Exception = ex
            SendErrorReportAsync(iex, Nothing)
        End Try

    End Sub

End Class
