' Handles editor events in the nominee and guardian grids of a nominee-details form. Two check-box
' handlers copy a guardian address (correspondence or permanent) from form fields into each
' selected guardian row, or blank those cells when unchecked. Two more toggle a flag column on
' selected nominee or guardian rows. A key handler scans the guardian grid for a value matching
' the typed one, and a relation handler looks up a value in the database and writes it into the
' selected nominee rows. Option Compare Text makes the string = and <> tests below
' case-insensitive.
Option Compare Text
Imports CCMService.Common

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Correspondence-address parts, copied into the guardian grid by the correspondence check-box
    ''' handler; a field still Nothing writes Nothing into its cell.
    ''' </summary>
    Dim strguaradres1 As String
    Dim strguaradres2 As String
    Dim strguaradres3 As String
    Dim strguarpinno As String
    Dim strguarstateid As String
    ''' <summary>
    ''' Permanent-address parts, used by the permanent check-box handler; strguarcountryid below is
    ''' shared by both address handlers.
    ''' </summary>
    Dim strguarperadres1 As String
    Dim strguarperadres2 As String
    Dim strguarperadres3 As String
    Dim strguarperpinno As String
    Dim strguarcountryid As String
    Dim strguarperstateid As String
    Dim strguarcityid As String
    Dim strguarpercityid As String
    ''' <summary>
    ''' Every loop in this class names introw without declaring its own variable, so each one reuses
    ''' this field; after a loop it holds the last row handle visited.
    ''' </summary>
    Dim introw As Integer

    Private Sub repolenomguarchcorradd_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomguarchcorradd.CheckStateChanged

        Try


            Dim intRowindex() As Integer
            ' GetSelectedRows returns row handles; with no selection the loop never runs and no
            ' cell changes.
            intRowindex = grvwcdslnmguardian.GetSelectedRows
            For Each introw In intRowindex
                ' VB treats Nothing as "" in string comparison, so this is true when the cell's
                ' text is empty. Exit For then skips the remaining selected rows, while rows
                ' already handled keep their new values. A Nothing cell makes ToString throw,
                ' which lands in the Catch.
                If grvwcdslnmguardian.GetRowCellValue(introw, StringPool.Str(1377808)).ToString = Nothing Then
                    Dim dsmesg As New DialogResult
                    dsmesg = DevExpress.XtraEditors.XtraMessageBox.Show(StringPool.Str(2248978))
                    Exit For
                End If
                ' sender is late-bound, and its Checked state decides between filling the seven
                ' address cells and blanking the same seven.
                If CBool(sender.checked) Then
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507153), strguaradres1)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507211), strguaradres2)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1506664), strguaradres3)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1376237), strguarpinno)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1445068), strguarcountryid)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1365405), strguarstateid)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1241822), strguarcityid)
                Else
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507153), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507211), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1506664), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1376237), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1445068), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1365405), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1241822), String.Empty)
                End If
            Next

        Catch ex As Exception
            ' Only the stack trace is logged, and nothing is shown to the user.
            Dim strmsg As Object = ex.StackTrace
            [lib].WriteErrorLog(strmsg, Nothing)
        End Try
    End Sub

    Private Sub repolenomguarchperadd_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomguarchperadd.CheckStateChanged

        Try


            Dim intRowindex() As Integer
            intRowindex = grvwcdslnmguardian.GetSelectedRows
            For Each introw In intRowindex


                ' Same empty-cell guard as the correspondence handler, with the same partial
                ' effect on multi-row selections.
                If grvwcdslnmguardian.GetRowCellValue(introw, StringPool.Str(1377808)).ToString = Nothing Then

                    Dim dsmesg As New DialogResult
                    dsmesg = DevExpress.XtraEditors.XtraMessageBox.Show(StringPool.Str(2248978))
                    Exit For
                End If
                ' Writes the same seven columns as the correspondence handler, from the permanent
                ' fields. The country comes from the shared strguarcountryid.
                If CBool(sender.checked) Then
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507153), strguarperadres1)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507211), strguarperadres2)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1506664), strguarperadres3)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1376237), strguarperpinno)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1445068), strguarcountryid)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1365405), strguarperstateid)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1241822), strguarpercityid)
                Else
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507153), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1507211), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1506664), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1376237), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1445068), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1365405), String.Empty)
                    grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1241822), String.Empty)

                End If
            Next
        Catch ex As Exception
            Dim strmsg As Object = ex.StackTrace
            [lib].WriteErrorLog(strmsg, Nothing)
        End Try
    End Sub

    Private Sub repolenomguarNo_KeyDown(sender As Object, e As KeyEventArgs) Handles repolenomguarNo.KeyDown
        ' Walks every row index of the guardian grid and stops at the first whose column matches
        ' the typed value.
        For introw = 0 To grvwcdslnmguardian.RowCount - 1
            ' This test reads the focused row, not introw, so the comparison is skipped for all
            ' rows while the focused row's cell is DBNull.
            If IsDBNull(grvwcdslnmguardian.GetRowCellValue(grvwcdslnmguardian.FocusedRowHandle, StringPool.Str(1723680))) = False Then
                ' And evaluates both sides. Under Option Compare Text, a typed "ab12" matches a
                ' stored "AB12".
                If sender.EditValue.ToString <> "" And sender.EditValue = grvwcdslnmguardian.GetRowCellValue(introw, StringPool.Str(1723714)).ToString Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(StringPool.Str(1723714) & sender.EditValue & StringPool.Str(6004555))
                    ' Runs only on a match, right before the loop ends.
                    repolenomguarNo.AllowFocused = True
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub repolenomdelete_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomdelete.CheckStateChanged
        Dim intRowIndex() As Integer
        intRowIndex = grvwcdslnominee.GetSelectedRows
        For Each introw In intRowIndex
            ' Checked writes one pooled value and unchecked the other, so unticking restores the
            ' flag on every selected row.
            If CBool(sender.checked) Then
                grvwcdslnominee.SetRowCellValue(introw, StringPool.Str(1280714), StringPool.Str(2193))
            Else
                grvwcdslnominee.SetRowCellValue(introw, StringPool.Str(1280714), StringPool.Str(2134))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the nominee delete handler, but on the guardian grid's selected rows.
    ''' </summary>
    Private Sub repolenomguardelete_CheckStateChanged(sender As Object, e As EventArgs) Handles repolenomguardelete.CheckStateChanged
        Dim intRowIndex() As Integer
        intRowIndex = grvwcdslnmguardian.GetSelectedRows
        For Each introw In intRowIndex
            If CBool(sender.checked) Then
                grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1280714), StringPool.Str(2193))
            Else
                grvwcdslnmguardian.SetRowCellValue(introw, StringPool.Str(1280714), StringPool.Str(2134))
            End If
        Next
    End Sub

    Private Sub repolenomRelid_EditValueChanged(sender As Object, e As EventArgs) Handles repolenomRelid.EditValueChanged
        Dim intRowIndex() As Integer
        intRowIndex = grvwcdslnominee.GetSelectedRows

        For Each introw In intRowIndex

            ' Convert.ToString turns Nothing into "", so a cleared editor skips the lookup and
            ' leaves the row unchanged.
            If Convert.ToString(sender.EditValue) <> "" Then
                Dim dtblnomdetails As DataTable
                Dim strrelid As String = sender.EditValue.ToString
                Dim strsqlnom As String = StringPool.Str(6004594)
                strsqlnom = strsqlnom & StringPool.Str(6004681)
                strsqlnom = strsqlnom & StringPool.Str(6004831)
                ' Doubling single quotes keeps an embedded quote inside the SQL literal; for
                ' example, a'b becomes a''b.
                strsqlnom = strsqlnom & StringPool.Str(6004910) & strrelid.Replace("'", "''") & StringPool.Str(14452)
                strsqlnom = strsqlnom & StringPool.Str(6004953)
                ' In one connection mode, the query gets a random suffix from Rnd (a Single in
                ' [0,1)), which is kept in [lib].randomNumber. The query is then encrypted before
                ' it is sent, and both the plain and the encrypted form are logged.
                If [lib].ConnectionMode = StringPool.Str(38015) Then
                    [lib].randomNumber = Rnd()
                    strsqlnom = strsqlnom & StringPool.Str(38018) & [lib].randomNumber
                    Logger.WriteLog(LogCategory.Information, StringPool.Str(38023) & strsqlnom)
                    strsqlnom = CommonCryptoEngine.EncryptSql(strsqlnom, StringPool.Str(38056))
                    Logger.WriteLog(LogCategory.Information, StringPool.Str(38089) & strsqlnom)
                End If
                ' The same query is rebuilt and run once for each selected row, because the
                ' relation id comes from the single editor.
                dtblnomdetails = [lib].getdata(strsqlnom, [lib].ConnectionMode)

                ' Exit Sub ends the whole handler, so selected rows after the first empty result
                ' are not updated.
                If dtblnomdetails.Rows.Count = 0 Then
                    Exit Sub
                End If
                ' Only the first result row is used; any further rows are ignored.
                grvwcdslnominee.SetRowCellValue(introw, StringPool.Str(2916157), dtblnomdetails.Rows(0)(StringPool.Str(5992751)).ToString)
            End If
        Next
    End Sub
End Class
