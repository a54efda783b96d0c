' Handles edits in the grVwMFDelivery and grVwMFExtra grids of the multi-firm detail control. When
' focus leaves a date column or a row, the handlers check the row's group and date cells and pass
' the row to goClientMaster.OpenLDWindow. When that call returns True, the expiration date is
' reset to 01/01/1901. In the delivery grid, a start date can also be copied to later rows, and an
' expiration date before 1901 adds a copied row. Option Compare Text makes every string comparison
' here ignore case, including the column-name checks.
Option Compare Text
Imports CCMService.Interface
Imports CCMService.Model
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Net.Http
Imports System.Text.Json
Imports CCMService.Common.Utility
Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after focus has moved, so e.PrevFocusedColumn is the column the user just finished
    ''' editing, and all checks apply to that cell.
    ''' </summary>
    Private Sub grVwMFDelivery_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFDelivery.FocusedColumnChanged
        Dim GetRowHndl As Integer = 0
        Dim iRowCtr As Integer = 0
        Dim RefGroupID As String = ""
        Dim lmResp As Integer = 0
        If goClientMaster.mcClientID = "" Then Return

        Try
            If grVwMFDelivery.DataSource Is Nothing Then Return
            If e.PrevFocusedColumn Is Nothing Then Return


            If Not goClientMaster.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim = "" Then
                GetRowHndl = grVwMFDelivery.FocusedRowHandle
                ' A negative focused handle is treated as row 0, so the first data row is checked
                ' instead.
                If GetRowHndl < 0 Then GetRowHndl = 0

                With Me.grVwMFDelivery
                    ' Rows without a group ID are ignored.
                    If .GetRowCellValue(GetRowHndl, "cGroupId").ToString.Trim = "" Then Return

                    If e.PrevFocusedColumn.FieldName = "dsdate" Then
                        ' mlFromSig gates the whole start-date step. Choosing Cancel below sets it
                        ' False, so leaving dsdate then does nothing until the flag is True again.
                        If Not goClientMaster.mlFromSig Then Return

                        If Not RTrim(.GetRowCellValue(GetRowHndl, "dsdate").ToString) = "" Then
                            RefGroupID = .GetRowCellValue(GetRowHndl, "dsdate").ToString
                            lmResp = XtraMessageBox.Show("Update all Cancel Date for other Payroll?" & vbCrLf & "YES = for all ; NO = for this program only", "Update Cancel Date", MessageBoxButtons.YesNoCancel)
                            If lmResp = vbYes Then
                                ' Yes copies the date only to rows below the current one and skips
                                ' rows whose group ID is blank. For example, with row 2 focused in
                                ' 6 rows, rows 3 to 5 are updated. No changes only the current
                                ' row.
                                For iRowCtr = GetRowHndl + 1 To Me.grVwMFDelivery.DataRowCount - 1
                                    If Not .GetRowCellValue(iRowCtr, "cGroupId").ToString.Trim = "" Then
                                        .SetRowCellValue(iRowCtr, "dsdate", RefGroupID)
                                    End If
                                Next
                            ElseIf lmResp = vbCancel Then
                                goClientMaster.mlFromSig = False
                            End If
                        Else
                            Dim Results As DialogResult = XtraMessageBox.Show("Cancel Date had a value already!" _
                            , "Application")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "dedate" Then
                        ' A null expiration date stops the handler before OpenLDWindow is called.
                        If IsDBNull(.GetRowCellValue(GetRowHndl, "dedate")) Then
                            Dim Results As DialogResult = XtraMessageBox.Show("There is no expiration date value entered for the editing, Cannot go on editing...", "Error Message")
                            Return
                        End If

                        Dim lcGroupId As String = .GetRowCellValue(GetRowHndl, "cGroupId")
                        Dim lcLabel As String = .GetRowCellValue(GetRowHndl, "cLabel")
                        ' The first call passes the row's own expiration date. If it returns True,
                        ' the row's dedate is reset to 01/01/1901 and nothing else runs.
                        If goClientMaster.OpenLDWindow(lcGroupId, lcLabel, Me.grVwMFDelivery, GetRowHndl, .GetRowCellValue(GetRowHndl, "dedate"), Me.grVwMFDelivery.GetRowCellValue(GetRowHndl, "nlineid"), Me.grVwMFDelivery.GetRowCellValue(GetRowHndl, "dsdate"), "dsdate", Me.grVwMFDelivery.GetRowCellValue(GetRowHndl, "cGroupDesc")) = True Then
                            .SetRowCellValue(GetRowHndl, "dedate", "01/01/1901")
                            Return
                        End If
                        ' The second call passes 01/01/1901 as the date. A True result ends the
                        ' handler before the new-row step.
                        If goClientMaster.OpenLDWindow(lcGroupId, lcLabel, Me.grVwMFDelivery, GetRowHndl, CDate("01/01/1901"), .GetRowCellValue(GetRowHndl, "nlineid"), Me.grVwMFDelivery.GetRowCellValue(GetRowHndl, "dsdate"), "dsdate", Me.grVwMFDelivery.GetRowCellValue(GetRowHndl, "cGroupDesc")) = True Then Return

                        ' This compares the value as a date, not as text.
                        If CDate(.GetRowCellValue(GetRowHndl, "dedate")) < New Date(1901, 1, 1) Then
                            ' Only an expiration date earlier than 1 Jan 1901 adds a row. For
                            ' example, 12/31/1900 adds one, while 01/01/1901 does not.
                            RefGroupID = .GetRowCellValue(GetRowHndl, "dsdate").ToString
                            Dim iRowHnd As Integer = .FocusedRowHandle
                            .AddNewRow()
                            ' UpdateCurrentRow commits the added row, and its handle is then taken
                            ' as RowCount - 1, the last row.
                            Dim lbOkNewRow As Boolean = .UpdateCurrentRow()
                            Dim lnNewRow As Integer = .RowCount - 1
                            ' Focus goes back to the source row instead of staying on the added
                            ' one.
                            .FocusedRowHandle = iRowHnd
                            .SetRowCellValue(lnNewRow, "cGroupId", .GetRowCellValue(GetRowHndl, "cGroupId"))
                            .SetRowCellValue(lnNewRow, "cLabel", .GetRowCellValue(GetRowHndl, "cLabel"))
                            .SetRowCellValue(lnNewRow, "dsdate", RefGroupID)
                            ' The added row copies the source row's group, label, description and
                            ' line fields, keeps its start date, and gets 01/01/1901 as its
                            ' expiration date.
                            .SetRowCellValue(lnNewRow, "dedate", "01/01/1901")
                            .SetRowCellValue(lnNewRow, "Description_", .GetRowCellValue(GetRowHndl, "Description_"))
                            .SetRowCellValue(lnNewRow, "cLineId", .GetRowCellValue(GetRowHndl, "cLineId"))
                            .SetRowCellValue(lnNewRow, "nlineid", .GetRowCellValue(GetRowHndl, "nlineid"))
                            .SetRowCellValue(lnNewRow, "cGroupDesc", .GetRowCellValue(GetRowHndl, "cGroupDesc"))
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            ' Any exception in the handler is shown through ShowErrorDialog instead of reaching
            ' the grid.
            ShowErrorDialog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the focused column is dedate. e.Allow is never changed, so the user can still
    ''' leave the row even after the null-date message.
    ''' </summary>
    Private Sub grVwMFExtra_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grVwMFExtra.BeforeLeaveRow
        Dim xRow As Integer
        xRow = grVwMFExtra.FocusedRowHandle
        If xRow < 0 Then Return
        Try
            If grVwMFExtra.FocusedColumn.FieldName = "dedate" Then
                If IsDBNull(grVwMFExtra.GetRowCellValue(xRow, "dedate")) Then
                    Dim Results As DialogResult = XtraMessageBox.Show("There is no expiration date value entered for the editing, Cannot go on editing...", "Error Message")
                    Return
                End If
                ' Works like the delivery grid's check, except that cLineDesc is passed as the
                ' field name. A True result resets dedate to 01/01/1901.
                If goClientMaster.OpenLDWindow(grVwMFExtra.GetRowCellValue(xRow, "cGroupId"), grVwMFExtra.GetRowCellValue(xRow, "cLabel"), grVwMFExtra, xRow, grVwMFExtra.GetRowCellValue(xRow, "dedate"), grVwMFExtra.GetRowCellValue(xRow, "nlineid"), grVwMFExtra.GetRowCellValue(xRow, "cLineDesc"), "cLineDesc", Me.grVwMFExtra.GetRowCellValue(xRow, "cGroupDesc")) = True Then
                    grVwMFExtra.SetRowCellValue(xRow, "dedate", "01/01/1901")
                    Return
                End If
            End If
        Catch ex As Exception
            ShowErrorDialog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on the cLabel column, and only when both a client ID and a role are set.
    ''' </summary>
    Private Sub grVwMFExtra_DoubleClick(sender As Object, e As EventArgs) Handles grVwMFExtra.DoubleClick
        If goClientMaster.mcClientID = "" Then Return
        If goClientMaster.mcRole = "" Then Return
        If Me.grVwMFExtra.FocusedColumn.FieldName = "cLabel" Then
            ' Sets the multi-firm flags and copies goClientMaster.mnHolder into MCLinePct before
            ' the control is passed on.
            mlFromMultiFirmFld = True
            mlFrmMFExtra = False
            MCLinePct = goClientMaster.mnHolder
            Dim lcLineDesc As String = Me.grVwMFExtra.GetRowCellValue(Me.grVwMFExtra.FocusedRowHandle, Me.grVwMFExtra.Columns("cLineDesc")).ToString
            Dim teMsg As Object
            teMsg = New Object()
            teMsg.Send(Me)
            teMsg = Nothing
        End If
    End Sub
End Class
