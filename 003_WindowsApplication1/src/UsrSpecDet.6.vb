' Handles editing in the grvwcdd grid. When the user leaves end_dte, exp_dte is set by adding the
' months that scnr_m holds for the row's rc_cd. When the user leaves rc_cd or opens the spec_no
' editor, the spec_no dropdown is reloaded from the codspec_r rows keyed by the scnr_m id for that
' code. Enter on the last row adds a row, and Ctrl+D deletes the selected rows. The handlers share
' gMstrData.RepositoryItemCheckedComboBoxEdit2, so whichever of them loaded it last decides what
' spec_no offers. Option Compare Text makes every string comparison here case-insensitive, so a
' typed d or i counts as D or I.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbParameterCollection
Imports System.ServiceModel
Imports CCMService.Common

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Grid Story"
    ''' <summary>
    ''' Acts on the column focus just left, so a value typed into end_dte or rc_cd is handled once
    ''' the user moves on. Like KeyDown and ShowingEditor, it only stops below handle 0.
    ''' </summary>
    Private Sub grvwcdd_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdd.FocusedColumnChanged
        Dim strQuery As String = "", dtTmp As DataTable, strErr As String = ""

        ' Only this handler checks gMstrData.Rc_cd; while it is empty, leaving a column changes
        ' nothing.
        If gMstrData.Rc_cd = "" Then Exit Sub
        If Not gUserAllow(16) = "True" Then Exit Sub
        ' DevExpress gives negative handles to the new-item row and group rows, so those never
        ' trigger a lookup.
        If grvwcdd.FocusedRowHandle < 0 Then Exit Sub

        Try
            If e.PrevFocusedColumn.FieldName = "end_dte" Then
                ' An empty end_dte skips the lookup and leaves exp_dte as it was.
                If grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "end_dte") <> "" Then
                    Dim ddtm_sart As Date
                    Dim ddtm_end As Date
                    Dim dblNo_of_mths As Integer = 0
                    strQuery = ""
                    dtTmp = Nothing
                    ' Single quotes in the code are doubled so the literal stays closed, for
                    ' example O'X becomes O''X.
                    strQuery = "SELECT no_of_mths FROM scnr_m WHERE cd = '" & grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString.Replace("'", "''") & "'"
                    ' On Oracle the text gets a random number from Rnd appended and is then
                    ' encrypted by CommonCryptoEngine.EncryptSql. The query is logged at debug
                    ' level both before and after encryption, and the same steps repeat for each
                    ' query below.
                    If gServer = "Oracle" Then
                        ' 26/11/2020 CRS-012388 & 14/12/2020 SCR-012463
                        gRandomNo = CStr(Rnd())
                        strQuery = strQuery & "" & gRandomNo
                        Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                        Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                    End If
                    dtTmp = GetSQLResults_Mstr(strQuery, gEncr, gKey, gCheckSqlInjection(0), strErr, gServer)

                    ' If scnr_m has no row for the code, exp_dte is left untouched and the user
                    ' sees no message.
                    If dtTmp.Rows.Count > 0 Then
                        If grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString = "D" Then
                            dblNo_of_mths = dtTmp.Rows(0)("no_of_mths")
                        ElseIf grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString = "I" Then
                            dblNo_of_mths = dtTmp.Rows(0)("no_of_mths")
                        Else
                            Dim results As DialogResult = MessageBoxShow("Please set Specification No of Mths" & vbCrLf, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                            Exit Sub
                        End If

                        ' The cell text is converted to a Date with the current culture's rules.
                        ' AddMonths clamps to the end of a shorter month, so a date on the 31st
                        ' plus one month gives the last day of the next month.
                        ddtm_sart = grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "end_dte").ToString
                        ddtm_end = ddtm_sart.AddMonths(dblNo_of_mths).ToString
                        ' exp_dte is written back as a dd/MM/yyyy string, not as a Date value.
                        grvwcdd.SetRowCellValue(grvwcdd.FocusedRowHandle, "exp_dte", ddtm_end.ToString("dd/MM/yyyy"))
                    End If

                End If

            ElseIf e.PrevFocusedColumn.FieldName = "rc_cd" Then
                If grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd") <> "" Then

                    strQuery = ""
                    dtTmp = Nothing
                    Dim strFormats As String = ""

                    strQuery = "SELECT id FROM scnr_m WHERE cd = '" & grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString.Replace("'", "''") & "'"
                    If gServer = "Oracle" Then
                        ' 26/11/2020 CRS-012388 & 14/12/2020 SCR-012463
                        gRandomNo = CStr(Rnd())
                        strQuery = strQuery & "" & gRandomNo
                        Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                        Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                    End If
                    dtTmp = GetSQLResults_Mstr(strQuery, gEncr, gKey, gCheckSqlInjection(0), strErr, gServer)

                    ' With no scnr_m row, the dropdown is emptied so spec_no shows no choices from
                    ' an earlier code.
                    If dtTmp.Rows.Count = 0 Then
                        gMstrData.RepositoryItemCheckedComboBoxEdit2.DataSource = Nothing
                        MessageBoxShow("Please set Specification No of Mths" & vbCrLf, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        Exit Sub
                    End If
                    If grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString = "D" Then
                        strFormats = dtTmp.Rows(0)("id")
                    ElseIf grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString = "I" Then
                        strFormats = dtTmp.Rows(0)("id")
                    Else
                        MessageBoxShow("Please set Specification No of Mths" & vbCrLf, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        Exit Sub
                    End If

                    ' The id is escaped here because it is pasted into the codspec_r query below.
                    strFormats = strFormats.Replace("'", "''")
                    strQuery = ""
                    dtTmp = Nothing
                    ' Clearing the source first makes the Is Nothing test below always true, so
                    ' the list is reloaded for this row's code every time.
                    gMstrData.RepositoryItemCheckedComboBoxEdit2.DataSource = Nothing
                    With gMstrData.RepositoryItemCheckedComboBoxEdit2
                        If .DataSource Is Nothing Then
                            strQuery = "SELECT sel_ind, rev_seq, spec_no, eff_dte, exp_dte, confidentiality, rem_text, filler_1, filler_3, filler_4, cre_user, cre_date, maint_user, maint_date FROM codspec_r WHERE rc_cd = '" & strFormats & "'"
                            If gServer = "Oracle" Then
                                gRandomNo = CStr(Rnd())
                                strQuery = strQuery & "" & gRandomNo
                                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                            End If
                            ' This query goes through GetSQLResults, not GetSQLResults_Mstr, so
                            ' none of the gEncr, gKey or injection-check arguments are passed.
                            .DataSource = GetSQLResults(strQuery, gServer)
                            ' Display and value are both spec_no, so the checked items are stored
                            ' in the cell as spec numbers.
                            .DisplayMember = "spec_no"
                            .ValueMember = "spec_no"
                            .ShowPopupShadow = False
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                        End If
                    End With
                    ' The repository item is shared, so attaching it sets the spec_no editor for
                    ' every row of the column, not just this one.
                    grvwcdd.Columns("spec_no").ColumnEdit = gMstrData.RepositoryItemCheckedComboBoxEdit2
                End If
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed, so a failed lookup just leaves the row as it
            ' was.
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' KeyData includes modifier keys, so only an unmodified Enter or Ctrl+D matches; D alone or
    ''' Shift+D do nothing.
    ''' </summary>
    Private Sub grvwcdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwcdd.KeyDown
        ' 26/8/2021 CRS-014039
        If Not gUserAllow(16) = "True" Then Exit Sub
        If grvwcdd.FocusedRowHandle < 0 Then Exit Sub
        Try
            ' The row count is turned into a string and back into a number before 1 is taken off.
            ' With 5 rows, Enter adds a row only when handle 4 is focused.
            If e.KeyData = (Keys.Enter) And grvwcdd.FocusedRowHandle = grvwcdd.RowCount.ToString - 1 Then
                grvwcdd.AddNewRow()
            ElseIf e.KeyData = (Keys.Control Or Keys.D) Then
                ' Deletes every selected row, not only the focused one.
                grvwcdd.DeleteSelectedRows()
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the spec_no list just before its editor opens, so the dropdown matches the focused
    ''' row even if focus never left rc_cd. Unlike FocusedColumnChanged, it ignores gMstrData.Rc_cd,
    ''' and a missing scnr_m row clears the list without a message. e.Cancel is never set, so the
    ''' editor still opens when the list is empty.
    ''' </summary>
    Private Sub grvwcdd_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwcdd.ShowingEditor
        Dim strQuery As String = "", dtTmp As DataTable, strErr As String = ""
        Try
            ' 26/8/2021 CRS-014039
            If Not gUserAllow(16) = "True" Then Exit Sub
            If grvwcdd.FocusedRowHandle < 0 Then Exit Sub

            ' Only the spec_no column needs a list, so editors for other columns open with no
            ' query.
            If grvwcdd.FocusedColumn.FieldName = "spec_no" Then
                strQuery = ""
                dtTmp = Nothing
                Dim rc_cd As String = ""

                strQuery = "SELECT id FROM scnr_m WHERE cd = '" & grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString.Replace("'", "''") & "'"
                If gServer = "Oracle" Then
                    ' 26/11/2020 CRS-012388 & 14/12/2020 SCR-012463
                    gRandomNo = CStr(Rnd())
                    strQuery = strQuery & "" & gRandomNo
                    Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                    Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                End If
                dtTmp = GetSQLResults_Mstr(strQuery, gEncr, gKey, gCheckSqlInjection(0), strErr, gServer)

                If dtTmp.Rows.Count = 0 Then
                    gMstrData.RepositoryItemCheckedComboBoxEdit2.DataSource = Nothing
                    Exit Sub
                End If
                ' As in FocusedColumnChanged, only D or I (in either case) go on to load
                ' specifications.
                If grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString = "D" Then
                    rc_cd = dtTmp.Rows(0)("id")
                ElseIf grvwcdd.GetRowCellValue(grvwcdd.FocusedRowHandle, "rc_cd").ToString = "I" Then
                    rc_cd = dtTmp.Rows(0)("id")
                Else
                    Dim results As DialogResult = MessageBoxShow("Please set Specification No of Mths" & vbCrLf, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Exit Sub
                End If

                ' 26/11/2020 CRS-012388 & 14/12/2020 SCR-012463
                strQuery = ""
                dtTmp = Nothing
                gMstrData.RepositoryItemCheckedComboBoxEdit2.DataSource = Nothing
                With gMstrData.RepositoryItemCheckedComboBoxEdit2
                    ' The list is cleared above, so it is always loaded here for this row's
                    ' code.
                    If .DataSource Is Nothing Then
                        strQuery = "SELECT sel_ind, rev_seq, spec_no, eff_dte, exp_dte, confidentiality, rem_text, filler_1, filler_3, filler_4, cre_user, cre_date, maint_user, maint_date FROM codspec_r WHERE rc_cd = '" & rc_cd.Replace("'", "''") & "'"
                        If gServer = "Oracle" Then
                            gRandomNo = CStr(Rnd())
                            strQuery = strQuery & "" & gRandomNo
                            Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                            Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                        End If
                        .DataSource = GetSQLResults(strQuery, gServer)
                        .DisplayMember = "spec_no"
                        .ValueMember = "spec_no"
                        .ShowPopupShadow = False
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End If
                End With
                ' Attached again in case focus reached spec_no without going through rc_cd.
                grvwcdd.Columns("spec_no").ColumnEdit = gMstrData.RepositoryItemCheckedComboBoxEdit2

            End If

        Catch ex As Exception
            ' A failure is logged, and the editor still opens with whatever list was last
            ' attached.
            ErrorLog(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
