' Keeps the bank-detail grid in an account-details user control in step with other parts of the
' form as the user edits. The value-change handler rewrites one row's status-style column when a
' flag column changes. The focus-change handler runs when the user leaves a cell: it validates
' that cell, and can offer to copy its bank values into the CDSL or NSDL detail controls held by
' ogen. It can also reject a row whose pair of key values matches another row's. Both handlers do
' nothing while ogen.gblFromPage is empty, and both pass any exception to CatchDetails. Option
' Compare Text makes every = and <> string comparison in the file case-insensitive, including the
' lookup checks against garrLookupRefNo(16).
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Variable Declaration"

#End Region

#Region "	Grid Events	"

    ''' <summary>
    ''' Handles only edits to the column named by ReturnRS(1130443), and only on rows other than the
    ''' first.
    ''' </summary>
    Private Sub grVwldbankdetails_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldbankdetails.CellValueChanged
        Try
            If ogen.gblFromPage = "" Then Exit Sub
            ' Row handle 0 is the first data row, so a change there never alters the row's values.
            If e.RowHandle = 0 Then Exit Sub
            If e.Column.FieldName = ReturnRS(1130443) Then
                ' A new value of 1 marks the row. A second grid, grVwdpdetails, is updated only
                ' when gblFromPage matches the specific page value.
                If e.Value = 1 Then
                    grVwldbankdetails.SetRowCellValue(e.RowHandle, ReturnRS(1539214), ReturnRS(68899))

                    If ogen.gblFromPage = ReturnRS(135876) Then
                        grVwdpdetails.SetRowCellValue(grVwdpdetails.FocusedRowHandle, ReturnRS(1542877), ReturnRS(2193))
                    End If
                Else
                    ' Any other value undoes the marking, but only if the column still holds the
                    ' value set above. The replacement depends on whether the ReturnRS(1539296)
                    ' cell is blank: blank gives ReturnRS(135876), anything else gives
                    ' ReturnRS(149407).
                    If grVwldbankdetails.GetRowCellValue(e.RowHandle, ReturnRS(1539214)) = ReturnRS(68899) Then
                        If grVwldbankdetails.GetRowCellValue(e.RowHandle, ReturnRS(1539296)).ToString.Trim = "" Then
                            grVwldbankdetails.SetRowCellValue(e.RowHandle, ReturnRS(1539214), ReturnRS(135876))
                        Else
                            grVwldbankdetails.SetRowCellValue(e.RowHandle, ReturnRS(1539214), ReturnRS(149407))
                        End If
                    End If
                End If
            End If
            If ogen.gblFromPage = "" Then Exit Sub
        Catch ex As Exception
            ' Cell values already set before the exception stay in place; the handler only reports
            ' the error and returns.
            CatchDetails(ex, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fires after focus moves, so e.PrevFocusedColumn is the cell the user just finished editing.
    ''' The focused row is the one being checked.
    ''' </summary>
    Private Sub grVwldbankdetails_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwldbankdetails.FocusedColumnChanged
        Dim lnRow As Integer = 0
        Dim lblnError As Boolean
        Dim lsMessage, lsAction As String
        Dim lnDupCount As Integer
        Dim lncount As Integer
        Try
            If ogen.gblFromPage = "" Then Exit Sub
            ' A negative handle means no ordinary data row has focus, so no row values are read.
            If grVwldbankdetails.FocusedRowHandle < 0 Then Exit Sub
            If garrLookupRefNo(16) = ReturnRS(1186813) Then grVwdpdetails.Columns(ReturnRs(1127259)).OptionsColumn.AllowEdit = False

            ' Validates the cell just left before any copying or duplicate check below uses its
            ' value.
            validategrid(grVwldbankdetails, e.PrevFocusedColumn, grVwldbankdetails.FocusedRowHandle, lblnError)
            ' This branch applies only to two lookup values combined with entity ids 3, 5 or 7.
            ' All other cases take the Else branch.
            If (garrLookupRefNo(16) = ReturnRS(1389160) Or garrLookupRefNo(16) = ReturnRS(1671604)) And (GIBSEntityId = 3 Or GIBSEntityId = 5 Or GIBSEntityId = 7) Then
                lnRow = grVwldbankdetails.FocusedRowHandle
                If Not IsDBNull(grVwldbankdetails.GetRowCellValue(lnRow, ReturnRs(1437779))) Then
                    If e.PrevFocusedColumn.FieldName = ReturnRS(1437633) Then
                        If grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim <> "" Then
                            ' The user is prompted only when the row's value differs from the one
                            ' already in the CDSL text box. Equal values are skipped silently.
                            If ogen.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text.Trim <> grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim Then
                                If XtraMessageBox.Show(ReturnRs(1669580), ReturnRS(1667318), MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                    If garrLookupRefNo(16) = ReturnRS(1671604) Then
                                        ' Entity id 3 updates the CDSL control, 5 updates the NSDL
                                        ' control, and 7 updates both.
                                        If GIBSEntityId = 3 Then
                                            ogen.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim
                                        ElseIf GIBSEntityId = 5 Then
                                            ogen.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim
                                        ElseIf GIBSEntityId = 7 Then
                                            ogen.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim
                                            ogen.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim
                                        End If
                                    Else
                                        ' The three values are copied before ValidateEntry runs.
                                        ' If it returns False, the handler exits with the copied
                                        ' text still in the boxes.
                                        ogen.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437633)).ToString.Trim
                                        ogen.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538407)).ToString.Trim
                                        ogen.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538955)).ToString.Trim
                                        If Not ogen.ValidateEntry(ReturnRs(1669657), ogen.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text.Trim, ReturnRS(1401086), "", "") Then Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = ReturnRS(1530215) Then
                        If garrLookupRefNo(16) = ReturnRS(1389142) Then
                            ' ToUpper is applied here even though Option Compare Text already
                            ' ignores case in this comparison.
                            If grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, ReturnRS(1530215)).ToString.ToUpper.Trim = ReturnRs(1647760) Then
                                grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, ReturnRS(1539442), ReturnRS(1668618))
                            End If
                        End If
                    End If
                End If
            Else
                ' These checks read the row that has focus.
                lnRow = grVwldbankdetails.FocusedRowHandle
                If Not IsDBNull(grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437779))) Then
                    ' Leaving the ReturnRS(1538955) column offers to copy that value and the
                    ' ReturnRS(1539773) value into the CDSL controls, once the user answers Yes.
                    If e.PrevFocusedColumn.FieldName = ReturnRS(1538955) Then
                        If grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538955)).ToString.Trim <> "" Then
                            If XtraMessageBox.Show(ReturnRS(1671613), ReturnRS(1667318), MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                ogen.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538955)).ToString.Trim
                                ogen.loUsrCDSLDetails.ctxtcdslupiid.Text = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1539773)).ToString.Trim
                            End If
                        End If
                    End If
                End If
                ' The duplicate check below runs only for one lookup value, and only when the
                ' ReturnRS(1538407) cell is not DBNull.
                If Not IsDBNull(grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538407))) And garrLookupRefNo(16) = ReturnRS(970840) Then
                    If e.PrevFocusedColumn.FieldName = ReturnRS(1538407) Then
                        If grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538407)).ToString.Trim <> "" Then
                            ' The count includes the focused row itself, so reaching 2 means some
                            ' other row has the same pair. Example: rows 0 and 2 match and row 2
                            ' has focus. Row 0 makes the count 1 and row 2 makes it 2, so the
                            ' message shows and row 2's two cells are cleared. lnDupCount starts
                            ' at 0 on every call.
                            For lncount = 0 To grVwldbankdetails.RowCount - 1
                                If grVwldbankdetails.GetRowCellValue(lncount, ReturnRS(1437779)).ToString.Trim = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437779)).ToString.Trim And grVwldbankdetails.GetRowCellValue(lncount, ReturnRS(1538407)).ToString.Trim = grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538407)).ToString.Trim Then
                                    lnDupCount = lnDupCount + 1
                                End If
                                If lnDupCount >= 2 Then
                                    XtraMessageBox.Show(ReturnRS(1671690) _
                                                        & grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437779)).ToString.Trim _
                                                        & ReturnRS(1671765) _
                                                        & grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1538407)).ToString.Trim() & "", ReturnRS(1671820))

                                    ' Clearing both cells stops the duplicate pair from being
                                    ' kept, and Exit Sub skips the remaining checks.
                                    grVwldbankdetails.SetRowCellValue(lnRow, ReturnRS(1437779), "")
                                    grVwldbankdetails.SetRowCellValue(lnRow, ReturnRS(1538407), "")
                                    Exit Sub
                                End If
                            Next
                        End If
                    End If
                End If
            End If
            ' Both branches above set lnRow to the focused row, so this check reads the same row
            ' whichever branch ran.
            If Not IsDBNull(grVwldbankdetails.GetRowCellValue(lnRow, ReturnRS(1437779))) Then
                If e.PrevFocusedColumn.FieldName = ReturnRS(1539773) Then
                    ' Only the first row's ReturnRS(1539773) value is copied into ctxtcdslupiid,
                    ' and only when it is not blank. Leaving that column on any other row changes
                    ' nothing here.
                    If lnRow = 0 Then
                        If grVwldbankdetails.GetRowCellValue(0, ReturnRS(1539773)).ToString.Trim <> "" Then
                            ogen.loUsrCDSLDetails.ctxtcdslupiid.Text = grVwldbankdetails.GetRowCellValue(0, ReturnRS(1539773)).ToString.Trim
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchDetails(ex, Nothing)
            Exit Sub
        End Try
    End Sub

#End Region

End Class
