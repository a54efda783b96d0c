' Handles grid events for the jobbing-brokerage and carry-forward-brokerage views on this user
' control. When focus leaves the jobbing time column, the value can be copied down to later rows.
' When focus leaves the jobbing date column, the date is checked, objClientMaster.Searchbrok is
' consulted, and a companion row dated 01/01/2000 may be added. The carry-forward grid gets the
' same date check before its row is left. Double-clicking its firm name opens frmDisplayCarrybrok.
' Option Compare Text makes the string comparisons, including field-name checks, case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Nothing happens unless a user branch is set, the grid has a data source, a firm is chosen in
    ''' leldfirmname and the focused row has a non-blank sccode. The branch is chosen by the column
    ''' that just lost focus, not the one gaining it.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim lRow As Integer = 0
        Dim r As Integer = 0
        Dim k As Integer = 0
        Dim jvalue As String = String.Empty
        Try
            If objClientMaster.mUserBranch = "" Then
                Exit Sub
            End If
            If grvwldjobbingbrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            If Convert.ToString(leldfirmname.EditValue).Trim = "" Then
                Exit Sub
            End If
            lRow = grvwldjobbingbrokerage.FocusedRowHandle
            ' A negative handle other than the new-item row is read as row 0.
            If lRow < 0 AndAlso Not grvwldjobbingbrokerage.IsNewItemRow(lRow) Then
                lRow = 0
            End If
            If grvwldjobbingbrokerage.GetRowCellValue(lRow, "sccode").ToString.Trim = "" Then Exit Sub
            If e.PrevFocusedColumn.FieldName = "tuidtime" Then
                ' mbjobbbrok gates the fill prompt; answering Cancel clears it, so later exits
                ' from this column return here silently.
                If objClientMaster.mbjobbbrok = False Then Exit Sub
                If RTrim(grvwldjobbingbrokerage.GetRowCellValue(lRow, "tuidtime").ToString) <> "" Then
                    jvalue = grvwldjobbingbrokerage.GetRowCellValue(lRow, "tuidtime").ToString
                    ' The time value is read before the prompt, so every filled row gets the
                    ' focused row's value.
                    k = XtraMessageBox.Show("Do you want to fill from this across this column?", "JOBBING BROKERAGE", MessageBoxButtons.YesNoCancel)
                    If k = DialogResult.Yes Then
                        ' The fill starts at the focused row and runs to the end. For example,
                        ' lRow = 2 and RowCount = 5 fill rows 2, 3 and 4 where sccode is
                        ' non-blank. The new-item row starts at RowCount, so nothing is filled.
                        For r = If(lRow < 0, grvwldjobbingbrokerage.RowCount, lRow) To grvwldjobbingbrokerage.RowCount - 1
                            If grvwldjobbingbrokerage.GetRowCellValue(r, "sccode").ToString.Trim <> "" Then
                                grvwldjobbingbrokerage.SetRowCellValue(r, "tuidtime", jvalue.ToString)
                            End If
                        Next
                    ElseIf k = DialogResult.Cancel Then
                        objClientMaster.mbjobbbrok = False
                    End If
                Else
                    ' A blank time is not copied; the user is only warned.
                    Dim result As DialogResult = XtraMessageBox.Show("Make Entries From First", "Warning Jobbing Brokerage")
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "tdate" Then
                ' A missing date is refused and focus goes back to the date column, so the checks
                ' below never see DBNull.
                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(lRow, "tdate")) Then
                    Dim result As DialogResult = XtraMessageBox.Show("Date Cannot be Null", "Warning Jobbing Brokerage")
                    grvwldjobbingbrokerage.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If
                Dim SCCODE1 As String = grvwldjobbingbrokerage.GetRowCellValue(lRow, "sccode")
                Dim firmname1 As String = grvwldjobbingbrokerage.GetRowCellValue(lRow, "rfirmname")
                ' The first check uses the row's own date. When Searchbrok returns True, the date
                ' is reset to 01/01/2000 and nothing more is done.
                If objClientMaster.Searchbrok(SCCODE1, firmname1, grvwldjobbingbrokerage, lRow, grvwldjobbingbrokerage.GetRowCellValue(lRow, "tdate"), grvwldjobbingbrokerage.GetRowCellValue(lRow, "LDID"), grvwldjobbingbrokerage.GetRowCellValue(lRow, "tuidtime"), "tuidtime") Then
                    grvwldjobbingbrokerage.SetRowCellValue(lRow, "tdate", "01/01/2000")
                    Exit Sub
                End If
                ' The second check uses the fixed 01/01/2000 date. True here stops the handler
                ' before a companion row could be added.
                If objClientMaster.Searchbrok(SCCODE1, firmname1, grvwldjobbingbrokerage, lRow, "01/01/2000", grvwldjobbingbrokerage.GetRowCellValue(lRow, "LDID"), grvwldjobbingbrokerage.GetRowCellValue(lRow, "tuidtime"), "tuidtime") Then
                    Exit Sub
                End If
                ' Only a date earlier than 1 Jan 2000 adds a row. For example, tdate 31 Dec 1999
                ' adds a row copying sccode, firm names and ids, LDID and time, with date
                ' 01/01/2000 and ldbrok "0".
                If CDate(grvwldjobbingbrokerage.GetRowCellValue(lRow, "tdate")) < New Date(2000, 1, 1) Then
                    jvalue = grvwldjobbingbrokerage.GetRowCellValue(lRow, "tuidtime").ToString
                    ' Focus is saved because AddNewRow moves it to the new row; it is restored
                    ' after the new row's handle is read.
                    Dim focusedRow As Integer = grvwldjobbingbrokerage.FocusedRowHandle
                    grvwldjobbingbrokerage.AddNewRow()
                    Dim result As Boolean = grvwldjobbingbrokerage.UpdateCurrentRow()
                    ' The row just committed is read back from the focused handle.
                    Dim i As Integer = grvwldjobbingbrokerage.FocusedRowHandle
                    grvwldjobbingbrokerage.FocusedRowHandle = focusedRow
                    grvwldjobbingbrokerage.SetRowCellValue(i, "sccode", grvwldjobbingbrokerage.GetRowCellValue(lRow, "sccode"))
                    grvwldjobbingbrokerage.SetRowCellValue(i, "rfirmname", grvwldjobbingbrokerage.GetRowCellValue(lRow, "rfirmname"))
                    grvwldjobbingbrokerage.SetRowCellValue(i, "tuidtime", jvalue)
                    grvwldjobbingbrokerage.SetRowCellValue(i, "tdate", "01/01/2000")
                    grvwldjobbingbrokerage.SetRowCellValue(i, "tfirmid", grvwldjobbingbrokerage.GetRowCellValue(lRow, "tfirmid"))
                    grvwldjobbingbrokerage.SetRowCellValue(i, "rfirmid", grvwldjobbingbrokerage.GetRowCellValue(lRow, "rfirmid"))
                    grvwldjobbingbrokerage.SetRowCellValue(i, "LDID", grvwldjobbingbrokerage.GetRowCellValue(lRow, "LDID"))
                    grvwldjobbingbrokerage.SetRowCellValue(i, "ldbrok", "0")
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a null cell read by ToString, is passed to DBError and the
            ' handler ends.
            DBError(ex, Nothing)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' The date check runs only when the date column is focused as the row is left; the new blank
    ''' row (negative handle) is skipped. A null date keeps the user on the row through e.Allow =
    ''' False. A True from Searchbrok with the cuidtime column resets the date to 01/01/2000 but
    ''' still lets the row change.
    ''' </summary>
    Private Sub grvwldcarryforbrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldcarryforbrokerage.BeforeLeaveRow
        Dim mCurRow As Integer = grvwldcarryforbrokerage.FocusedRowHandle
        If mCurRow < 0 Then 'last blank row
            Exit Sub
        End If
        Try
            If grvwldcarryforbrokerage.FocusedColumn.FieldName = "tdate" Then
                If IsDBNull(grvwldcarryforbrokerage.GetRowCellValue(mCurRow, "tdate")) Then
                    XtraMessageBox.Show("Date Cannot be Null", "Warning Carry Forwards Brokerage")
                    e.Allow = False
                    Exit Sub
                End If
                Dim SCCODE1 As String = grvwldcarryforbrokerage.GetRowCellValue(mCurRow, "sccode")
                Dim firmname1 As String = grvwldcarryforbrokerage.GetRowCellValue(mCurRow, "rfirmname")
                If objClientMaster.Searchbrok(SCCODE1, firmname1, grvwldcarryforbrokerage, mCurRow, grvwldcarryforbrokerage.GetRowCellValue(mCurRow, "tdate"), grvwldcarryforbrokerage.GetRowCellValue(mCurRow, "LDID"), grvwldcarryforbrokerage.GetRowCellValue(mCurRow, "cuidtime"), "cuidtime") Then
                    grvwldcarryforbrokerage.SetRowCellValue(mCurRow, "tdate", "01/01/2000")
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            DBError(ex, Nothing)
            Exit Sub
        End Try
    End Sub

    Private Sub grvwldcarryforbrokerage_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwldcarryforbrokerage.CellValueChanged
    End Sub

    ''' <summary>
    ''' Double-click needs a role in objClientMaster and acts only on the rfirmname column. Before
    ''' the dialog is built, mbCarrybrok1 and mbCarrybrok are set to opposite values and sendid1
    ''' takes the chosen firm. The row's cuidtime is passed to the form's constructor. The form is
    ''' shown modally and disposed once it closes.
    ''' </summary>
    Private Sub grvwldcarryforbrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwldcarryforbrokerage.DoubleClick
        Dim frm12 As frmDisplayCarrybrok
        If objClientMaster.mcRole = "" Then
            Exit Sub
        End If

        Select Case grvwldcarryforbrokerage.FocusedColumn.FieldName
            Case "rfirmname"
                mbCarrybrok1 = True
                mbCarrybrok = False
                sendid1 = leldfirmname.EditValue
                Dim cal As Object = grvwldcarryforbrokerage.GetRowCellValue(grvwldcarryforbrokerage.FocusedRowHandle, "cuidtime")
                frm12 = New frmDisplayCarrybrok(cal)
                Dim result As DialogResult = frm12.ShowDialog(Me)
                frm12.Dispose()
                frm12 = Nothing
        End Select
    End Sub
End Class
