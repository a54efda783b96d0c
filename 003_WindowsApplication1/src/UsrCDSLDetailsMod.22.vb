' Looks up and validates clearing member IDs entered in the grid grvwcdslexchCMID, and fills in
' the name column that goes with each ID. When focus leaves the cdslexchCMID or cdslCmid column,
' the focus handler queries CMBDETAILS through objSchema.GetRecord, then either writes the
' matching name or clears the entry and returns focus to it. Pressing F2 in either ID editor opens
' frmCommonSearch with a query and copies the chosen ID and name into the focused row. The
' handlers share the focused row handle, the global Usergroup, gRndNum and gSearchResult. Option
' Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs the CM ID lookups in the focus handler; if it is Nothing when GetRecord is called, the
    ''' exception goes to HandleError.
    ''' </summary>
    Dim objSchema As clsValidate

    ''' <summary>
    ''' Fires after focus has moved, so e.PrevFocusedColumn is the cell the user just finished
    ''' editing, and that cell is the one checked.
    ''' </summary>
    Private Sub grvwcdslexchCMID_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslexchCMID.FocusedColumnChanged
        Try
            Dim sqlstring As String = ""
            Dim strcdslexch As String = ""

            ' Negative row handles are skipped, so only real data rows are looked up.
            If grvwcdslexchCMID.FocusedRowHandle >= 0 Then
                If e.PrevFocusedColumn.FieldName = "cdslexchCMID" Then
                    If Not grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchCMID").ToString.Trim = "" Then
                        sqlstring = ""
                        sqlstring = sqlstring & "Select * From CMBDETAILS"
                        ' Single quotes are doubled, so an ID typed as O'K is sent as 'O''K'.
                        sqlstring = sqlstring & "/nwhere CmCmid ='" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchCMID").ToString.Trim.Replace("'", "''") & "'"
                        ' For the matching user group, a random "and 1=" clause is added to the
                        ' query, which is then logged and passed through EncryptSql before the
                        ' lookup.
                        If Usergroup = "##ADMINGROUP##" Then
                            gRndNum = Rnd()
                            sqlstring = sqlstring & " and 1=" & gRndNum
                            Logger.WriteLog(LogCategory.Debug, "SQL " + sqlstring)
                            sqlstring = CommonCryptoEngine.EncryptSql(sqlstring, "<encryption-key>")
                            Logger.WriteLog(LogCategory.Debug, "SQL " + sqlstring)
                        End If
                        ' An empty result counts as no match; any other result is taken as the
                        ' name for this ID.
                        strcdslexch = objSchema.GetRecord(sqlstring, CInt(Usergroup))
                        ' On no match the ID is cleared and focus is put back on the column just
                        ' left, so the user stays on the bad cell; Exit Sub skips the name update.
                        If strcdslexch = "" Then
                            XtraMessageBox.Show("Incorrect CM ID", "REDWOOD")
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchCMID", "")
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchncmname", 0)
                            grvwcdslexchCMID.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        Else
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchncmname", strcdslexch)
                        End If
                    Else
                        ' A blank ID resets the name column to 0, whereas the cdslCmid branch
                        ' resets its name to an empty string.
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchncmname", 0)
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "cdslCmid" Then
                    ' This branch also filters on the row's cdslexchDPID, so the ID must match
                    ' together with that DP ID.
                    If Not grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslCmid").ToString.Trim = "" Then
                        sqlstring = ""
                        sqlstring = sqlstring & "Select * From CMBDETAILS"
                        sqlstring = sqlstring & "/nwhere CmCmid ='" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslCmid").ToString.Trim.Replace("'", "''") & "'"
                        sqlstring = sqlstring & "/nand CmDpId ='" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchDPID").ToString.Trim.Replace("'", "''") & "'"
                        If Usergroup = "##ADMINGROUP##" Then
                            gRndNum = Rnd()
                            sqlstring = sqlstring & " and 1=" & gRndNum
                            Logger.WriteLog(LogCategory.Debug, "SQL " + sqlstring)
                            sqlstring = CommonCryptoEngine.EncryptSql(sqlstring, "<encryption-key>")
                            Logger.WriteLog(LogCategory.Debug, "SQL " + sqlstring)
                        End If
                        strcdslexch = objSchema.GetRecord(sqlstring, CInt(Usergroup))
                        If strcdslexch = "" Then
                            Dim dl As DialogResult = XtraMessageBox.Show("Incorrect CM ID/nOr CM ID/nAnd DP ID Combination", "REDWOOD")
                            ' strcdslexch is empty at this point, so this clears cdslCmid.
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslCmid", strcdslexch)
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslcmname", "")
                            grvwcdslexchCMID.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        Else
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslcmname", strcdslexch)
                        End If
                    Else
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslcmname", "")
                    End If
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row when Enter is pressed on the last row; for example, with RowCount 5 and focused
    ''' handle 4, 5 - 1 = 4 and a row is appended.
    ''' </summary>
    Private Sub grvcdslexch_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcdslexchCMID.KeyDown
        If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
        Try
            ' RowCount.ToString is turned back into a number by the subtraction.
            If e.KeyData = Keys.Enter And grvwcdslexchCMID.FocusedRowHandle = grvwcdslexchCMID.RowCount.ToString - 1 Then
                grvwcdslexchCMID.AddNewRow()
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens a search over active CDSLEXCHANGE records; nothing happens unless
    ''' gCustInfo.CmCmmbId is non-empty.
    ''' </summary>
    Private Sub repoctxtcdslexch_KeyDown(sender As Object, e As KeyEventArgs) Handles repoctxtcdslexch.KeyDown
        If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
        Dim frm As frmCommonSearch = Nothing
        Try

            If gCustInfo.CmCmmbId = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                Using frm1 As New frmCommonSearch
                Dim s As String = ""
                s = s & "select gen1.cexccode as CMID,gen1.CEXCNAME as NAME  "
                s = s & " from CDSLEXCHANGE gen1"
                s = s & " where gen1.recactflg ='Y' "
                ' Here the group is compared numerically with 1; when it matches, the query gets
                ' the random clause and is encrypted.
                If Usergroup = 1 Then
                    gRndNum = Rnd()
                    s = s & " and 1=" & gRndNum
                    Logger.WriteLog(LogCategory.Debug, "SQL " + s)
                    s = CommonCryptoEngine.EncryptSql(s, "<encryption-key>")
                End If
                With frm1
                    ' gSearchResult is reset before the dialog opens.
                    gSearchResult = ""
                    .pcSearchFormCap = "CDSL Exch. CMID Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "CMID,NAME"
                    .SearchSQL = s
                    Dim filteredct1 As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = ""
                    Dim sd As DialogResult = .ShowDialog
                    ' A blank ResultList means nothing was chosen, so the row is left as it was.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    Dim customerstring() As String
                    ' The returned string is split on "/t" into parts in SearchFiledsList order:
                    ' "C1/tABC" gives ID "C1" at index 0 and name "ABC" at index 1.
                    customerstring = Split(frm1.pcSearchRetString, "/t")
                    grvwcdslexchCMID.GetRowCellValue(0, "cdslexchCMID")
                    grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchncmname", customerstring(1))
                    grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchCMID", customerstring(0))

                End With
                End Using
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the exchange search, but lists only active CMBDETAILS rows whose trimmed
    ''' CMBROKERCODE equals the row's cdslexchDPID and whose cmlacktdmat is 'NA', sorted by NAME.
    ''' </summary>
    Private Sub repoctxtcdslCMID_KeyDown(sender As Object, e As KeyEventArgs) Handles repoctxtcdslCMID.KeyDown
        If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
        Dim frm As frmCommonSearch = Nothing
        Try
            If gCustInfo.CmCmmbId = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                Using frm1 As New frmCommonSearch
                Dim s As String = ""
                s = s & "select gen1.CMCMID as CMID,gen1.CMFNAME as NAME "
                s = s & " from CMBDETAILS gen1 where gen1.recactflg ='Y' "
                s = s & "/nand gen1.cmlacktdmat='NA' and trim(gen1.CMBROKERCODE)='" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslexchDPID").ToString.Trim.Replace("'", "''") & "'"
                If Usergroup = "##ADMINGROUP##" Then
                    gRndNum = Rnd()
                    s = s & " and 1=" & gRndNum
                    Logger.WriteLog(LogCategory.Debug, "SQL " + s)
                    s = CommonCryptoEngine.EncryptSql(s, "<encryption-key>")
                    Logger.WriteLog(LogCategory.Debug, "SQL " + s)
                End If
                With frm1
                    gSearchResult = ""
                    .pcSearchFormCap = "CDSL CMID Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "CMID,NAME"
                    .SearchSQL = s
                    Dim filteredct1 As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = "order by NAME"
                    Dim sd As DialogResult = .ShowDialog
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    Dim customerstring() As String
                    ' Index 0 goes to cdslCmid and index 1 goes to cdslcmname.
                    customerstring = Split(frm1.pcSearchRetString, "/t")
                    grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslCmid", customerstring(0))
                    grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, "cdslcmname", customerstring(1))


                End With
                End Using
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The grid can only be edited while this box is checked.
    ''' </summary>
    Private Sub chkCDSLSMSTrust_CheckedChanged(sender As Object, e As EventArgs) Handles chkCDSLSMSTrust.CheckedChanged
        If chkCDSLSMSTrust.Checked = True Then
            grvwcdslexchCMID.OptionsBehavior.Editable = True
        Else
            grvwcdslexchCMID.OptionsBehavior.Editable = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by both email boxes and accessed late-bound through sender; blank text passes. Text
    ''' that fails LD_EmailCheck sets e.Cancel, which keeps focus in the box.
    ''' </summary>
    Private Sub email_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslEmailforSMS.Validating, ctxtcdslCustPMSEmail.Validating
        Try
            If sender.Text.Trim <> "" Then
                Dim reg As New LDcommonFunctions
                If sender.text.Trim = "" Then Exit Sub
                If reg.LD_EmailCheck(sender.Text, True) = False Then
                    e.Cancel = True
                    sender.Focus()
                    reg = Nothing
                    Exit Sub
                End If
                sender.Properties.NullText = sender.Text
                sender.Text = ConvertCase("LOWER", sender.Properties.NullText)
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
