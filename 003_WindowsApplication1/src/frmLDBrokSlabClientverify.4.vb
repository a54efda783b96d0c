' Marks rate cells in red on five grids when a cell's displayed value differs from its paired
' column in the same row. Each grid view's RowCellStyle handler uses the same two pairs: cndspec
' against cndTVspec, and cndJspec against cndTJspec. Option Compare Text makes every string
' comparison here ignore case, so "ABC" and "abc" count as equal and are not marked. The handlers
' keep no state between calls and only change the appearance of the cell being styled.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLDBrokSlabClientverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Colours both cells of a rate pair red when they differ. Either column of a pair triggers the
    ''' check, so both cells get marked.
    ''' </summary>
    Private Sub grVwJobbing_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwJobbing.RowCellStyle
        Dim View As GridView = grVwJobbing
        ' The ElseIf keeps the pairs apart: a column belongs to only one pair, and any other
        ' column leaves the handler with its default style.
        If e.Column.FieldName = "cndspec" Or e.Column.FieldName = "cndTVspec" Then
            ' Formatted display text is compared, not the stored values, so the grid's formatting
            ' affects the result. With stored values 0.05 and 0.050 shown as "0.05" and "0.050",
            ' the cells are marked red.
            Dim cndspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndspec"))
            Dim cndTVspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTVspec"))
            ' Comparing a string with Nothing treats Nothing as an empty string. This test
            ' therefore passes only when cndTVspec has non-blank text, so a blank cndTVspec never
            ' marks the pair.
            If cndTVspec.Trim <> Nothing Then
                Dim irow As Integer = e.RowHandle
                ' Only cndTVspec is checked for blank. A blank cndspec against a filled cndTVspec
                ' ("" against "0.05") still counts as a mismatch and turns red.
                If cndspec <> cndTVspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        ElseIf e.Column.FieldName = "cndJspec" Or e.Column.FieldName = "cndTJspec" Then
            ' This is the second pair and follows the same rules as the first, with cndTJspec
            ' acting as the side that must be non-blank.
            Dim cndJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndJspec"))
            Dim cndTJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTJspec"))
            ' If cndTJspec is blank, both cells keep their default colour, whatever cndJspec
            ' holds.
            If cndTJspec.Trim <> Nothing Then
                If cndJspec <> cndTJspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        End If
        ' Only the local reference is cleared here. The grid view itself stays owned by the form.
        View = Nothing
    End Sub

    ''' <summary>
    ''' The delivery grid is styled with the same pairs and rules as the jobbing grid. A change to
    ''' the comparison has to be repeated in all five handlers to keep the grids consistent.
    ''' </summary>
    Private Sub grVwDelivery_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwDelivery.RowCellStyle
        Dim View As GridView = grVwDelivery
        If e.Column.FieldName = "cndspec" Or e.Column.FieldName = "cndTVspec" Then
            Dim cndspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndspec"))
            Dim cndTVspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTVspec"))
            ' A blank or whitespace-only cndTVspec suppresses the mismatch colour on both cells of
            ' this pair.
            If cndTVspec.Trim <> Nothing Then
                If cndspec <> cndTVspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        ElseIf e.Column.FieldName = "cndJspec" Or e.Column.FieldName = "cndTJspec" Then
            Dim cndJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndJspec"))
            Dim cndTJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTJspec"))
            If cndTJspec.Trim <> Nothing Then
                If cndJspec <> cndTJspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        End If
        View = Nothing
    End Sub

    ''' <summary>
    ''' The extra-charges grid uses the same column names, so each of its views must contain all
    ''' four columns for these lookups to compare real values.
    ''' </summary>
    Private Sub grVwExtra_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwExtra.RowCellStyle
        Dim View As GridView = grVwExtra
        If e.Column.FieldName = "cndspec" Or e.Column.FieldName = "cndTVspec" Then
            Dim cndspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndspec"))
            Dim cndTVspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTVspec"))
            If cndTVspec.Trim <> Nothing Then
                If cndspec <> cndTVspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        ElseIf e.Column.FieldName = "cndJspec" Or e.Column.FieldName = "cndTJspec" Then
            Dim cndJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndJspec"))
            Dim cndTJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTJspec"))
            If cndTJspec.Trim <> Nothing Then
                If cndJspec <> cndTJspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        End If
        View = Nothing
    End Sub

    ''' <summary>
    ''' The turnover grid uses the identical pair comparison, so a change to the pair columns must
    ''' be made here as well.
    ''' </summary>
    Private Sub grVwTurnOverBrok_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwTurnOverBrok.RowCellStyle
        Dim View As GridView = grVwTurnOverBrok
        If e.Column.FieldName = "cndspec" Or e.Column.FieldName = "cndTVspec" Then
            Dim cndspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndspec"))
            Dim cndTVspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTVspec"))
            If cndTVspec.Trim <> Nothing Then
                If cndspec <> cndTVspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        ElseIf e.Column.FieldName = "cndJspec" Or e.Column.FieldName = "cndTJspec" Then
            Dim cndJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndJspec"))
            Dim cndTJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTJspec"))
            If cndTJspec.Trim <> Nothing Then
                If cndJspec <> cndTJspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        End If
        View = Nothing
    End Sub

    ''' <summary>
    ''' The carry grid is the last of the five views that share this logic.
    ''' </summary>
    Private Sub grVwCarry_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwCarry.RowCellStyle
        Dim View As GridView = grVwCarry
        If e.Column.FieldName = "cndspec" Or e.Column.FieldName = "cndTVspec" Then
            Dim cndspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndspec"))
            Dim cndTVspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTVspec"))
            If cndTVspec.Trim <> Nothing Then
                If cndspec <> cndTVspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        ElseIf e.Column.FieldName = "cndJspec" Or e.Column.FieldName = "cndTJspec" Then
            Dim cndJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndJspec"))
            Dim cndTJspec As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns("cndTJspec"))
            ' The comparison is case-insensitive under Option Compare Text, but differences in
            ' spacing or number format still count as a mismatch.
            If cndTJspec.Trim <> Nothing Then
                If cndJspec <> cndTJspec Then
                    e.Appearance.ForeColor = Color.Red
                End If
            End If
        End If
        View = Nothing
    End Sub
End Class
