' Reacts when focus leaves a column of the grVwUTISAdetails grid, using the value just entered in
' that column to unlock or relock dependent columns and to fill derived cells in the focused row.
' The branch is picked by e.PrevFocusedColumn.FieldName, so a column's follow-up runs only when
' the user moves off that column. The col_marrydate branch reads a month count for the profile in
' ccboProfile to compute col_notified_dates. The col_sector branch reloads the shared
' gfrmUsrMaint.repEmployerLookUp editor with a sector filter. Text compare mode makes every string
' equality below case-insensitive, including the literal "SWASTA" test.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid

Imports CCMService
Imports CCMService.Common

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Every edit targets the row at FocusedRowHandle. Any exception is caught at the end and shown
    ''' by ShowErrMsg, so it does not escape into the grid's event.
    ''' </summary>
    Private Sub grVwUTISAdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwUTISAdetails.FocusedColumnChanged
        Dim lnRowVisibleIndex As Integer = 0
        Dim lcErrMsg As String = Nothing
        Try
            ' Guards every branch: no column is unlocked and no query runs while
            ' gfrmUsrMaint.UserId is empty.
            If gfrmUsrMaint.UserId = "" Then Exit Sub
            Dim loPasanganCol As GridView = grVwUTISAdetails
            ' Negative handles belong to group rows or the new-item row, which have no data row to
            ' read or write here.
            If grVwUTISAdetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' Holds the focused row handle, not a visible index. The col_sector branch later reads
            ' col_landoff through this value.
            lnRowVisibleIndex = loPasanganCol.FocusedRowHandle
            ' A DBNull in col_nmrkn skips every branch below, including those keyed on other
            ' columns.
            If Not IsDBNull(loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_nmrkn)) Then
                ' Leaving col_nmrkn: when its trimmed value equals cINDCODENM_Pasangan, the detail
                ' columns are unlocked and three cells are prefilled.
                If e.PrevFocusedColumn.FieldName = cFieldNamesTabPasangan.col_nmrkn Then
                    If loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_nmrkn).ToString.Trim = cINDCODENM_Pasangan Then
                        ' col_fnmp is unlocked only when the form tag is cFORM2. The other columns
                        ' in this block are unlocked for either form.
                        If gcFormTag = cFORM2 Then loPasanganCol.Columns(cFieldNamesTabPasangan.col_fnmp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_marrydate).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_sector).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_indcode).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_sectornm).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_place_of_birth_p).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_pwrkid).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_citizenshipp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_nat).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_dob).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_empiddp).OptionsColumn.ReadOnly = False

                        ' Copies the trimmed employee code from ctxtEmployeeCode into the row. The
                        ' column is unlocked on the line above.
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_empiddp, Me.ctxtEmployeeCode.Text.ToString.Trim)

                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_empnmdp).OptionsColumn.ReadOnly = False
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_empnmdp, Me.ctxtEmployeeName.Text.ToString.Trim)

                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_otheridp).OptionsColumn.ReadOnly = False
                        ' col_otheridp is preset to cID_TYPE_MILITARY, while col_otheridnop and
                        ' col_id_no1p are only unlocked for the user to complete.
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_otheridp, cID_TYPE_MILITARY)

                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_otheridnop).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_id_no1p).OptionsColumn.ReadOnly = False

                    End If

                ElseIf e.PrevFocusedColumn.FieldName = cFieldNamesTabPasangan.col_pwrkid Then
                    ' Leaving col_pwrkid: a cPWRKID_Working value unlocks the work columns. Any
                    ' other value, including DBNull (whose ToString is empty), clears them and
                    ' relocks three of them.
                    If loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_pwrkid).ToString.Trim = cPWRKID_Working Then
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_pwrkp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_wrknp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_labour_place_of_work).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_tel_no).OptionsColumn.ReadOnly = False
                        ' col_tel_no is filled from the AccessibleDescription of the mobile number
                        ' editor on gfrmUsrMaint.loUsrGenInfo, not from that editor's Text.
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_tel_no, gfrmUsrMaint.loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim)
                    Else
                        ' col_statuslf and col_labour_place_of_work go back to TMP_Default and
                        ' col_wrknp to an empty string. col_tel_no is neither cleared nor relocked
                        ' on this path.
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_statuslf, TMP_Default)
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_wrknp, "")
                        loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_labour_place_of_work, TMP_Default)
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_pwrkp).OptionsColumn.ReadOnly = True
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_wrknp).OptionsColumn.ReadOnly = True
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_labour_place_of_work).OptionsColumn.ReadOnly = True

                    End If

                ElseIf e.PrevFocusedColumn.FieldName = cFieldNamesTabPasangan.col_indcode Then
                    ' Leaving col_indcode with the cINDCODENM_Pasangan value unlocks a set that
                    ' overlaps the col_nmrkn branch and adds col_tel_no. No cells are prefilled
                    ' here.
                    If loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_indcode).ToString.Trim = cINDCODENM_Pasangan Then
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_sectornm).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_place_of_birth_p).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_pwrkid).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_citizenshipp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_nat).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_dob).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_empiddp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_empnmdp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_otheridp).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_otheridnop).OptionsColumn.ReadOnly = False
                        loPasanganCol.Columns(cFieldNamesTabPasangan.col_tel_no).OptionsColumn.ReadOnly = False
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = cFieldNamesTabPasangan.col_marrydate Then
                    ' An empty marriage date shows cMsgErrNullMarryDate and puts focus back on
                    ' col_marrydate. Setting FocusedColumn raises this event again, so the branch
                    ' for the column just entered runs on that re-entry.
                    If loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_marrydate).ToString.Trim = "" Then
                        Dim loXtraMessageBox As DialogResult = XtraMessageBox.Show(cMsgErrNullMarryDate, cTitleErrInput)
                        loPasanganCol.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                    ' A date of today or later shows cErrMesSpecMarriageDate and stops without
                    ' moving focus back, so col_notified_dates is not recomputed. CDate on text
                    ' that is not a date throws and ends in the Catch.
                    If Not CDate(loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_marrydate)) < Now.Date Then
                        Dim loXtraMessageBox As DialogResult = XtraMessageBox.Show(cErrMesSpecMarriageDate, cMsgInvalid)
                        Exit Sub
                    End If
                    Dim lcSql As String = ""
                    Dim ldtDatas As DataTable
                    ' This test always passes here, because an empty date has already returned
                    ' above.
                    If loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_marrydate).ToString.Trim <> "" Then
                        Dim leDateMarriage As Date
                        Dim leDate2beAdded As Date
                        Dim lnMonthsAdding As Integer = 0
                        lcSql = ""
                        ldtDatas = Nothing
                        ' The profile name is appended after SELECT_STATEMENT with single quotes
                        ' doubled, so a quote in the name stays inside the SQL string literal.
                        lcSql = SELECT_STATEMENT & ccboProfile.Text.ToString.Trim.Replace("'", "''") & " "
                        If gcCRUDMode = MODEREAD Then
                            ' In MODEREAD mode a random nonce from Rnd is stored in the shared
                            ' gcNonce and appended to the query. The text is then logged and
                            ' encrypted with cSqlCryptoMode. Other modes send plain text.
                            gcNonce = CStr(Rnd())
                            lcSql = lcSql & " and Nonce=" & gcNonce
                            Logger.WriteLog(LogCategory.Debug, "Contraint on definition by user: " & lcSql)
                            lcSql = CommonCryptoEngine.EncryptSql(lcSql, cSqlCryptoMode)
                            Logger.WriteLog(LogCategory.Debug, "Encrypted Sql to check rule of definition set by user:" & lcSql)
                        End If
                        ' When no row comes back, col_notified_dates is left as it was.
                        ldtDatas = modDataAccess.GetResultsTableWithGRPID(lcSql, gpCrudModeValue, gcUserPoolID, gnGroupId(0), lcErrMsg, gcCRUDMode)
                        If ldtDatas.Rows.Count > 0 Then
                            ' Only the first row is read. A blank cColNotifyMonths leaves the
                            ' count at 0, which is handled like an explicit 0: the profile name is
                            ' reported and nothing is set.
                            If ldtDatas.Rows(0)(cColNotifyMonths).ToString.Trim <> "" Then lnMonthsAdding = CInt(ldtDatas.Rows(0)(cColNotifyMonths))
                            If lnMonthsAdding = 0 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show(cSpecMarriageMthsMsg1 & ccboProfile.Text.ToString.Trim & cSpecMarriageMthsMsg2)
                                Exit Sub
                            End If
                            leDateMarriage = CType(loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_marrydate).ToString, Date)
                            ' Example: a 15 March marriage with 6 months gives 15 September,
                            ' stored as text in cCCM_FormatDateMY. AddMonths clamps to month end,
                            ' so 31 August plus 6 months gives the last day of February.
                            leDate2beAdded = CType(leDateMarriage.AddMonths(lnMonthsAdding).ToString, Date)
                            loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_notified_dates, leDate2beAdded.ToString(cCCM_FormatDateMY))
                        End If

                    End If

                ElseIf e.PrevFocusedColumn.FieldName = cFieldNamesTabPasangan.col_sector Then
                    ' Leaving col_sector: the trimmed sector is copied into col_sectornm before
                    ' any lookup work.
                    loPasanganCol.SetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sectornm, loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim)
                    ' The employer lookup is rebuilt only when lblnDetailNavManagementOK is set
                    ' and the form tag is cFORM2. Otherwise only the copy above happens.
                    If lblnDetailNavManagementOK And gcFormTag = cFORM2 Then
                        Dim lcSql As String = ""
                        Dim lcSqlWhere As String = ""

                        ' Selects the WHERE prefix by sector value. Each case appends the row's
                        ' col_landoff value with quotes doubled and closes the literal with a
                        ' quote. The second case compares against MODEREAD, the constant also used
                        ' for the CRUD mode. Unmatched values fall back to cSqlWhereSectorOther.
                        If loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = "SWASTA" Then
                            lcSqlWhere = cSqlWhereSector1 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        ElseIf loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = MODEREAD Then
                            lcSqlWhere = cSqlWhereSector2 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        ElseIf loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = cWorkSector3 Then
                            lcSqlWhere = cSqlWhereSector3 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        ElseIf loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = cWorkSector4 Then
                            lcSqlWhere = cSqlWhereSector4 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        ElseIf loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = cWorkSector5 Then
                            lcSqlWhere = cSqlWhereSector5 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        ElseIf loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = cWorkSector6 Then
                            lcSqlWhere = cSqlWhereSector6 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        ElseIf loPasanganCol.GetRowCellValue(loPasanganCol.FocusedRowHandle, cFieldNamesTabPasangan.col_sector).ToString.Trim = cWorkSector7 Then
                            lcSqlWhere = cSqlWhereSector7 & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        Else
                            lcSqlWhere = cSqlWhereSectorOther & loPasanganCol.GetRowCellValue(lnRowVisibleIndex, cFieldNamesTabLaf.col_landoff).ToString.Trim.Replace("'", "''") & "'"
                        End If

                        ' Clearing the data source first makes the Nothing check below always
                        ' pass, so the list is requeried on every qualifying exit from col_sector.
                        gfrmUsrMaint.repEmployerLookUp.DataSource = Nothing
                        With gfrmUsrMaint.repEmployerLookUp
                            If .DataSource Is Nothing Then
                                ' lcSql starts empty, so the query becomes TMP_Default, then
                                ' SECTOR_LOOKUP_SELECT_STATEMENT, then the sector filter.
                                lcSql += TMP_Default
                                lcSql = lcSql & SECTOR_LOOKUP_SELECT_STATEMENT & lcSqlWhere
                                ' Uses the same nonce, logging and encryption step as the
                                ' marriage-date query and overwrites gcNonce again.
                                If gcCRUDMode = MODEREAD Then
                                    gcNonce = CStr(Rnd())
                                    lcSql = lcSql & " and Nonce=" & gcNonce
                                    Logger.WriteLog(LogCategory.Debug, "Contraint on definition by user: " & lcSql)
                                    lcSql = CommonCryptoEngine.EncryptSql(lcSql, cSqlCryptoMode)
                                    Logger.WriteLog(LogCategory.Debug, "Encrypted Sql to check rule of definition set by user:" & lcSql)
                                End If
                                .DataSource = GetLookupDataTable(lcSql, gcCRUDMode)
                                ' Display and value both use col_employernm, so the cell stores
                                ' the employer name itself rather than a key.
                                .DisplayMember = cFieldNamesTabPasangan.col_employernm
                                .ValueMember = cFieldNamesTabPasangan.col_employernm
                                .ShowPopupShadow = False
                                ' HideTextEditor makes the editor pick-only: the user chooses from
                                ' the list and cannot type free text.
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End If
                        End With
                        ' The shared repository item from gfrmUsrMaint is attached to
                        ' col_employernm and the column is unlocked, so the newly filtered list is
                        ' what the user sees next.
                        grVwUTISAdetails.Columns(cFieldNamesTabPasangan.col_employernm).ColumnEdit = gfrmUsrMaint.repEmployerLookUp
                        grVwUTISAdetails.Columns(cFieldNamesTabPasangan.col_employernm).OptionsColumn.ReadOnly = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors from conversions, queries or missing columns are reported here. Cell values
            ' and column locks changed before the error stay as they are.
            ShowErrMsg(ex, Nothing)
        End Try
    End Sub

End Class
