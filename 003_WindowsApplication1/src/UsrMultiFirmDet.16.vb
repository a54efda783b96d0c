' Two grid event handlers on this user control manage the sub-broker columns and keep state on
' objfrmclientMaster. The first, raised when an editor is about to open in grVwMFSubbrk1and2,
' blocks editing of spread, future and option cells unless the row's matching subbrk1 or subbrk3
' cell has text, then stores the cell's current numeric value on objfrmclientMaster. The second,
' raised when focus leaves a column in grVwMFSubbrk3and4, checks a dealer value through
' objfrmclientMaster.ValidateEntry, clears it if rejected, and can copy the value left behind to
' every later row. Both do nothing while objfrmclientMaster.OldClientBackOffice1 is empty, and
' both send exceptions to LogError. Option Compare Text makes the string comparisons and Select
' Case matches below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid

Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository


Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ValidateRowGrViewSubbrk(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles grVwMFSubbrk1and2.ShowingEditor
        Try
            If objfrmclientMaster.OldClientBackOffice1 = "" Then
                Exit Sub
            End If
            ' The subbrk1 group of cells may open an editor only when the row's subbrk1 cell has
            ' non-blank text; setting e.Cancel to True stops the editor from opening.
            If grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk1spr1" Or grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk1spr2" Or grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk1fut1" Or grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk1opt1" Then
                If grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk1").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            ElseIf grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk3spr1" Or grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk3spr2" Or grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk3fut1" Or grVwMFSubbrk1and2.FocusedColumn.FieldName = "subbrk3opt1" Then
                If grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk3").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            End If

            ' This runs whether or not the editor was cancelled, and it captures the value before
            ' any edit. Val turns text into a number, so "12abc" gives 12 and "" gives 0.
            Select Case grVwMFSubbrk1and2.FocusedColumn.FieldName
                Case "subbrk1spr1"
                    objfrmclientMaster.OlddealerID1 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk1spr1").ToString())
                Case "subbrk3spr1"
                    objfrmclientMaster.mnOldjob2 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk3spr1").ToString())
                Case "subbrk1spr2"
                    objfrmclientMaster.mnOlddel1 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk1spr2").ToString())
                Case "subbrk3spr2"
                    objfrmclientMaster.mnOlddel2 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk3spr2").ToString())
                Case "subbrk1fut1"
                    objfrmclientMaster.mnOldfut1 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk1fut1").ToString())
                Case "subbrk3fut1"
                    objfrmclientMaster.mnOldfut2 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk3fut1").ToString())
                Case "subbrk1opt1"
                    objfrmclientMaster.mnOldopt1 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk1opt1").ToString())
                Case "subbrk3opt1"
                    objfrmclientMaster.mnOldopt2 = Val(grVwMFSubbrk1and2.GetRowCellValue(grVwMFSubbrk1and2.FocusedRowHandle, "subbrk3opt1").ToString())
            End Select
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the grid event carries on.
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ValidateRowGrViewSubbrk_New(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFSubbrk3and4.FocusedColumnChanged
        Dim intCurrentRow As Integer = 0
        Dim intCounter As Integer = 0
        Dim strCurrentValue As String = ""
        Dim strCurrentColumn As String = ""
        Try
            If objfrmclientMaster.OldClientBackOffice1 = "" Then Exit Sub

            If grVwMFSubbrk3and4.DataSource Is Nothing Then Exit Sub
            ' PrevFocusedColumn is the column just left, and its value is the one checked and
            ' possibly copied; it is Nothing when no column had focus before.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            If e.PrevFocusedColumn.FieldName = "subbrk3spr1" Then

                If grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "subbrk3spr1").ToString.Trim <> "" Then
                    ' If ValidateEntry rejects the dealer value, the cell is cleared and the
                    ' handler exits, so a rejected value is never copied down.
                    If objfrmclientMaster.ValidateEntry("dealer_id", grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "subbrk3spr1").ToString.Trim, grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "unqid").ToString.Trim, "Job", "") = False Then
                        grVwMFSubbrk3and4.SetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "subbrk3spr1", "")
                        Exit Sub
                    End If

                End If
            ElseIf e.PrevFocusedColumn.FieldName = "subbrk3spr2" Then
                If grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "subbrk3spr2").ToString.Trim <> "" Then
                    If objfrmclientMaster.ValidateEntry("dealer_id", grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "subbrk3spr2").ToString.Trim, grVwMFSubbrk3and4.GetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "unqid").ToString.Trim, "Job", "") = False Then
                        grVwMFSubbrk3and4.SetRowCellValue(grVwMFSubbrk3and4.FocusedRowHandle, "subbrk3spr2", "")
                        Exit Sub
                    End If
                End If
            End If
            ' Copying down is offered only when a firm name is chosen in leldfirmname.
            If objfrmclientMaster.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim <> "" Then
                intCurrentRow = grVwMFSubbrk3and4.FocusedRowHandle

                ' The last data row has no rows below it, so nothing is copied. With DataRowCount
                ' 5, row 4 exits. A negative handle, which is not a data row, is treated as row 0.
                If intCurrentRow = grVwMFSubbrk3and4.DataRowCount - 1 Then Exit Sub
                If intCurrentRow < 0 Then intCurrentRow = 0



                strCurrentColumn = e.PrevFocusedColumn.FieldName
                ' The mnamecd column is never copied, and it must be non-blank on the current row
                ' for any copy to happen.
                If strCurrentColumn = "mnamecd" Then Exit Sub

                If grVwMFSubbrk3and4.GetRowCellValue(intCurrentRow, "mnamecd").ToString.Trim <> "" Then
                    ' A DBNull cell becomes "", so an empty cell ends the handler without asking
                    ' the user.
                    strCurrentValue = IIf(IsDBNull(grVwMFSubbrk3and4.GetRowCellValue(intCurrentRow, strCurrentColumn)), "", grVwMFSubbrk3and4.GetRowCellValue(intCurrentRow, strCurrentColumn))
                    If strCurrentValue = "" Then Exit Sub

                    If XtraMessageBox.Show("Do you want to Set Same Data in All Below Members", "ZENSATRO", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' Each later row gets the same string. From row 1 with DataRowCount 5,
                        ' rows 2, 3 and 4 are overwritten.
                        For intCounter = intCurrentRow + 1 To grVwMFSubbrk3and4.DataRowCount - 1
                            grVwMFSubbrk3and4.SetRowCellValue(intCounter, strCurrentColumn, strCurrentValue.ToString)
                        Next

                    End If
                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


End Class
