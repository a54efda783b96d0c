' Handles grid events on a multi-firm details control and works through shared state on
' FrmClientMaster. Clicking a status cell in the multifirm grid stores the row's client number on
' that form. It then either refreshes a lookup editor or reloads this control's details and the
' form's lookups, depending on whether FrmClientMaster.cdeletedby is empty. For the second grid,
' ShowingEditor decides per focused column whether an editor may open, and ValidateRow appends a
' row once the last data row has a firm name; both do nothing while cdeletedby is empty. Option
' Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grVwMultifirmDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwMultifirmDetails.RowCellClick
        Try
            ' A negative handle means no data row is focused, so there are no cell values to read.
            If grVwMultifirmDetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If e.Column.FieldName = STR_CAPTION_STATUS Then
                ' Only rows whose active flag compares equal to 1 reach the Else branch; other
                ' rows fall through with no action.
                If grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, STR_CAPTION_ACTIVEFLAG).ToString() <> 1 Then
                Else
                    ' The client number is kept on FrmClientMaster so the lookup calls below, and
                    ' later ones, refer to this row.
                    FrmClientMaster.mnsiclientnumber = grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, STR_CAPTION_SICLIENTNUMBER).ToString()
                    ' An empty cdeletedby takes the lookup-editor path; any other value reloads
                    ' this control's details and rebuilds the form's lookups.
                    If FrmClientMaster.cdeletedby = "" Then
                        If strFormCaption = STR_CAPTION_EMPLOYEE_CLIENT Then
                            FrmClientMaster.RepoGridItemLookupEdit(CInt(FrmClientMaster.mnpcommonclientnumber))
                        End If
                    Else
                        ' Details are reloaded for the chosen client before the form's lookup
                        ' editors are rebuilt for the same client number.
                        SetMultiFirmDetails(FrmClientMaster.mnsiclientnumber)
                        FrmClientMaster.SetRepoGridLookupEdit(STR_CAPTION_FMSTATUS, FrmClientMaster.mnsiclientnumber, STR_CAPTION_EMPLOYEE_CLIENT, "")
                        FrmClientMaster.SetRepoGridLookupEdit(STR_CAPTION_FM9700SOURCE, FrmClientMaster.mnsiclientnumber, STR_CAPTION_EMPLOYEE_CLIENT, "")
                        FrmClientMaster.SetRepoGridLookupEdit("", FrmClientMaster.mnsiclientnumber, STR_CAPTION_EMPLOYEE_CLIENT, "")
                        FrmClientMaster.SetRepoGridLookupEdit("", FrmClientMaster.mnsiclientnumber, STR_CAPTION_EMPLOYEE_CLIENT, "")
                    End If
                End If
            End If
        Catch ex As Exception
            CheckException(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwMFDpDetails_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwMFDpDetails.ShowingEditor
        Try
            If FrmClientMaster.cdeletedby = "" Then Exit Sub
            ' For the login ID column, the lookup filter is the staff caption, the row's client
            ' number and a closing parenthesis joined together.
            If grVwMFDpDetails.FocusedColumn.FieldName = STR_CAPTION_LOGIN_ID Then FrmClientMaster.SetRepoGridLookupEdit(STR_CAPTION_FM9700SOURCE, STR_CAPTION_STAFF & grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, STR_CAPTION_SICLIENTNUMBER) & STR_CAPTION_CLOSE_PARENTHESIS)
            ' On employee-client rows the name and modified user name columns stay locked, and
            ' other columns may open.
            If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns(STR_CAPTION_EMPLOYEETYPE)).ToString() = STR_CAPTION_EMPLOYEE_CLIENT Then
                If grVwMFDpDetails.FocusedColumn.FieldName = STR_CAPTION_EMPLOYEENAME Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
                ' This runs after the name check, so it overrides the e.Cancel = False set just
                ' above.
                If grVwMFDpDetails.FocusedColumn.FieldName = STR_CAPTION_MODIFIED_USER_NAME Then e.Cancel = True
            Else
                With grVwMFDpDetails
                    If .FocusedColumn.FieldName = STR_CAPTION_ASSIGNED_EMPLOYEE_ID Then
                        ' The assigned employee ID can't be edited while the row's name shows the
                        ' not-found text.
                        If .GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, STR_CAPTION_EMPLOYEENAME).ToString().Trim() = STR_RECORD_NOT_FOUND Then e.Cancel = True
                    ElseIf .FocusedColumn.FieldName = STR_CAPTION_MODIFIED_USER_NAME Then
                        If .GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, STR_CAPTION_EMPLOYEENAME).ToString().Trim() = STR_CAPTION_EMPLOYEE_CLIENT Then e.Cancel = True
                    Else
                        ' Any other column turns editing on for the modified user name column; the
                        ' setting stays on the column for later rows.
                        .Columns(STR_CAPTION_MODIFIED_USER_NAME).OptionsColumn.AllowEdit = True
                    End If
                End With
            End If
            ' This is checked last, so it overrides earlier decisions: the SI firm cell opens only
            ' when the Active text, uppercased and trimmed, equals STR_CAPTION_TRUE.
            If grVwMFDpDetails.FocusedColumn.FieldName = STR_CAPTION_SI_FIRM Then e.Cancel = Not grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, STR_CAPTION_ACTIVE).ToString().ToUpper().Trim().Equals(STR_CAPTION_TRUE)
        Catch ex As Exception
            CheckException(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwMFDpDetails_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwMFDpDetails.ValidateRow
        Try
            If FrmClientMaster.cdeletedby = "" Then Exit Sub
            ' Acts only when the focused row is the last data row, for example handle 4 when there
            ' are 5 rows.
            If grVwMFDpDetails.DataRowCount - 1 = grVwMFDpDetails.FocusedRowHandle Then
                Dim vistarow As Integer = grVwMFDpDetails.FocusedRowHandle
                ' A blank firm name means the last row is still empty, so no further row is added.
                If grVwMFDpDetails.GetRowCellValue(vistarow, STR_CAPTION_MULTIFIRMNAME).ToString().Trim() <> "" Then
                    grVwMFDpDetails.OptionsBehavior.Editable = True
                    ' The new row is committed, and then focus moves to the new last data row so
                    ' entry can continue there.
                    grVwMFDpDetails.AddNewRow()
                    grVwMFDpDetails.UpdateCurrentRow()
                    grVwMFDpDetails.FocusedRowHandle = grVwMFDpDetails.DataRowCount - 1
                End If
            End If
        Catch ex As Exception
            CheckException(ex, Nothing)
        End Try
    End Sub

End Class
