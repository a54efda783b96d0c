' Handles edits in the multi-firm jobbing and turnover grids, reading and updating shared state on
' ClientMasterForm (group code, branch code and the DisableRem flag). Leaving the remark column
' can copy a remark down to the rows below. Leaving the applicable-from column checks the date,
' then calls ClientMasterForm.AddMultiFirmDetRow_Jobber twice, first with the row's own date and
' then with cSysMinDate. If neither call returns True and the date is earlier than cSysMinDate, a
' copy of the row dated cSysMinDate is appended. The turnover grid runs the first of these checks
' before a row is left, and a double-click on its branch column opens a dialog.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Bug083 : Multi firm Grid
    Private Sub grVwMFJobbing_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFJobbing.FocusedColumnChanged
        ' ii holds the row being checked; a negative focused handle (no data row focused) is
        ' replaced by 0, so the first data row is checked instead.
        Dim ii As Integer = 0
        Dim kk As Integer = 0
        Dim AnsAsk As Integer = 0
        Dim Send_Remark As String = ""
        Try
            ' The handler does nothing without a group code, a data source, a previously focused
            ' column (there is none on first focus) or a branch code.
            If ClientMasterForm.CMbGroupCode = "" Then Exit Sub
            If grVwMFJobbing.DataSource Is Nothing Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            If ClientMasterForm.CMbBranchCode = "" Then Exit Sub
            ii = grVwMFJobbing.FocusedRowHandle
            If ii < 0 Then
                ii = 0
            End If
            ' Rows with a blank cCpara are not processed.
            If grVwMFJobbing.GetRowCellValue(ii, cCpara).ToString.Trim = "" Then Exit Sub

            ' Under Option Compare Text this field-name test ignores case.
            If e.PrevFocusedColumn.FieldName = cRView Then
                ' The remark prompt appears only while DisableRem is True.
                If ClientMasterForm.DisableRem = True Then
                    If RTrim(grVwMFJobbing.GetRowCellValue(ii, cRView).ToString) <> "" Then
                        Send_Remark = grVwMFJobbing.GetRowCellValue(ii, cRView).ToString
                        AnsAsk = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want Apply Same To All Serch Para?", "Same To All !", MessageBoxButtons.YesNoCancel)
                        If AnsAsk = Windows.Forms.DialogResult.Yes Then
                            With grVwMFJobbing
                                ' Only rows below the current one are filled; with ii = 2 and 6
                                ' data rows, rows 3, 4 and 5 get the remark, except those whose
                                ' cCpara is blank.
                                For kk = ii + 1 To .DataRowCount - 1
                                    If .GetRowCellValue(kk, cCpara).ToString.Trim <> "" Then
                                        .SetRowCellValue(kk, cRView, Send_Remark.ToString)
                                    End If
                                Next
                            End With
                        ElseIf AnsAsk = Windows.Forms.DialogResult.Cancel Then
                            ' Cancel clears DisableRem so later column changes skip the prompt; No
                            ' leaves the flag set and changes nothing.
                            ClientMasterForm.DisableRem = False
                            Exit Sub
                        End If
                    Else
                        ' A remark that is empty after trailing spaces are trimmed is rejected
                        ' with a message.
                        DevExpress.XtraEditors.XtraMessageBox.Show("Remark Is Blank!", "Search Remark !")
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = cApplicableFrom Then
                ' A null applicable date stops processing, so no row is added.
                If IsDBNull(grVwMFJobbing.GetRowCellValue(ii, cApplicableFrom)) = True Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Check If Applicable Date Is Null Then Please Enter Some Date !", "Blank Applicable Date !")
                    Exit Sub
                Else
                    'Add new record when record is modified.
                    'Enhancement #: 0133 to Auto generate new row When any change is Modify.
                    Dim GroupPara As String = CStr(grVwMFJobbing.GetRowCellValue(ii, cCpara))
                    Dim BranchVal As String = CStr(grVwMFJobbing.GetRowCellValue(ii, cBranch))
                    ' If the call with the row's own date returns True, the row's date is replaced
                    ' by cSysMinDate and nothing more is done.
                    If ClientMasterForm.AddMultiFirmDetRow_Jobber(GroupPara, BranchVal,
                                                                  grVwMFJobbing, ii, CDate(grVwMFJobbing.GetRowCellValue(ii, cApplicableFrom)), CInt(grVwMFJobbing.GetRowCellValue(ii, cRnkCRec2)),
                                                                  CStr(grVwMFJobbing.GetRowCellValue(ii, cRView)), cRView, CStr(grVwMFJobbing.GetRowCellValue(ii, cAgntGrp))) Then
                        grVwMFJobbing.SetRowCellValue(ii, cApplicableFrom, cSysMinDate)
                        Exit Sub
                    End If

                    ' A second call with cSysMinDate returning True also ends the handler before
                    ' any new row is added.
                    If ClientMasterForm.AddMultiFirmDetRow_Jobber(GroupPara, BranchVal,
                                                                  grVwMFJobbing, ii, CDate(cSysMinDate), CInt(grVwMFJobbing.GetRowCellValue(ii, cRnkCRec2)),
                                                                  CStr(grVwMFJobbing.GetRowCellValue(ii, cRView)), cRView, CStr(grVwMFJobbing.GetRowCellValue(ii, cAgntGrp))) Then Exit Sub


                    ' Example: a row dated earlier than cSysMinDate stays unchanged, and a new row
                    ' dated cSysMinDate is appended with the same remark.
                    If CDate(grVwMFJobbing.GetRowCellValue(ii, cApplicableFrom)) < CDate(cSysMinDate) Then
                        'Then Add New Record & Remove Crtin Character From Remark & It Display in Rpt.
                        Send_Remark = grVwMFJobbing.GetRowCellValue(ii, cRView).ToString
                        'New Row Add Code Modify.
                        Dim CurRowHandle As Integer
                        ' The focused handle is saved because AddNewRow moves focus to the new
                        ' row.
                        CurRowHandle = grVwMFJobbing.FocusedRowHandle


                        grVwMFJobbing.AddNewRow()
                        Dim issave As Boolean = grVwMFJobbing.UpdateCurrentRow
                        ' The committed new row is taken to be the last data row.
                        Dim SaveNewRowHandle As Integer = grVwMFJobbing.DataRowCount - 1
                        With grVwMFJobbing
                            ' Focus goes back to the original row while the new row's cells are
                            ' filled.
                            .FocusedRowHandle = CurRowHandle

                            ' Every cell except the date is copied from row ii; the remark comes
                            ' from Send_Remark, which was read before the row was added.
                            .SetRowCellValue(SaveNewRowHandle, cCpara, grVwMFJobbing.GetRowCellValue(ii, cCpara)) 'cSPara
                            .SetRowCellValue(SaveNewRowHandle, cBranch, grVwMFJobbing.GetRowCellValue(ii, cBranch))
                            .SetRowCellValue(SaveNewRowHandle, cRView, Send_Remark)  'cUserRemark 'RView
                            .SetRowCellValue(SaveNewRowHandle, cApplicableFrom, cSysMinDate)  'cApplicableFrom
                            .SetRowCellValue(SaveNewRowHandle, cIsActive, grVwMFJobbing.GetRowCellValue(ii, cIsActive))
                            .SetRowCellValue(SaveNewRowHandle, cOldRView, grVwMFJobbing.GetRowCellValue(ii, cOldRView))
                            .SetRowCellValue(SaveNewRowHandle, cRnkCRec2, grVwMFJobbing.GetRowCellValue(ii, cRnkCRec2))

                            .SetRowCellValue(SaveNewRowHandle, cAgntGrp, .GetRowCellValue(ii, cAgntGrp))
                        End With
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception goes to ShowErrorReport with no extra text.
            Call ShowErrorReport(ex, vbNullString)
        End Try
    End Sub

    'Bug083 : Multi firm Grid
    Private Sub grVwMFTurn_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grVwMFTurn.BeforeLeaveRow
        ' e.Allow is never changed, so the row can be left whatever the checks find.
        Dim ii As Integer = grVwMFTurn.FocusedRowHandle
        If ii < 0 Then
            Exit Sub
        Else
            Try
                ' Checks run only when the applicable-from column is focused at the moment the row
                ' is left.
                If grVwMFTurn.FocusedColumn.FieldName = cApplicableFrom Then
                    If IsDBNull(grVwMFTurn.GetRowCellValue(ii, cApplicableFrom)) = True Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Check If Applicable Date Is Null Then Please Enter Some Date !", "Blank Applicable Date !")
                        Exit Sub
                    End If

                    Dim GroupPara As String = CStr(grVwMFTurn.GetRowCellValue(ii, cCpara))
                    Dim BranchVal As String = CStr(grVwMFTurn.GetRowCellValue(ii, cBranch))
                    ' The turnover size value and column are passed where the jobbing grid passes
                    ' the remark.
                    If ClientMasterForm.AddMultiFirmDetRow_Jobber(GroupPara, BranchVal,
                                                                  grVwMFTurn, ii, CDate(grVwMFTurn.GetRowCellValue(ii, cApplicableFrom)), CInt(grVwMFTurn.GetRowCellValue(ii, cRnkCRec2)),
                                                                  CStr(grVwMFTurn.GetRowCellValue(ii, cTurnoverSize)), cTurnoverSize, CStr(grVwMFTurn.GetRowCellValue(ii, cAgntGrp))) Then
                        grVwMFTurn.SetRowCellValue(ii, cApplicableFrom, cSysMinDate)
                        Exit Sub
                    End If

                End If
            Catch ex As Exception
                Call ShowErrorReport(ex, vbNullString)
            End Try
        End If
    End Sub

    'Bug083 : Multi firm Grid
    Private Sub grVwMFTurn_DoubleClick(sender As Object, e As EventArgs) Handles grVwMFTurn.DoubleClick
        ' Double-click acts only when a group code and a role are set, and only on the branch
        ' column.
        If ClientMasterForm.CMbGroupCode = "" Then Exit Sub
        If ClientMasterForm.mcRole = "" Then Exit Sub
        If grVwMFTurn.FocusedColumn.FieldName = cBranch Then
            DisableRem = True
            CmbTurnOver = False

            ' mOldCurVal2 keeps the branch code as it was before the dialog opens.
            mOldCurVal2 = ClientMasterForm.CMbBranchCode
            Dim strDes As String = grVwMFTurn.GetRowCellValue(grVwMFTurn.FocusedRowHandle, grVwMFTurn.Columns(cTurnoverSize)).ToString
            Dim lsearch As Object = New Object
            lsearch.ShowDialog(Me)
            lsearch = Nothing
        End If
    End Sub
End Class
