' Checks values in the grid grvwmfotherdet when the user leaves a cell, and offers an F2 search
' for branch code. The FocusedColumnChanged handler reads empcode, branchcode and paycode from the
' focused row. It then branches on the column just left and calls ValidateEntry with the employee
' code as context. On failure it clears the cell and puts focus back on that column. The KeyDown
' handler fills shared pcValidationFilter fields, shows a search dialog and writes the chosen
' value into branchcode. Option Compare Text makes every string "=" here case-insensitive, so a
' FieldName of "BranchCode" still matches "branchcode".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwmfotherdet_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwmfotherdet.FocusedColumnChanged
        Try
            ' Both handlers do nothing while no user level code is set.
            If gUsrLevelCode = "" Then
                Exit Sub
            End If
            Dim lcResult As String = ""
            Dim lcColumnName As String = ""
            Dim lcTemp As String = ""
            Dim lcCardCode As String = ""
            Dim lcleavecode As String = ""
            Dim lcDeptCode As String = ""
            Dim lcSectionCode As String = ""
            Dim lcGradeCode As String = ""
            Dim lcTitleCode As String = ""
            Dim lcDivision As String = ""
            Dim lcCostTypeCode As String = ""
            Dim dt2 As New DataTable
            Dim grvwbankdetails As DevExpress.XtraGrid.Views.Grid.GridView = loUsrLDDetails.grVwldbankdetails

            ' Negative handles are not ordinary data rows, so there is no row to check.
            If grvwmfotherdet.FocusedRowHandle < 0 Then Exit Sub
            Dim lnRowHandle As Integer = grvwmfotherdet.FocusedRowHandle
            ' With no previously focused column there is no left cell to validate.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            ' A row whose empcode is DBNull is skipped entirely, so no column on it is checked.
            If Not IsDBNull(grvwmfotherdet.GetRowCellValue(lnRowHandle, "empcode")) Then
                lcTemp = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "empcode").ToString.Trim)
                lcCardCode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "branchcode").ToString.Trim)
                lcleavecode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "paycode").ToString.Trim)
                ' The check targets the column being left, not the one gaining focus.
                If e.PrevFocusedColumn.FieldName = "branchcode" Then
                    ' When the global skip flag is set, branch code is neither required nor looked
                    ' up.
                    If gbSkipBranchcodeValidation = False Then
                        ' Unlike the other code columns, a blank branch code is rejected, and
                        ' focus is forced back until it is filled.
                        If lcCardCode = "" Then
                            Dim x As DialogResult = XtraMessageBox.Show("Branch Code Cannot be Blank", "Attention")
                            grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("branchcode")
                            Exit Sub
                        Else
                            ' If ValidateEntry returns False, the cell is cleared first and focus
                            ' is then moved back to it, so the user must re-enter a value.
                            If ValidateEntry("branch code", lcCardCode, lcTemp, "", "") = False Then
                                grvwmfotherdet.SetRowCellValue(lnRowHandle, "branchcode", Nothing)
                                grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("branchcode")
                                Exit Sub
                            End If
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "paycode" Then
                    ' A blank job code is accepted without lookup.
                    If lcleavecode = "" Then Exit Sub
                    ' The branch code is passed as the last argument, so whether a job code is
                    ' valid is checked together with the row's branch.
                    If ValidateEntry("job code", lcleavecode, lcTemp, "", lcCardCode) = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "paycode", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("paycode")
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "otdeduction" Or
                    e.PrevFocusedColumn.FieldName = "skillmatrix" Then
                    ' Val reads the leading number, so -5 is refused while 0 is accepted.
                    If Val(grvwmfotherdet.GetRowCellValue(lnRowHandle, e.PrevFocusedColumn.FieldName)) < 0 Then
                        Dim x As DialogResult = XtraMessageBox.Show("Value cannot be less than zero", "Attention")
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns(e.PrevFocusedColumn.FieldName)
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "department" Then
                    ' Department and the columns after it share one pattern. A blank value is
                    ' accepted, and a value ValidateEntry rejects is cleared and refocused.
                    lcDeptCode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "department").ToString.Trim)
                    If lcDeptCode.Trim = "" Then Exit Sub
                    If ValidateEntry("department code", lcDeptCode, lcTemp, "", "") = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "department", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("department")
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "sectioncode" Then
                    lcSectionCode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "sectioncode").ToString.Trim)
                    If lcSectionCode.Trim = "" Then Exit Sub
                    ' Like job code, section code is checked together with the row's branch code.
                    If ValidateEntry("section code", lcSectionCode, lcTemp, "", lcCardCode) = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "sectioncode", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("sectioncode")
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "gradecode" Then
                    lcGradeCode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "gradecode").ToString.Trim)
                    If lcGradeCode.Trim = "" Then Exit Sub
                    If ValidateEntry("grade code", lcGradeCode, lcTemp, "", "") = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "gradecode", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("gradecode")
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "titlecode" Then
                    lcTitleCode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "titlecode").ToString.Trim)
                    If lcTitleCode.Trim = "" Then Exit Sub
                    If ValidateEntry("title code", lcTitleCode, lcTemp, "", "") = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "titlecode", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("titlecode")
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "division" Then
                    lcDivision = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "division").ToString.Trim)
                    If lcDivision.Trim = "" Then Exit Sub
                    If ValidateEntry("division", lcDivision, lcTemp, "", "") = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "division", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("division")
                        Exit Sub
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "costtypecode" Then
                    lcCostTypeCode = UCase(grvwmfotherdet.GetRowCellValue(lnRowHandle, "costtypecode").ToString.Trim)
                    If lcCostTypeCode.Trim = "" Then Exit Sub
                    If ValidateEntry("cost type code", lcCostTypeCode, lcTemp, "", "") = False Then
                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "costtypecode", Nothing)
                        grvwmfotherdet.FocusedColumn = grvwmfotherdet.Columns("costtypecode")
                        Exit Sub
                    End If
                End If
            End If
            grvwbankdetails = Nothing

        Catch ex As Exception
            ' Errors are shown through ShowError instead of escaping the grid event.
            ShowError(ex, Nothing)
        End Try
    End Sub


    Private Sub repomfbranchcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repomfbranchcode.KeyDown
        ' The dialog is created outside Try so the Finally block can dispose it on every path,
        ' including the early Exit Sub.
        Dim frmDialog As New frmCommonSearch
        Try
            Dim lnRowHandle As Integer = grvwmfotherdet.FocusedRowHandle
            If gUsrLevelCode = "" Then
                Exit Sub
            End If
            ' The handler acts only when the focused column is branchcode, and only for the F2
            ' key.
            If grvwmfotherdet.FocusedColumn.FieldName = "branchcode" Then
                If e.KeyCode = Keys.F2 Then
                    ' These shared fields are set before ShowDialog, and the third holds the row's
                    ' employee code. Only the first is reset afterwards; the other two keep their
                    ' values.
                    pcValidationFilter = "{Branch}"
                    pcValidationFilter2 = ""
                    pcValidationFilter3 = CStr(grvwmfotherdet.GetRowCellValue(lnRowHandle, "empcode"))
                    frmDialog.ShowDialog(Me)
                    pcValidationFilter = ""
                    ' An empty return string leaves the cell unchanged.
                    If frmDialog.pcSearchRetString <> "" Then
                        ' The result is split on gcBoundColumnSign, and the second piece goes into
                        ' branchcode. For example, "A" & gcBoundColumnSign & "B01" writes "B01".
                        Dim dr() As String = Split(frmDialog.pcSearchRetString, gcBoundColumnSign)

                        grvwmfotherdet.SetRowCellValue(lnRowHandle, "branchcode", dr(1).ToString())
                    End If
                End If
            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
        Finally
            ' The dialog is disposed whether the search succeeded, failed or was skipped.
            frmDialog.Dispose()
        End Try
    End Sub

End Class
