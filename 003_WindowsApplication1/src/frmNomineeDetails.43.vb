' Handles key and checkbox events for two DevExpress grid views, grvwnsdlnom and grvwnsdlguar.
' Pressing Enter in the first grid appends a row with the next serial number, but only when three
' name text boxes are filled and the user confirms. Pressing Delete removes the selected rows when
' the focused cell is empty. Four CheckStateChanged handlers, two per grid, copy one of two cached
' address sets into the same five columns of every selected row, or blank those columns when the
' box is unchecked. The cached strings and the current-row field are form-level state shared by
' all four handlers, and every column name is looked up at run time through
' cdscommon.Messages.Getmessages.
Option Compare Text

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Row handle of the row being processed; every checkbox handler overwrites it on each loop
    ''' pass, so its value only has meaning during one handler run.
    ''' </summary>
    Dim cintnsdlddosrno As Integer

    ''' <summary>
    ''' First of the permanent-address values that the two permanent-address handlers copy into the
    ''' first four target columns; if nothing has filled these fields before a box is checked, the
    ''' cells receive whatever they hold at that moment.
    ''' </summary>
    Dim cstrnsdlperadd1 As String

    Dim cstrnsdlperadd2 As String

    Dim cstrnsdlperadd3 As String

    Dim cstrnsdlperpin As String

    ''' <summary>
    ''' First of the correspondence-address values that the two correspondence handlers copy into
    ''' the same four target columns used by the permanent set.
    ''' </summary>
    Dim cstrnsdlcorradd1 As String

    Dim cstrnsdlcorradd2 As String

    Dim cstrnsdlcorradd3 As String

    Dim cstrnsdlcorrpin As String

    ''' <summary>
    ''' Written into the fifth target column by the permanent-address handlers.
    ''' </summary>
    Dim cstrnsdlphoneno As String

    ''' <summary>
    ''' Written into that same fifth column by the correspondence handlers, so the column ends up
    ''' holding the phone or the fax value depending on which box was toggled last.
    ''' </summary>
    Dim cstrnsdlfaxno As String


    ''' <summary>
    ''' Enter and Delete are tested independently in the same call; Enter may add a serial-numbered
    ''' row, and Delete may remove the selected rows.
    ''' </summary>
    Private Sub GrconnsdlNom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrconnsdlNom.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' All three boxes must hold non-blank text; Trim makes whitespace-only text count as
            ' blank, and if any box is blank, Enter does nothing.
            If Not ctxtnsdl2ndnomname.Text.ToString.Trim = "" And Not ctxtnsdlnomineename.Text.ToString.Trim = "" And Not ctxtnsdl3rdnomname.Text.ToString.Trim = "" Then
                Dim ldr As New Windows.Forms.DialogResult
                ' Only Yes continues; No and Cancel both leave the grid unchanged. The caption is
                ' the looked-up message text followed by the form's own title.
                ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(1723565).ToString, cdscommon.Messages.Getmessages(1127371).ToString + Me.Text, MessageBoxButtons.YesNoCancel)
                If ldr = Windows.Forms.DialogResult.Yes Then
                    If Not grvwnsdlnom.RowCount = grvwnsdlnom.FocusedRowHandle Then

                        ' Get the highest value from the serial number column
                        Dim maxValue As Integer = 3
                        ' Worked example: with a starting floor of 3, serials 1 and 2 give 4,
                        ' while serials 1, 5 and 2 give 6. Cells that are Nothing, DBNull or
                        ' non-numeric text fail IsNumeric and are skipped, so they never affect
                        ' the result.
                        For i As Integer = 0 To grvwnsdlnom.RowCount - 1
                            Dim cellValue As Object = grvwnsdlnom.GetRowCellValue(i, cdscommon.Messages.Getmessages(1723680).ToString)
                            If cellValue IsNot Nothing AndAlso IsNumeric(cellValue) Then
                                ' CInt rounds a fractional value half to even before the
                                ' comparison, so a cell holding 4.5 counts as 4.
                                maxValue = Math.Max(maxValue, CInt(cellValue))
                            End If
                        Next

                        ' Increment the highest value
                        Dim lngmaxvalue As Integer = maxValue + 1

                        ' AddNewRow opens a new row, and UpdateCurrentRow commits it so that it
                        ' becomes an ordinary data row counted in RowCount.
                        grvwnsdlnom.AddNewRow()
                        Dim lintrowhandle As Boolean = grvwnsdlnom.UpdateCurrentRow()
                        ' The two cell values below go to the new row, the last one.
                        grvwnsdlnom.FocusedRowHandle = grvwnsdlnom.RowCount - 1
                        ' These writes depend on the committed row sitting at index RowCount - 1
                        ' in the view; a column named through another message key is set to 0 on
                        ' that row.
                        grvwnsdlnom.SetRowCellValue(grvwnsdlnom.FocusedRowHandle, cdscommon.Messages.Getmessages(1723701).ToString, 0)
                        grvwnsdlnom.SetRowCellValue(grvwnsdlnom.FocusedRowHandle, cdscommon.Messages.Getmessages(1723680).ToString, lngmaxvalue)
                        ' The column options apply to the whole column, so after the first added
                        ' row the serial column becomes read-only for every row, including
                        ' existing ones. If no column matches the looked-up name, the lock is
                        ' skipped without notice.
                        Dim Column = grvwnsdlnom.Columns.ColumnByFieldName(cdscommon.Messages.Getmessages(1723680).ToString)
                        If Column IsNot Nothing Then
                            Column.OptionsColumn.AllowEdit = False
                            Column.OptionsColumn.ReadOnly = True
                        End If
                    End If
                End If
            End If
        End If
        ' KeyData includes the modifier keys, so Shift+Delete or Ctrl+Delete does not match here,
        ' whereas the Enter test above uses KeyCode, which ignores modifiers.
        If e.KeyData = Keys.Delete Then
            ' The grid deletes only when the focused cell holds DBNull, and it then removes every
            ' selected row, not just the focused one.
            If IsDBNull(grvwnsdlnom.FocusedValue) Then
                grvwnsdlnom.DeleteSelectedRows()
                ' Marking the key as handled stops the grid from processing the same Delete press
                ' again.
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires on each toggle of the checkbox editor and walks every selected row of the first grid.
    ''' For each row it validates two columns, then fills or clears five address columns from the
    ''' permanent set.
    ''' </summary>
    Private Sub repolensdlnomchperadd_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repolensdlnomchperadd.CheckStateChanged
        Try
            With Me.grvwnsdlnom
                Dim col As DevExpress.XtraGrid.Columns.GridColumn = .Columns(cdscommon.Messages.Getmessages(1507153).ToString)
                Dim selectedRows() As Integer = grvwnsdlnom.GetSelectedRows()
                ' Do something with selectedRows
                For Each idx As Integer In selectedRows
                    ' The loop stores the handle in the shared field, and every read and write
                    ' below goes through that field rather than through idx.
                    cintnsdlddosrno = idx
                    ' This reads the column keyed by the same message as the serial-number column
                    ' that the Enter handler fills.
                    Dim lngnomname As Object = grvwnsdlnom.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1723680).ToString)
                    Dim lngnomchk As Object = grvwnsdlnom.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(130960).ToString)
                    ' DBNull and blank text show the same message. Exit Sub leaves the whole loop,
                    ' so rows earlier in the selection keep their new values and later rows are
                    ' untouched: with rows 0, 2 and 4 selected and row 2 failing, only row 0
                    ' changes.
                    If Not IsDBNull(lngnomname) Then
                        If String.IsNullOrWhiteSpace(lngnomname.ToString()) Then
                            Dim ldr As New System.Windows.Forms.DialogResult
                            ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(6004514).ToString)
                            Exit Sub
                        End If
                    Else
                        Dim ldr As New System.Windows.Forms.DialogResult
                        ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(6004514).ToString)
                        Exit Sub
                    End If
                    ' A second column is checked with its own message, and the same stop-the-loop
                    ' rule applies.
                    If Not IsDBNull(lngnomchk) Then
                        If String.IsNullOrWhiteSpace(lngnomchk.ToString()) OrElse lngnomchk Is Nothing Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2248978).ToString)
                            Exit Sub
                        End If
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2248978).ToString)
                        Exit Sub
                    End If
                    ' sender is late-bound, so Checked is read at run time and converted by CBool.
                    ' When checked, the three permanent lines, the pin and the phone are copied
                    ' in; when unchecked, each cell receives String.Empty, which is not DBNull.
                    If CBool(sender.Checked) Then
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, cstrnsdlperadd1)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, cstrnsdlperadd2)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, cstrnsdlperadd3)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, cstrnsdlperpin)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, cstrnsdlphoneno)
                    Else
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, String.Empty)
                    End If

                Next
            End With
        Catch ex As Exception
            ' Only the stack trace is logged, not the exception message. Exit Sub ends the handler
            ' without rethrowing, so the grid stays in whatever partly updated state the loop
            ' reached.
            objerror.WriteErrorLog(ex.StackTrace, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the permanent-address handler on the first grid, but it writes the
    ''' correspondence set plus the fax number into the same five columns; whichever of the two
    ''' boxes is toggled last decides their contents.
    ''' </summary>
    Private Sub repolensdlnomchcorradd_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repolensdlnomchcorradd.CheckStateChanged
        Try
            With Me.grvwnsdlnom
                Dim col As DevExpress.XtraGrid.Columns.GridColumn = .Columns(cdscommon.Messages.Getmessages(1507153).ToString)
                Dim selectedRows() As Integer = grvwnsdlnom.GetSelectedRows()
                ' Do something with selectedRows
                For Each idx As Integer In selectedRows
                    cintnsdlddosrno = idx
                    Dim lngnomname = grvwnsdlnom.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1723680).ToString)
                    Dim lngnomchk = grvwnsdlnom.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(130960).ToString)
                    If Not IsDBNull(lngnomname) Then
                        If String.IsNullOrWhiteSpace(lngnomname.ToString()) Then
                            Dim ldr As New System.Windows.Forms.DialogResult
                            ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(6004514).ToString)
                            Exit Sub
                        End If
                    Else
                        Dim ldr As New System.Windows.Forms.DialogResult
                        ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(6004514).ToString)
                        Exit Sub
                    End If
                    ' DBNull is tested first, so ToString in the branch below only runs on a
                    ' non-DBNull value.
                    If IsDBNull(lngnomchk) Then
                        Dim ldr As New System.Windows.Forms.DialogResult
                        ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2248978).ToString)
                        Exit Sub
                    Else
                        If String.IsNullOrWhiteSpace(lngnomchk.ToString()) Then
                            Dim ldr As New System.Windows.Forms.DialogResult
                            ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2248978).ToString)
                            Exit Sub
                        End If
                    End If
                    ' When checked, the three correspondence lines, the correspondence pin and the
                    ' fax number are copied in; when unchecked, the five cells are blanked.
                    If CBool(sender.Checked) Then
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, cstrnsdlcorradd1)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, cstrnsdlcorradd2)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, cstrnsdlcorradd3)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, cstrnsdlcorrpin)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, cstrnsdlfaxno)
                    Else
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, String.Empty)
                    End If
                Next
            End With
        Catch ex As Exception
            ' The error is logged the same way and the handler exits without rethrowing.
            objerror.WriteErrorLog(ex.StackTrace, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Applies the correspondence-address flow to the second grid. The name check reads a column
    ''' under a different message key from the first grid, and the validation messages differ as
    ''' well.
    ''' </summary>
    Private Sub repolensdlguarchcorradd_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repolensdlguarchcorradd.CheckStateChanged
        Try
            With Me.grvwnsdlguar
                Dim col As DevExpress.XtraGrid.Columns.GridColumn = .Columns(cdscommon.Messages.Getmessages(1507153).ToString)
                Dim selectedRows() As Integer = grvwnsdlguar.GetSelectedRows()
                ' Do something with selectedRows
                For Each idx As Integer In selectedRows
                    cintnsdlddosrno = idx
                    ' The name column here is keyed differently from the first grid's; the check
                    ' column shares the first grid's key.
                    Dim lngnomname = grvwnsdlguar.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1723714).ToString)
                    Dim lngnomchk = grvwnsdlguar.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(130960).ToString)
                    If Not IsDBNull(lngnomname) Then
                        If String.IsNullOrWhiteSpace(lngnomname.ToString()) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249024).ToString)
                            Exit Sub
                        End If
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249024).ToString)
                        Exit Sub
                    End If
                    If IsDBNull(lngnomchk) Then
                        Dim ldr As New System.Windows.Forms.DialogResult
                        ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249067).ToString)
                        Exit Sub
                    Else
                        If String.IsNullOrWhiteSpace(lngnomchk.ToString()) Then
                            Dim ldr As New System.Windows.Forms.DialogResult
                            ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249067).ToString)
                            Exit Sub
                        End If
                    End If
                    ' The target columns use the same message keys as in the first grid, so both
                    ' grids store addresses under the same field names.
                    If CBool(sender.Checked) Then
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, cstrnsdlcorradd1)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, cstrnsdlcorradd2)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, cstrnsdlcorradd3)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, cstrnsdlcorrpin)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, cstrnsdlfaxno)
                    Else
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, String.Empty)
                    End If
                Next
            End With
        Catch ex As Exception
            objerror.WriteErrorLog(ex.StackTrace, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Applies the permanent-address flow to the second grid, using the same validation keys as the
    ''' correspondence handler above it.
    ''' </summary>
    Private Sub repolensdlguarchperadd_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repolensdlguarchperadd.CheckStateChanged
        Try
            With Me.grvwnsdlguar
                Dim col As DevExpress.XtraGrid.Columns.GridColumn = .Columns(cdscommon.Messages.Getmessages(1507153).ToString)
                Dim selectedRows() As Integer = grvwnsdlguar.GetSelectedRows()
                ' Do something with selectedRows
                For Each idx As Integer In selectedRows
                    cintnsdlddosrno = idx
                    Dim lngnomname = grvwnsdlguar.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1723714).ToString)
                    Dim lngnomchk = grvwnsdlguar.GetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(130960).ToString)
                    If Not IsDBNull(lngnomname) Then
                        If String.IsNullOrWhiteSpace(lngnomname.ToString()) Then
                            Dim ldr As New System.Windows.Forms.DialogResult
                            ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249024).ToString)
                            Exit Sub
                        End If
                    Else
                        Dim ldr As New System.Windows.Forms.DialogResult
                        ldr = DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249024).ToString)
                        Exit Sub
                    End If
                    If IsDBNull(lngnomchk) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249067).ToString)
                        Exit Sub
                    Else
                        If String.IsNullOrWhiteSpace(lngnomchk.ToString()) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(cdscommon.Messages.Getmessages(2249067).ToString)
                            Exit Sub
                        End If
                    End If
                    ' When checked, the permanent lines, the permanent pin and the phone number
                    ' are copied in; when unchecked, the cells receive String.Empty.
                    If CBool(sender.Checked) Then
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, cstrnsdlperadd1)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, cstrnsdlperadd2)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, cstrnsdlperadd3)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, cstrnsdlperpin)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, cstrnsdlphoneno)
                    Else
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444841).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444904).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1444967).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376237).ToString, String.Empty)
                        .SetRowCellValue(cintnsdlddosrno, cdscommon.Messages.Getmessages(1376813).ToString, String.Empty)
                    End If
                Next
            End With
        Catch ex As Exception
            ' Logs the stack trace and returns, leaving any rows already written in this pass
            ' unchanged.
            objerror.WriteErrorLog(ex.StackTrace, Nothing)
            Exit Sub
        End Try
    End Sub

End Class
