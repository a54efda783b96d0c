' Reacts to two events on the client extra-brokerage form. When the user leaves the enter-paid
' date column of the extra-brokerage grid, the date is validated through checkdate. A follow-up
' row is then appended that copies the focused row's details with a blank date, and there is one
' such row per client entry when several semicolon-separated entries are chosen. When the user
' leaves the loading-type column, the value can be copied down to later rows. F2 and intpctchg
' gate both handlers. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Entity
Imports CCMService.Authentication

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' An empty F2 disables the grid handler and makes family validation re-enable client selection
    ''' and refill firm numbers.
    ''' </summary>
    Dim F2 As String
    ''' <summary>
    ''' Must be True for the grid handler to act; cancelling the loading-type prompt sets it False,
    ''' which silences later column changes until it is set True again.
    ''' </summary>
    Dim intpctchg As Boolean

    Private Sub grvwextrabrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim preExpdt As String

        Dim PrevFocusedColumnName As String

        Dim extrabro As String

        preExpdt = ""

        Try
            With grvwextrabrokerage

                If F2 = "" Then Exit Sub
                If Not Me.intpctchg Then Exit Sub

                If Me.grvwextrabrokerage.DataSource Is Nothing Then Exit Sub

                If Me.ccboFirmnumber.Text = "" Then Exit Sub

                ' A negative handle, such as when no data row is focused, is clamped to 0 so the
                ' first row is used as the source.
                i = Me.grvwextrabrokerage.FocusedRowHandle
                If i < 0 Then i = 0

                ' This is the column being left; if it is Nothing, the resulting exception is
                ' caught and logged below.
                PrevFocusedColumnName = e.PrevFocusedColumn.FieldName

                If PrevFocusedColumnName = "dinepdc" Then
                    ' A null date only warns and exits, so no follow-up row is added.
                    If IsDBNull(Me.grvwextrabrokerage.GetRowCellValue(i, "dinepdc")) Then
                        Dim dlmsg As DialogResult = XtraMessageBox.Show("Enter-paid date cannot be empty!", "Oracle clientLevel " & Me.Text)
                        Exit Sub
                    End If
                    Dim firm As String = CStr(Me.grvwextrabrokerage.GetRowCellValue(i, "cfirm"))
                    Dim clientcd As String = CStr(Me.grvwextrabrokerage.GetRowCellValue(i, "cclientcd"))
                    ' When checkdate returns True for the entered date, that date is cleared and
                    ' processing stops.
                    If checkdate(firm, clientcd, Me.grvwextrabrokerage, i, .GetRowCellValue(i, "dinepdc"), .GetRowCellValue(i, "iseqno"), .GetRowCellValue(i, "cextrabro"), "") Then
                        grvwextrabrokerage.SetRowCellValue(i, "dinepdc", "")
                        Exit Sub
                    End If
                    ' A second check with an empty date string; a True result stops processing
                    ' before any row is added.
                    If checkdate(firm, clientcd, Me.grvwextrabrokerage, i, "", .GetRowCellValue(i, "iseqno"), .GetRowCellValue(i, "cextrabro"), "") Then Exit Sub

                    If Format(Me.grvwextrabrokerage.GetRowCellValue(i, "dinepdc"), "yyyy/MM/dd").ToString <> "" Then
                        preExpdt = Me.grvwextrabrokerage.GetRowCellValue(i, "clodtxn").ToString
                        extrabro = .GetRowCellValue(i, "cextrabro").ToString

                        ' For example, "A; B; C" yields three entries (Length - 1 = 2), so the
                        ' user is prompted, while a single entry "A" skips straight to the
                        ' single-copy branch.
                        Dim setup As String() = Split(Me.ccboclient.Text, ";")
                        If setup.Length - 1 >= 1 Then
                            If XtraMessageBox.Show("Would you like to apply the extrabro to other clients?", "Oracle clientLevel " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                Dim nxtDate As String = .GetRowCellValue(i, "dinepdc")
                                Dim y As Integer
                                For y = 0 To setup.Length - 1
                                    Dim setup2 As String = Trim(setup(y))

                                    ' An entry equal to the row's own extrabro (trimmed,
                                    ' case-insensitive) skips the "Update" check but still gets a
                                    ' new row below.
                                    If setup2.ToString.Trim <> extrabro.ToString.Trim Then
                                        Call checkdate(firm, clientcd, Me.grvwextrabrokerage, i, nxtDate, .GetRowCellValue(i, "iseqno"), setup2.ToString.Trim, "Update")
                                    End If

                                    ' The new row is committed and assumed to be last. Focus moves
                                    ' to it, but i still points at the source row, so values keep
                                    ' coming from it. Three entries therefore add three rows.
                                    .AddNewRow()
                                    .UpdateCurrentRow()
                                    j = .RowCount - 1
                                    .FocusedRowHandle = j

                                    .SetRowCellValue(j, "cextrabro", setup2)
                                    .SetRowCellValue(j, "cfirm", .GetRowCellValue(i, "cfirm"))
                                    .SetRowCellValue(j, "cclientcd", .GetRowCellValue(i, "cclientcd"))
                                    .SetRowCellValue(j, "clodtxn", preExpdt)
                                    ' The date is left blank on each new row so the user enters it
                                    ' for that row.
                                    .SetRowCellValue(j, "dinepdc", "")
                                    .SetRowCellValue(j, "djoindt", .GetRowCellValue(i, "djoindt"))
                                    .SetRowCellValue(j, "cagclcd", .GetRowCellValue(i, "cagclcd"))
                                    .SetRowCellValue(j, "iseqno", .GetRowCellValue(i, "iseqno"))
                                Next
                            Else
                                ' Declined: one copy is made that keeps the source row's extrabro.
                                .AddNewRow()
                                .UpdateCurrentRow()
                                j = .RowCount - 1
                                .FocusedRowHandle = j

                                .SetRowCellValue(j, "cextrabro", .GetRowCellValue(i, "cextrabro"))
                                .SetRowCellValue(j, "cfirm", .GetRowCellValue(i, "cfirm"))
                                .SetRowCellValue(j, "cclientcd", .GetRowCellValue(i, "cclientcd"))
                                .SetRowCellValue(j, "clodtxn", preExpdt)
                                .SetRowCellValue(j, "dinepdc", "")
                                .SetRowCellValue(j, "djoindt", .GetRowCellValue(i, "djoindt"))
                                .SetRowCellValue(j, "cagclcd", .GetRowCellValue(i, "cagclcd"))
                                .SetRowCellValue(j, "iseqno", .GetRowCellValue(i, "iseqno"))
                            End If
                        Else
                            ' Zero or one client entry: the same single copy as the declined case.
                            .AddNewRow()
                            .UpdateCurrentRow()
                            j = .RowCount - 1
                            .FocusedRowHandle = j

                            .SetRowCellValue(j, "cextrabro", .GetRowCellValue(i, "cextrabro"))
                            .SetRowCellValue(j, "cfirm", .GetRowCellValue(i, "cfirm"))
                            .SetRowCellValue(j, "cclientcd", .GetRowCellValue(i, "cclientcd"))
                            .SetRowCellValue(j, "clodtxn", preExpdt)
                            .SetRowCellValue(j, "dinepdc", "")
                            .SetRowCellValue(j, "djoindt", .GetRowCellValue(i, "djoindt"))
                            .SetRowCellValue(j, "cagclcd", .GetRowCellValue(i, "cagclcd"))
                            .SetRowCellValue(j, "iseqno", .GetRowCellValue(i, "iseqno"))
                        End If

                    ' Any other column only matters for rows with a non-empty firm.
                    ElseIf .GetRowCellValue(i, "cfirm").ToString.Trim <> "" Then

                        If PrevFocusedColumnName = "clodtxn" Then
                            If RTrim(.GetRowCellValue(i, "clodtxn").ToString) <> "" Then
                                preExpdt = .GetRowCellValue(i, "clodtxn").ToString
                                k = XtraMessageBox.Show("Would you like to apply the Loading type to the rest of the records?", "Oracle clientLevel " & Me.Text, MessageBoxButtons.YesNoCancel)
                                If k = DialogResult.Yes Then
                                    ' Only rows below i with a firm are updated. With i = 2 and 5
                                    ' rows, rows 3 and 4 change and rows 0 to 2 are left
                                    ' untouched.
                                    For j = i + 1 To .RowCount - 1
                                        If .GetRowCellValue(j, "cfirm").ToString.Trim <> "" Then
                                            .SetRowCellValue(j, "clodtxn", preExpdt)
                                        End If
                                    Next
                                ElseIf k = DialogResult.Cancel Then
                                    ' Cancel disables the grid handler rather than just skipping
                                    ' this copy.
                                    intpctchg = False
                                End If
                            Else
                                ' The warning neither restores a value nor moves focus back.
                                Dim dlmsg As DialogResult = XtraMessageBox.Show("Loading type cannot be empty!", "Oracle clientLevel " & Me.Text)
                            End If
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            ' Errors are logged and swallowed, so a half-built set of appended rows can remain in
            ' the grid.
            Call logerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' With F2 empty, leaving the family box enables the entire-client and client controls and
    ''' reloads firm numbers with an empty argument.
    ''' </summary>
    Private Sub ccbofamily_Validated(sender As Object, e As System.EventArgs) Handles ccbofamily.Validated

        Try
            If F2 = "" Then
                Me.chkentireclient.Enabled = True
                Me.ccboclient.Enabled = True
                Call FillFirmnumber("")
            End If
        Catch ex As Exception
            Call logerror(ex, Me)
        End Try

    End Sub

End Class
