' Reacts to column focus moving in the POA grid and forwards occupation text changes to the
' edit-value handler. Option Compare Text makes every string "=" here case-insensitive, including
' the FieldName checks and the BOID and flag duplicate tests. The focus handler works in two
' phases. First it acts on the column just entered: it syncs the upto date, sets editability by
' depository id, or appends a row after remarks. Then it acts on the column just left: it checks
' BOID uniqueness within a POA id, stamps default cell values and mirrors row 0 into the header
' editors.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwcdslmasterpoa_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslmasterpoa.FocusedColumnChanged
        Try
            ' Nothing happens without a depository id, a non-empty grid and a POA id typed in the
            ' header.
            If objCdslHolderMove._dptid = "" Then Return
            If grvwcdslmasterpoa.RowCount = 0 Then Return
            If ctxtcdslpoaid.Text.Trim = "" Then Return
            Dim entbo As String
            Dim strBpaFlag As String = ""
            ' Rows with a blank POA id are ignored entirely, so rows not yet keyed never trigger
            ' validation or defaults.
            If grvwcdslmasterpoa.GetRowCellValue(grvwcdslmasterpoa.FocusedRowHandle, _PoaID).ToString().Trim = "" Then Return
            If e.FocusedColumn.FieldName = _CdslBOID Then
                ' Entering the BOID column while the header BOID has text exits here, so the check
                ' for the column just left is skipped for that move.
                If ctxtcdslboid.Text.Length <> 0 Then Exit Sub
            ElseIf e.FocusedColumn.FieldName = _Poaiduptdt Then
                With grvwcdslmasterpoa
                    ' The header upto date always comes from row 0, not from the focused row.
                    If Not IsDBNull(.GetRowCellValue(0, _PoaUptoDt)) Then ddpcdslpoaeffectiveupto.Text = .GetRowCellValue(0, _PoaUptoDt)
                End With
                ' For _Renvitix the grid stays read-only. For _Ralrorel it stays read-only only
                ' while the header BOID is empty.
                If objCdslHolderMove._dptid = _Renvitix Then
                    ' The Return means the column-left checks below never run for this depository
                    ' id when the update-flag column is entered.
                    grvwcdslmasterpoa.OptionsBehavior.Editable = False : Return
                ElseIf objCdslHolderMove._dptid = _Ralrorel Then
                    If ctxtcdslboid.Text = "" Then grvwcdslmasterpoa.OptionsBehavior.Editable = False : Return
                    grvwcdslmasterpoa.OptionsBehavior.Editable = True
                End If
            ElseIf e.PrevFocusedColumn.FieldName = _CdslPoaOremarks Then
                With grvwcdslmasterpoa
                    ' Leaving remarks on the last row appends a blank row and moves focus to the
                    ' final row, so tabbing off the end keeps data entry going.
                    If .RowCount - 1 = .FocusedRowHandle Then
                        .AddNewRow()
                        Dim Rc = .UpdateCurrentRow
                        .FocusedRowHandle = .RowCount - 1
                    End If
                End With
            End If
            ' Every path that gets this far re-enables editing, including after the _Ralrorel
            ' check.
            grvwcdslmasterpoa.OptionsBehavior.Editable = True
            With grvwcdslmasterpoa
                ' A BOID counts as a duplicate only when another row has the same POA id, BOID and
                ' BPA/GPA flag. For example, if rows 0 and 2 both have POA id 5, BOID X and flag
                ' P, leaving BOID on row 2 reports a duplicate against row 0.
                If e.PrevFocusedColumn.FieldName = _CdslBOID Then
                    If .FocusedRowHandle < 0 Then Exit Sub
                    entbo = .GetRowCellValue(.FocusedRowHandle, _CdslBOID).ToString
                    ' The POA id cell text is converted to Integer, so non-numeric text throws and
                    ' ends in HandleException.
                    Dim sPoaId As Integer = .GetRowCellValue(.FocusedRowHandle, _PoaID).ToString
                    Dim strUptFlag As String = .GetRowCellValue(.FocusedRowHandle, _Poaiduptdt).ToString
                    strBpaFlag = .GetRowCellValue(.FocusedRowHandle, _CdslBpaGpabpaFlag).ToString
                    Dim sCdslPoaMstId As String = ctxtcdslpoaid.Text
                    For bmrow = 0 To .RowCount - 1
                        ' The scan stops at the first row with no POA id, so rows after such a gap
                        ' are never compared.
                        If .GetRowCellValue(bmrow, _PoaID) Is Nothing Then Exit For
                        If IsDBNull(.GetRowCellValue(bmrow, _PoaID)) Then Exit For
                        If CDbl(.GetRowCellValue(bmrow, _PoaID).ToString) = sPoaId Then
                            If bmrow <> .FocusedRowHandle Then
                                If .GetRowCellValue(bmrow, _CdslBOID).ToString = entbo And _
                                    .GetRowCellValue(bmrow, _CdslBpaGpabpaFlag).ToString = strBpaFlag Then
                                    Dim m = XtraMessageBox.Show("Duplicate BOID", "Ledger")
                                    ' Commits the pending edit. The blanking that follows then
                                    ' applies to the row that held the duplicate.
                                    Dim rc = .UpdateCurrentRow
                                    If .FocusedRowHandle < 0 Then .FocusedRowHandle = .RowCount - 1
                                    ' Clearing the BOID, flags and dates forces the duplicate to
                                    ' be re-keyed. The master id is still set so the row stays
                                    ' tied to the header POA.
                                    .SetRowCellValue(.FocusedRowHandle, _CdslBOID, "")
                                    .SetRowCellValue(.FocusedRowHandle, _PoaIdMstid, sCdslPoaMstId)
                                    .SetRowCellValue(.FocusedRowHandle, _CdslPoaOpedeactflag, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslBpaGpabpaFlag, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslPoaSetupDt, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslEffectiveFrom, "")
                                    .SetRowCellValue(.FocusedRowHandle, _PoaUptoDt, "")
                                    .SetRowCellValue(.FocusedRowHandle, _Poaiduptdt, "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ' For a unique BOID the row is stamped with the header master id, status A,
                    ' flag P and update marker I. The setup date is filled only when it is empty,
                    ' so an existing date is kept.
                    .SetRowCellValue(.FocusedRowHandle, _PoaIdMstid, sCdslPoaMstId)
                    .SetRowCellValue(.FocusedRowHandle, _CdslPoaOpedeactflag, "A")
                    .SetRowCellValue(.FocusedRowHandle, _CdslBpaGpabpaFlag, "P")
                    If .GetRowCellValue(.FocusedRowHandle, _CdslPoaSetupDt).ToString.Trim = "" Then .SetRowCellValue(.FocusedRowHandle, _CdslPoaSetupDt, Format(Now, _FomdtDBF))
                    .SetRowCellValue(.FocusedRowHandle, _Poaiduptdt, "I")
                    .SetRowCellValue(.FocusedRowHandle, _DpidClstridAuthorisedsign, 0)
                    ' If validation fails, the stamped values stay in the row but the
                    ' scanned-signature display and header mirroring are skipped.
                    If objCdslHolderMove.ValidateEntry(_CdslBOIDEntry, .GetRowCellValue(.FocusedRowHandle, _CdslBOID).ToString, "", "", "") = False Then Exit Sub
                    objCdslHolderMove.ShowscannedBosign(.GetRowCellValue(.FocusedRowHandle, _CdslBOID).ToString, 0, _CdslBOIdType, "")
                    If .RowCount = 0 Then Exit Sub
                    ' The header editors always reflect row 0, whichever row was edited.
                    ctxtcdslpoaoperatoracflag.Text = .GetRowCellValue(0, _CdslPoaOpedeactflag)
                    ctxtcdslsetuppoaid.Text = ctxtcdslpoaid.Text
                    ctxtcdslpoagpabpaflag.Text = .GetRowCellValue(0, _CdslBpaGpabpaFlag)
                    ddpcdslpoasetupdate.Text = .GetRowCellValue(0, _CdslPoaSetupDt)
                    If Not IsDBNull(.GetRowCellValue(0, _CdslEffectiveFrom)) Then ddpcdslpoaeffectivefrom.Text = .GetRowCellValue(0, _CdslEffectiveFrom)
                    If Not IsDBNull(.GetRowCellValue(0, _PoaUptoDt)) Then ddpcdslpoaeffectiveupto.Text = .GetRowCellValue(0, _PoaUptoDt)
                    ctxtcdslpoaoremarks.Text = Convert.ToString(.GetRowCellValue(0, _CdslPoaOremarks))
                ElseIf e.PrevFocusedColumn.FieldName = _CdslBpaGpabpaFlag Then
                    ' Leaving the flag column runs the same duplicate test, since changing the
                    ' flag can make two rows collide.
                    strBpaFlag = .GetRowCellValue(.FocusedRowHandle, _CdslBpaGpabpaFlag).ToString
                    For bmrow = 0 To .RowCount - 1
                        If .GetRowCellValue(bmrow, _PoaID) Is Nothing Then Exit For
                        If IsDBNull(.GetRowCellValue(bmrow, _PoaID)) Then Exit For
                        ' Unlike the BOID branch, the focused row's POA id and BOID are re-read on
                        ' each pass. On a duplicate the master id is not set again.
                        Dim sPoaId As Integer = .GetRowCellValue(.FocusedRowHandle, _PoaID).ToString
                        entbo = .GetRowCellValue(.FocusedRowHandle, _CdslBOID).ToString
                        If CDbl(.GetRowCellValue(bmrow, _PoaID).ToString) = sPoaId Then
                            If bmrow <> .FocusedRowHandle Then
                                If .GetRowCellValue(bmrow, _CdslBOID).ToString = entbo And _
                                    .GetRowCellValue(bmrow, _CdslBpaGpabpaFlag).ToString = strBpaFlag Then
                                    Dim m = XtraMessageBox.Show("Duplicate BOID", "Ledger")
                                    Dim rc = .UpdateCurrentRow
                                    If .FocusedRowHandle < 0 Then .FocusedRowHandle = .RowCount - 1
                                    .SetRowCellValue(.FocusedRowHandle, _CdslBOID, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslPoaOpedeactflag, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslBpaGpabpaFlag, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslPoaSetupDt, "")
                                    .SetRowCellValue(.FocusedRowHandle, _CdslEffectiveFrom, "")
                                    .SetRowCellValue(.FocusedRowHandle, _PoaUptoDt, "")
                                    .SetRowCellValue(.FocusedRowHandle, _Poaiduptdt, "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ' The header flag is refreshed only when row 0 is the focused row.
                    If .FocusedRowHandle = 0 Then
                        ctxtcdslpoagpabpaflag.Text = .GetRowCellValue(0, _CdslBpaGpabpaFlag)
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = _CdslPoaOremarks Then
                    ' The header remarks are likewise refreshed only from row 0.
                    If .FocusedRowHandle = 0 Then
                        ctxtcdslpoaoremarks.Text = .GetRowCellValue(0, _CdslPoaOremarks)
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = _CdslEffectiveFrom Then
                    If .RowCount = 0 Then Exit Sub
                    ' A DBNull effective-from date leaves the header date editor unchanged.
                    If Not IsDBNull(.GetRowCellValue(0, _CdslEffectiveFrom)) Then ddpcdslpoaeffectivefrom.Text = .GetRowCellValue(0, _CdslEffectiveFrom)
                End If
            End With
        Catch ex As Exception
            ' Any failure, including a cell read that returns Nothing before ToString, ends the
            ' handler here.
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub lecdsloccupation_TextChanged(sender As Object, e As EventArgs) Handles lecdsloccupation.TextChanged
        Try
            ' Typed text takes the same path as a value picked from the list, so both reach the
            ' edit-value logic.
            lecdsloccupation_EditValueChanged(sender, e)
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
