' Option Compare Text makes every = and <> string test here ignore case. The rest is event
' handlers for a user control, and each one does nothing while
' mbf.frmcdslholdermove.gstrccmsercreated is empty. On grid grvwnsdlpoadet, ShowingEditor blocks
' editing until per_rel_code1 is filled. FocusedColumnChanged then reacts to the column just left:
' it derives one-letter codes, rejects duplicate rows and stamps dates. ValidateRow adds a fresh
' row after the last one. Nominee date-of-birth validation and the holder-name handlers change
' controls on mbf.frmcdslholdermove.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwnsdlpoadet_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwnsdlpoadet.FocusedColumnChanged
        Try
            If mbf.frmcdslholdermove.gstrccmsercreated = "" Then
                Exit Sub
            End If
            With grvwnsdlpoadet
                ' A negative handle means no data row has focus, so there are no cells to read.
                If .FocusedRowHandle < 0 Then Exit Sub
                ' Leaving the code column itself triggers nothing. The later branches run only
                ' once per_rel_code1 holds a value.
                If e.PrevFocusedColumn.FieldName = "per_rel_code1" Then
                    Exit Sub
                End If
                If .GetRowCellValue(.FocusedRowHandle, "per_rel_code1").ToString.Trim <> "" Then
                    If e.PrevFocusedColumn.FieldName = "per_rel_value" Then

                        ' The lookup is reset before the derived code is written, so prcccmsar1
                        ' gets its value after the repository setup.
                        mbf.frmcdslholdermove.SetRepoGridLookupEdit("per_rel_code1", "prcccmsar1", "prcccmdesc1", "")
                        If .GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "per_rel_value") <> "" Then
                            ' Only the first character is kept, so a value of "A12" stores "A" in
                            ' prcccmsar1.
                            .SetRowCellValue(.FocusedRowHandle, "prcccmsar1", .GetRowCellValue(.FocusedRowHandle, "per_rel_value").ToString.Substring(0, 1))
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "postdat" Then
                        Dim strcpoa As String = .GetRowCellValue(.FocusedRowHandle, "per_rel_code1").ToString.Trim
                        Dim strpoano As String = .GetRowCellValue(.FocusedRowHandle, "per_rel_value").ToString.Trim
                        Dim strdat As String = .GetRowCellValue(.FocusedRowHandle, "postdat").ToString.Trim
                        Dim i As Integer
                        ' Compares the three key cells of every other row with the focused row.
                        ' Because of Option Compare Text, "ab" and "AB" count as equal.
                        For i = 0 To .RowCount - 1
                            If i <> .FocusedRowHandle Then
                                If .GetRowCellValue(i, "postdat").ToString = strdat And .GetRowCellValue(i, "per_rel_code1").ToString = strcpoa And .GetRowCellValue(i, "per_rel_value").ToString = strpoano Then

                                    XtraMessageBox.Show("Duplicate Proof of Address Records ", "Confirmation")
                                    ' Clearing postdat forces the user to enter it again. The exit
                                    ' also skips the pin check and the poadat stamp.
                                    .SetRowCellValue(.FocusedRowHandle, "postdat", "")
                                    Exit Sub
                                End If
                            End If
                        Next
                        ' The flag from mbf.frmcdslholdermove is copied into setpinverify only
                        ' when ValidateEntry returns True.
                        If mbf.frmcdslholdermove.ValidateEntry("validatecdslpinno", .GetRowCellValue(.FocusedRowHandle, "postdat"), "", "", "") Then
                            .SetRowCellValue(.FocusedRowHandle, "setpinverify", mbf.frmcdslholdermove.pinverifyflag)
                        End If
                        'proof of address
                        If IsSameText(strdat.Trim, strpoano.Trim) = True Then
                            ' The warning only moves focus back to postdat. Execution still goes
                            ' on to stamp poadat below.
                            Dim response As DialogResult = XtraMessageBox.Show("Proof of Address is same as Proof of Identity ", "Confirmation")
                            grvwnsdlpoadet.FocusedColumn = grvwnsdlpoadet.Columns("postdat")
                        End If
                        ' Stamps today's date as day, abbreviated month and four-digit year text,
                        ' not as a date value.
                        .SetRowCellValue(.FocusedRowHandle, "poadat", Format(Now, "dd/MMM/yyyy"))
                    ElseIf e.PrevFocusedColumn.FieldName = "per_rel_code3" Then
                        If .GetRowCellValue(.FocusedRowHandle, "per_rel_code3") <> "" Then
                            ' As with prcccmsar1, only the leading character of per_rel_code3 is
                            ' stored, in prcccmsar2.
                            .SetRowCellValue(.FocusedRowHandle, "prcccmsar2", .GetRowCellValue(.FocusedRowHandle, "per_rel_code3").ToString.Substring(0, 1))
                            If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "per_rel_code3").Trim = "L" Then
                                ' The DBNull test comes first, because calling Trim on a DBNull
                                ' cell would throw. An existing non-blank grdaddressdat is left
                                ' unchanged.
                                If IsDBNull(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "grdaddressdat")) = True Then
                                    .SetRowCellValue(.FocusedRowHandle, "grdaddressdat", Format(Now, "dd/MMM/yyyy"))
                                ElseIf grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "grdaddressdat").Trim = "" Then
                                    .SetRowCellValue(.FocusedRowHandle, "grdaddressdat", Format(Now, "dd/MMM/yyyy"))
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            ' Errors are logged and not rethrown, so the column change still completes.
            mbf.LogError(ex, Nothing)
        End Try


    End Sub

    Private Sub ddpnsdlnomineeDOB_Validating(sender As Object, e As CancelEventArgs) Handles ddpnsdlnomineeDOB.Validating
        Try
            If mbf.frmcdslholdermove.gstrccmsercreated = "" Then
                Exit Sub
            End If
            ' An empty date clears the minor flag and disables the guardian group, then skips all
            ' other checks.
            If sender.EditValue Is Nothing OrElse sender.EditValue.Trim = "" Then
                chknsdlnomineeminor.Checked = False
                grpnsdlnmguardiandetails.Enabled = False
                Exit Sub
            End If
            ' Validation runs only when a nominee name has been entered.
            If ctxtnsdlnomineename.Text <> "" Then
                If mbf.frmcdslholdermove.ValidateEntry("validatecdslnomdob", ddpnsdlnomineeDOB.Text, "", "", "") = False Then
                    ' Setting Cancel keeps focus in the date editor until the value passes.
                    e.Cancel = True
                    Exit Sub
                End If
                If mbf.frmcdslholdermove.ValidDOB(ddpnsdlnomineeDOB.Text, "") = False Then
                    e.Cancel = True
                Else
                    ' When the date passes ValidDOB, the minor checkbox is locked against manual
                    ' change.
                    chknsdlnomineeminor.Enabled = False

                End If
            End If
        Catch ex As Exception
            mbf.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwnsdlpoadet_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles grvwnsdlpoadet.ShowingEditor
        If mbf.frmcdslholdermove.gstrccmsercreated = "" Then
            Exit Sub
        End If
        ' The code column is always editable, since it is what unlocks the others.
        If grvwnsdlpoadet.FocusedColumn.FieldName = "per_rel_code1" Then
            Exit Sub
        End If
        ' Convert.ToString turns a null cell into an empty string, so a missing code blocks
        ' editing of every other column in that row.
        If Convert.ToString(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "per_rel_code1")).Trim = "" Then
            e.Cancel = True
        Else
            e.Cancel = False

        End If
    End Sub

    Private Sub grvwnsdlpoadet_ValidateRow(ByVal sender As Object, ByVal e As ValidateRowEventArgs) Handles grvwnsdlpoadet.ValidateRow
        Try
            If mbf.frmcdslholdermove.gstrccmsercreated = "" Then
                Exit Sub
            End If
            ' Validating the last row appends a new row, commits it and moves focus there. This
            ' gives the user another entry line.
            If grvwnsdlpoadet.FocusedRowHandle = grvwnsdlpoadet.RowCount - 1 Then 'qd90010
                grvwnsdlpoadet.AddNewRow()
                grvwnsdlpoadet.UpdateCurrentRow()
                grvwnsdlpoadet.FocusedRowHandle = grvwnsdlpoadet.RowCount - 1
            End If
        Catch ex As Exception
            mbf.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlshname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtnsdlshname.Validated
        If mbf.frmcdslholdermove.gstrccmsercreated = "" Then
            Exit Sub
        End If
        ' A blank second-holder name leaves the item list unchanged.
        If sender.EditValue = "" Then
            Exit Sub
        End If
        mbf.frmcdslholdermove.chknsdlshhldrtypacc.Items.Clear()
        ' The list is rebuilt with the two items whose image indexes are 0 and 1.
        mbf.frmcdslholdermove.chknsdlshhldrtypacc.Items.AddRange(New Object() {New ImageComboBoxItem(mbf.strwebtext12, mbf.strwebtext12, 0), New ImageComboBoxItem(mbf.strwebtext13, mbf.strwebtext13, 1)})

    End Sub

    Private Sub ctxtnsdlthname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtnsdlthname.Validated
        If mbf.frmcdslholdermove.gstrccmsercreated = "" Then
            Exit Sub
        End If
        If sender.EditValue = "" Then
            Exit Sub
        End If
        ' A third-holder name is refused while the second-holder name is blank. The message is
        ' shown and the entry is cleared.
        If ctxtnsdlshname.Text.Trim = "" Then
            XtraMessageBox.Show(mbf.strwebtext78, mbf.strwebconf)
            sender.editvalue = ""
        Else
            mbf.frmcdslholdermove.chknsdlshhldrtypacc.Items.Clear()
            ' The list gets a third item with image index 3, on top of the two set by the
            ' second-holder handler.
            mbf.frmcdslholdermove.chknsdlshhldrtypacc.Items.AddRange(New Object() {New ImageComboBoxItem(mbf.strwebtext12, mbf.strwebtext12, 0), New ImageComboBoxItem(mbf.strwebtext13, mbf.strwebtext13, 1), New ImageComboBoxItem(mbf.strwebtext79, mbf.strwebtext79, 3)})
        End If

    End Sub
End Class
