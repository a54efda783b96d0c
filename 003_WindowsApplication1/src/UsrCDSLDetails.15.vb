' Keeps the CDSL POA grid rows consistent while the client master form is in new or modify mode. A
' change to the cancel flag sets the row's status. Moving focus between columns checks for
' duplicate POA entries, fills in row defaults, switches editing on or off, appends rows and
' copies first-row values into the standalone editors. Both handlers do nothing when
' frmclientmasternew.ModifyFlag is empty, and both pass any exception to ShowDBError. Option
' Compare Text makes every string = in this file case-insensitive, including the duplicate
' comparisons of POA IDs and flags.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwcdslmasterpoa_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwcdslmasterpoa.CellValueChanged
        Try
            ' With no modify mode set, the grid is only being displayed, so edits do not change
            ' the status.
            If frmclientmasternew.ModifyFlag = "" Then
                Exit Sub
            End If

            ' Changes on row handle 0 are ignored, so this handler never updates the first row's
            ' status from its cancel flag.
            If e.RowHandle = 0 Then
                Exit Sub
            End If
            Dim poaid As String = ""
            Dim perentryid As String = ""
            If e.Column.FieldName = gFFPOACancelFlag Then
                ' A cancel flag of 1 marks the row cancelled; any other value, including 0, marks
                ' it active.
                If e.Value = 1 Then
                    grvwcdslmasterpoa.SetRowCellValue(e.RowHandle, gFFPOAStatus, gFFPOACancelled)
                Else
                    grvwcdslmasterpoa.SetRowCellValue(e.RowHandle, gFFPOAStatus, gFFPOAActive)
                End If
            End If

        Catch ex As Exception
            ShowDBError(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslmasterpoa_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslmasterpoa.FocusedColumnChanged
        Try
            If frmclientmasternew.ModifyFlag = "" Then
                Exit Sub
            End If
            If grvwcdslmasterpoa.RowCount = 0 Then
                Exit Sub
            End If
            If ctxtcdslpoaid.Text.Trim = "" Then
                Exit Sub
            End If
            Dim poaid As String
            Dim perentryid As String = ""
            ' Rows with a blank entry ID are skipped entirely, so neither the column-specific
            ' handling nor the duplicate check below applies to them.
            If grvwcdslmasterpoa.GetRowCellValue(grvwcdslmasterpoa.FocusedRowHandle, gPOAEntryID).ToString.Trim = "" Then
                Exit Sub
            End If

            ' This first chain reacts to the column receiving focus, and the second chain below
            ' reacts to the column just left, so both can act on one focus change.
            If e.FocusedColumn.FieldName = gFFPOAID Then
                If ctxtcdslboid.Text.Length <> 0 Then
                    Exit Sub
                End If


            ElseIf e.FocusedColumn.FieldName = gFFPOAStatus Then
                Dim dpgpv As GridView = grvwcdslmasterpoa
                ' Reads row 0, not the focused row, so the editor always mirrors the first POA's
                ' end date; a DBNull leaves the editor unchanged.
                If IsDBNull(dpgpv.GetRowCellValue(0, gFFPOAEffectiveUpto)) = False Then
                    ddpcdslpoaeffectiveupto.Text = dpgpv.GetRowCellValue(0, gFFPOAEffectiveUpto)
                End If
                dpgpv = Nothing
                ' In new mode the grid is locked and the method returns before the Editable = True
                ' further down. In modify mode it stays editable only once a BO ID has been
                ' entered.
                If frmclientmasternew.ModifyFlag = gnew Then
                    grvwcdslmasterpoa.OptionsBehavior.Editable = False
                    Exit Sub
                ElseIf frmclientmasternew.ModifyFlag = gmodify Then
                    If ctxtcdslboid.Text = "" Then
                        grvwcdslmasterpoa.OptionsBehavior.Editable = False
                        Exit Sub
                    Else
                        grvwcdslmasterpoa.OptionsBehavior.Editable = True
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = gFFPOARemarks Then
                Dim dpgp As GridView
                dpgp = grvwcdslmasterpoa
                ' Leaving the remarks column on the last row appends a row, commits it and moves
                ' focus to the new last row, so tabbing past remarks starts a fresh entry.
                If dpgp.RowCount - 1 = dpgp.FocusedRowHandle Then
                    dpgp.AddNewRow()
                    Dim dfc As Boolean = dpgp.UpdateCurrentRow
                    dpgp.FocusedRowHandle = dpgp.RowCount - 1
                End If
                dpgp = Nothing
            End If
            grvwcdslmasterpoa.OptionsBehavior.Editable = True
            Dim dgov As GridView = grvwcdslmasterpoa
            ' Duplicate check: rows are scanned from the top until the first null or DBNull entry
            ' ID. Another row with the same entry ID, POA ID and gFFPOAGPABPAFlag value as the
            ' focused row counts as a duplicate.
            If e.PrevFocusedColumn.FieldName = gFFPOAID Then
                If dgov.FocusedRowHandle < 0 Then Exit Sub
                poaid = dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAID).ToString
                Dim entrypoaid As String = dgov.GetRowCellValue(dgov.FocusedRowHandle, gPOAEntryID).ToString
                Dim poastatus As String = dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAStatus).ToString
                perentryid = dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAGPABPAFlag).ToString
                Dim cpoaid As String = ctxtcdslpoaid.Text
                For i As Integer = 0 To dgov.RowCount - 1
                    If dgov.GetRowCellValue(i, gPOAEntryID) Is Nothing Then Exit For
                    If IsDBNull(dgov.GetRowCellValue(i, gPOAEntryID)) = True Then Exit For
                    If dgov.GetRowCellValue(i, gPOAEntryID).ToString = entrypoaid Then
                        If i <> dgov.FocusedRowHandle Then
                            If dgov.GetRowCellValue(i, gFFPOAID).ToString = poaid And dgov.GetRowCellValue(i, gFFPOAGPABPAFlag).ToString = perentryid Then
                                Dim dig As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("POAは重複データーです。", "CDSL警告")
                                ' After a duplicate, the current row is committed, focus stays on
                                ' that row and that row is blanked.
                                Dim didcs As Boolean = dgov.UpdateCurrentRow
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAID, gBlank)
                                ' Unlike the matching reset in the gFFPOAGPABPAFlag branch, this
                                ' one writes the current ctxtcdslpoaid text into the setup ID
                                ' instead of blanking it.
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOASetupID, cpoaid)
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAOperatorACFlag, gBlank)
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAGPABPAFlag, gBlank)
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOASetupDate, "")
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAEffectiveFrom, "")
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAEffectiveUpto, "")
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAStatus, gBlank)
                                Exit Sub
                            End If
                        End If
                    End If
                Next
                ' When there is no duplicate, the row gets the current POA setup ID, the default
                ' flags, the current date if it has no setup date, active status and a cleared
                ' cancel flag.
                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOASetupID, cpoaid)

                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAOperatorACFlag, gDefaultOperatorACFlag)
                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAGPABPAFlag, gDefaultGPABPAFlag)

                If dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOASetupDate).ToString.Trim = "" Then
                    dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOASetupDate, Format(Now, gDateFormatMYSQL))
                End If
                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAStatus, gFFPOAActive)
                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOACancelFlag, 0)
                ' Validation runs after the defaults are written, so a failed check returns with
                ' those defaults left in the row and skips the signature display.
                If Not frmclientmasternew.ValidateEntry(gPEA_ANMTable, dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAID).ToString, "", "", "") Then Exit Sub
                frmclientmasternew.ShowscannedBosign(dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAID).ToString, 0, gFFPOATable, "")

                ' The header editors are refreshed from row 0 whichever row was edited; for
                ' example, finishing a POA ID on row 2 still copies row 0's values. DBNull dates
                ' leave the date editors unchanged, while remarks go through Convert.ToString, so
                ' a DBNull becomes an empty string.
                If dgov.RowCount <> 0 Then
                    ctxtcdslpoaoperatoracflag.Text = dgov.GetRowCellValue(0, gFFPOAOperatorACFlag)
                    ctxtcdslsetuppoaid.Text = ctxtcdslpoaid.Text
                    ctxtcdslpoagpabpaflag.Text = dgov.GetRowCellValue(0, gFFPOAGPABPAFlag)
                    ddpcdslpoasetupdate.Text = dgov.GetRowCellValue(0, gFFPOASetupDate)
                    If IsDBNull(dgov.GetRowCellValue(0, gFFPOAEffectiveFrom)) = False Then
                        ddpcdslpoaeffectivefrom.Text = dgov.GetRowCellValue(0, gFFPOAEffectiveFrom)
                    End If
                    If IsDBNull(dgov.GetRowCellValue(0, gFFPOAEffectiveUpto)) = False Then
                        ddpcdslpoaeffectiveupto.Text = dgov.GetRowCellValue(0, gFFPOAEffectiveUpto)
                    End If
                    ctxtcdslpoaoremarks.Text = Convert.ToString(dgov.GetRowCellValue(0, gFFPOARemarks))

                End If

            ElseIf e.PrevFocusedColumn.FieldName = gFFPOAGPABPAFlag Then

                perentryid = dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAGPABPAFlag).ToString
                For i As Integer = 0 To dgov.RowCount - 1
                    If dgov.GetRowCellValue(i, gPOAEntryID) Is Nothing Then Exit For
                    If IsDBNull(dgov.GetRowCellValue(i, gPOAEntryID)) = True Then Exit For
                    ' The focused row's entry ID is converted to Integer, so a non-numeric ID
                    ' raises an exception that ends in ShowDBError.
                    Dim pid As Integer = dgov.GetRowCellValue(dgov.FocusedRowHandle, gPOAEntryID).ToString
                    poaid = dgov.GetRowCellValue(dgov.FocusedRowHandle, gFFPOAID).ToString
                    If dgov.GetRowCellValue(i, gPOAEntryID).ToString = pid Then
                        If i <> dgov.FocusedRowHandle Then
                            If dgov.GetRowCellValue(i, gFFPOAID).ToString = poaid And dgov.GetRowCellValue(i, gFFPOAGPABPAFlag).ToString = perentryid Then
                                Dim dig As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("POAは重複データーです。", "CDSL警告")
                                ' Same reset as in the POA ID branch, except that the setup ID is
                                ' left as it was.
                                Dim didcs As Boolean = dgov.UpdateCurrentRow
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAID, gBlank)
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAOperatorACFlag, gBlank)
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAGPABPAFlag, gBlank)
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOASetupDate, "")
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAEffectiveFrom, "")
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAEffectiveUpto, "")
                                dgov.SetRowCellValue(dgov.FocusedRowHandle, gFFPOAStatus, gBlank)
                                Exit Sub
                            End If
                        End If
                    End If
                Next
                ' Only edits on the first row are mirrored into the flag editor.
                If dgov.FocusedRowHandle = 0 Then
                    ctxtcdslpoagpabpaflag.Text = dgov.GetRowCellValue(0, gFFPOAGPABPAFlag)
                End If
            ElseIf e.PrevFocusedColumn.FieldName = gFFPOARemarks Then
                ' This runs after the row-appending step above on the same focus change, so the
                ' focused row may already have moved to the new last row, in which case the
                ' remarks editor is not refreshed.
                If dgov.FocusedRowHandle = 0 Then ctxtcdslpoaoremarks.Text = Convert.ToString(dgov.GetRowCellValue(0, gFFPOARemarks))
            ElseIf e.PrevFocusedColumn.FieldName = gFFPOAEffectiveFrom Then
                ' Copies row 0's effective-from date whenever any row leaves that column.
                If dgov.RowCount <> 0 Then
                    Me.ddpcdslpoaeffectivefrom.Text = dgov.GetRowCellValue(0, gFFPOAEffectiveFrom)
                End If
            End If
            dgov = Nothing
        Catch ex As Exception
            ShowDBError(ex, Nothing)
        End Try
    End Sub
End Class
