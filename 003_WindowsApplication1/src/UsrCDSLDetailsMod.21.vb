' Configures and reacts to controls on a details panel: it loads the annual-report lookup from the
' database, limits edits in two grids, fills scheme codes from a search dialog and checks them on
' leave, and links a freeze flag and a digital flag to their dependent fields. Most handlers first
' check frmmain.pcMode and do nothing while it is empty. Option Compare Text makes every "="
' string test here case-insensitive, so "Y" and "y" match alike.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI


Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the lookup's window handle is created, so the data source and columns are set
    ''' before the control is first shown.
    ''' </summary>
    Private Sub lecdslannualrpt_HandleCreated(sender As Object, e As EventArgs) Handles lecdslannualrpt.HandleCreated
        Dim vPvCnstr As String = ""
        Dim vcnicstr As String = ""
        Try
            With lecdslannualrpt
                If vPvCnstr = "" Then
                    vPvCnstr += " ENTITYHEAD = '271' " 'agility
                    vPvCnstr += " AND ENTITYDETAIL= '2711' " 'annual report
                    ' The SQL condition keeps only rows for entity head 271, detail 2711, LEADDESC
                    ' 0 and FOLLOWINGDESC 1.
                    vPvCnstr += " AND LEADDESC='0'   AND FOLLOWINGDESC='1' ORDER BY ENTITYHEAD"
                    ' When pcCacheType is 1, a random number from Rnd is stored in pcCacheValue
                    ' and appended to the query text, so the text differs on each call. The query
                    ' is logged before CommonCryptoEngine.EncryptSql is applied.
                    If CDbl(pcCacheType) = 1 Then
                        pcCacheValue = CStr(Rnd())
                        vPvCnstr = vPvCnstr + "" + pcCacheValue
                        Logger.WriteLog(LogCategory.Query, "" + vPvCnstr)
                        vPvCnstr = CommonCryptoEngine.EncryptSql(vPvCnstr, "")
                    End If
                    .Properties.DataSource = GetDataTable(vPvCnstr, pcDbUser, pcDbPassword, pcDbSource(0), vcnicstr, pcCacheType).DefaultView

                    ' With AutoComplete search and the dropdown set to Never, typed text is
                    ' completed from the list and no popup opens.
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("ENTITYDETAIL", 20, "Entitydetail"))
                    Dim loelucomb = .Properties.Columns.Add(New LookUpColumnInfo("DENTITYDETAIL", 20, "Description"))
                    .Properties.DisplayMember = "DENTITYDETAIL"
                    .Properties.ValueMember = "ENTITYDETAIL"
                    ' Column 0 holds the ENTITYDETAIL code. It is the stored value but is hidden,
                    ' so users see only the description.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkcdsldigitalflag_CheckStateChanged(sender As Object, e As EventArgs) Handles chkcdsldigitalflag.CheckStateChanged
        If frmmain.pcMode = "" Then Exit Sub
        ' Rows marked as dummy records skip the email check.
        If frmmain.loUsrGenInfo.chkselectdummyrecord.Checked = True Then Exit Sub
        If Me.chkcdsldigitalflag.CheckState = CheckState.Checked Then
            If frmmain.loUsrGenInfo.ctxtGencorreemail.Text.ToString.Trim = "" Then
                Dim loDR = XtraMessageBox.Show("Email ID does not exists,Ensure before selecting this flag," + Chr(10) + "Do you wish to update Email ID Now., ", "Critical")
                ' The flag is cleared and focus moves to the email field, so the digital flag
                ' cannot stay checked while the general-info email is blank.
                Me.chkcdsldigitalflag.CheckState = CheckState.Unchecked
                frmmain.loUsrGenInfo.ctxtGencorreemail.Focus()
            End If
        End If
    End Sub

    Private Sub repochkcdslfeedel_EditValueChanged(sender As Object, e As EventArgs) Handles repochkcdslfeedel.EditValueChanged
        Try
            With Me.grvwcdslfeesdetails
                ' The row with handle 0 never reaches the delete prompt.
                If .FocusedRowHandle = 0 Then Exit Sub
                If .FocusedColumn.FieldName = "CHECKBOX" Then
                    Select Case CType(sender, CheckEdit).Checked
                        Case True
                            If XtraMessageBox.Show("Are you sure to delete this Record.!", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                ' After the delete and refresh, FEESCODE on the current last row
                                ' is set to "50".
                                .DeleteRow(.FocusedRowHandle)
                                .RefreshData()
                                .SetRowCellValue(.RowCount - 1, "FEESCODE", "50")
                            Else
                                ' If the user declines, the checkbox is reset to 0 and the editor
                                ' is closed and validated, so the row does not keep the tick.
                                .SetRowCellValue(.FocusedRowHandle, "CHECKBOX", 0)
                                .CloseEditor()
                                .ValidateEditor()
                            End If
                    End Select
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslremissischmcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslremissischmcode.KeyDown
        Try
            If frmmain.pcMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using loCommonSearch As New frmCommonSearch
                ' Select Case 1 with only a Case Else branch always runs that branch.
                Select Case 1
                    Case Else
                        ' pcSearchString holds "SELECTREMMISSCHM" only while the dialog is open
                        ' and is cleared afterwards. The result is split on "#", and only its
                        ' first part is written to the text box.
                        pcSearchString = "SELECTREMMISSCHM"
                        loCommonSearch.ShowDialog(Me)
                        pcSearchString = ""
                        If Not loCommonSearch.pcSearchRetString = "" Then
                            Dim larrsearvalue() = Split(loCommonSearch.pcSearchRetString, "#")
                            Me.ctxtcdslremissischmcode.Text = larrsearvalue(0).ToString
                        End If
                End Select
                End Using
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslremmisschm_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslremmisschm.KeyDown
        Try
            If frmmain.pcMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using loCommonSearch As New frmCommonSearch
                Select Case 1
                    Case Else
                        ' This is the same flow as the field above but uses the key
                        ' "SELECTREMMISCHM". An empty result leaves the text unchanged.
                        pcSearchString = "SELECTREMMISCHM"
                        Dim loDR = loCommonSearch.ShowDialog(Me)
                        pcSearchString = ""
                        If Not loCommonSearch.pcSearchRetString = "" Then
                            Dim larrsearvalue() = Split(loCommonSearch.pcSearchRetString, "#")
                            Me.ctxtcdslremmisschm.Text = larrsearvalue(0).ToString
                        End If
                End Select
                End Using
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslremissischmcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslremissischmcode.Validating
        Try
            Select Case 1
                Case Else
                    If frmmain.pcMode = "" Then Exit Sub
                    If Me.ctxtcdslremissischmcode.Text.Trim = "" Then Exit Sub
                    ' The key passed to ValidateEntry matches the one used by this field's F2
                    ' search. Setting e.Cancel keeps focus in the field until it passes. Blank
                    ' text is allowed through.
                    If Not frmmain.ValidateEntry("SELECTREMMISSCHM", "", "", "", "") Then e.Cancel = True
            End Select
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslremmisschm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslremmisschm.Validating
        Try
            Select Case 1
                Case Else
                    If frmmain.pcMode = "" Then Exit Sub
                    If Me.ctxtcdslremmisschm.Text.Trim = "" Then Exit Sub
                    ' This validates with "SELECTREMMISCHM", the same key as this field's F2
                    ' search. A failure cancels leaving the field.
                    If Not frmmain.ValidateEntry("SELECTREMMISCHM", "", "", "", "") Then e.Cancel = True
            End Select
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub


    Private Sub grvwcdslautoemail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwcdslautoemail.ShowingEditor
        Try
            ' Negative row handles are skipped, so only real data rows are checked.
            If Me.grvwcdslautoemail.FocusedRowHandle < 0 Then Exit Sub
            If Me.grvwcdslautoemail.FocusedColumn.FieldName = "TBCAT_TYPE" Or Me.grvwcdslautoemail.FocusedColumn.FieldName = "CHECK" Then
                ' Rows whose PAGEDESC is "Y" cannot edit the TBCAT_TYPE and CHECK columns. Other
                ' columns on those rows stay editable.
                If Me.grvwcdslautoemail.GetRowCellValue(Me.grvwcdslautoemail.FocusedRowHandle, "PAGEDESC") = "Y" Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkcdslbackofffreez_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdslbackofffreez.CheckedChanged
        Try
            If frmmain.pcMode = "" Then Exit Sub
            ' Checking the freeze flag enables the reason box. Unchecking it clears the reason and
            ' disables the box, so no reason is left behind once the flag is off.
            If Me.chkcdslbackofffreez.Checked = True Then
                Me.ctxtcdslbackofffreezreason.Enabled = True
            Else
                Me.ctxtcdslbackofffreezreason.Text = String.Empty
                Me.ctxtcdslbackofffreezreason.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
