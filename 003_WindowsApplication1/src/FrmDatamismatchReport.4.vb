' Paints mismatched cells yellow in a DevExpress grid whose columns come in side-by-side pairs,
' and adds a row-count footer. Cell painting runs through grdMisMatchView_CustomDrawCell, which
' checks that the view has a data source and then picks one of three pair-comparison routines by
' the text of cmbOption. Each routine compares the drawn cell with the cell in the next column.
' CheckFormat reaches a similar highlight through a grid format condition, and Summary sets the
' footer count. Option Compare Text makes every = and <> string test in this code
' case-insensitive, including field-name pairing and the cmbOption match.
Option Compare Text

Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "1 Data Member"
    ''' <summary>
    ''' Used only inside DrawCellText, which creates and disposes it on each call, so it holds no
    ''' live brush between calls.
    ''' </summary>
    Private TextBrush As System.Drawing.SolidBrush
    ''' <summary>
    ''' Not declared WithEvents, so grdMisMatchView_CustomDrawCell has no Handles clause and runs
    ''' only if attached with AddHandler.
    ''' </summary>
    Private grdMisMatchView As DevExpress.XtraGrid.Views.Grid.GridView
#End Region
#Region "2 Procedure"
    '----------------Check Format----------------
    Private Sub CheckFormat(ByVal ColumnName1 As String, ByVal ColumnName2 As String)

        Try

            'Set the check format
            Dim FormatCondition1 As New DevExpress.XtraGrid.StyleFormatCondition
            FormatCondition1.Appearance.BackColor = Color.Yellow
            FormatCondition1.Appearance.Options.UseBackColor = True
            FormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Expression
            ' The empty-string pieces add nothing, so for ColumnName1 "CCMQty" and ColumnName2
            ' "CDSLQty" the grid evaluates "[CCMQty] <> [CDSLQty]" on each row.
            FormatCondition1.Expression = "[" + ColumnName1 + "]" + " <> " + "" + "[" + ColumnName2 + "]" + ""
            FormatCondition1.Column = grdMisMatchView.Columns.Item(ColumnName2)
            ' The second assignment replaces the first, so the yellow back color lands on
            ' ColumnName1's cells.
            FormatCondition1.Column = grdMisMatchView.Columns.Item(ColumnName1)
            'Add format condition
            grdMisMatchView.FormatConditions.Add(FormatCondition1)

        Catch ex As Exception
            ' Any failure before Add leaves the view without this condition; the error is only
            ' logged.
            LogException(ex, Nothing)
        End Try

    End Sub
    '----------------Show SUMMARY----------------
    Private Sub Summary()
        ' The footer is shown even when no summary is set below, so zero rows give an empty
        ' footer.
        grdMisMatchView.OptionsView.ShowFooter = True

        If grdMisMatchView.Columns.Count > 0 Then
            ' With exactly one row, the count appears only if column 1 of that row is non-blank,
            ' so a lone row with an empty second column gets no "Total Count" footer.
            If grdMisMatchView.RowCount = 1 Then

                ' There is no Try here, so a view with fewer than two columns or a Nothing cell
                ' value raises to the caller.
                With grdMisMatchView.GetRowCellValue(0, grdMisMatchView.Columns.Item(1)).ToString().Trim()
                    If .ToString().Trim() = "" Then

                    Else
                        'Set footer columns summary
                        grdMisMatchView.Columns.Item(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total Count->{0}")
                    End If
                End With

            ElseIf grdMisMatchView.RowCount > 1 Then
                'Set footer columns summary
                grdMisMatchView.Columns.Item(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total Count->{0}")
            End If
        End If

    End Sub
#End Region
#Region "2 Event"
#Region "GridView Settings"
    '--------------------------------------------------------------------------------------------
    '--------------RowCell Custom Draw--------------
    Private Sub RowCellDrawAgainst2Tables(ByVal ccmgrid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional ByVal mainCompany As String = "Own", Optional ByVal againstCompany As String = "Ccm")
        Try
            Dim Idx As Integer
            ' The absolute index is used to index the Columns collection, so pairing follows the
            ' collection order whatever the visible order.
            Idx = e.Column.AbsoluteIndex
            ' The last column has no right-hand partner, so it is never compared.
            If Idx >= ccmgrid.Columns.Count - 1 Then
                Exit Sub
            End If

            ' Pairs are found by name: dropping 3 leading characters from this field and 4 from
            ' the next must leave the same text, as "CCMQty" and "CDSLQty" both leave "Qty".
            If (ccmgrid.Columns.Item(Idx).FieldName.Substring(3).ToString.Trim = ccmgrid.Columns.Item(Idx + 1).FieldName.Substring(4).ToString.Trim()) Then

                ' When both values are present they are trimmed and compared case-insensitively,
                ' so "abc " and "ABC" count as equal.
                If Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then

                    If ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx)).ToString().Trim.ToString.Trim <> ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1)).ToString().Trim.ToString.Trim Then
                        ' Only the left cell of a pair is painted, because the right column is
                        ' then compared with the column after it.
                        e.Appearance.BackColor = Color.Yellow
                    Else

                    End If

                ElseIf Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then

                    ' A value set against a DBNull partner counts as a mismatch only when it is
                    ' non-blank after trimming; two DBNulls never highlight.
                    If ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx)).ToString().Trim <> "" Then e.Appearance.BackColor = Color.Yellow

                ElseIf IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1)).ToString().Trim <> "" Then e.Appearance.BackColor = Color.Yellow

                End If
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pairing and null rules as RowCellDrawAgainst2Tables, e.g. "CCMQty" paired with
    ''' "CDSLQty".
    ''' </summary>
    Private Sub RowCellDrawCCMandCDSL(ByVal ccmgrid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional ByVal mainCompany As String = "CCM", Optional ByVal againstCompany As String = "CDSL")
        Try
            Dim Idx As Integer
            Idx = e.Column.AbsoluteIndex
            If Idx >= ccmgrid.Columns.Count - 1 Then Exit Sub
            ' A field name shorter than the stripped prefix makes Substring throw; the catch logs
            ' it and the cell is drawn without highlight.
            If (ccmgrid.Columns.Item(Idx).FieldName.Substring(3).ToString.Trim = ccmgrid.Columns.Item(Idx + 1).FieldName.Substring(4).ToString.Trim()) Then
                If Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If (ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx)).ToString().Trim <> ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1)).ToString().Trim) Then
                        e.Appearance.BackColor = Color.Yellow
                    Else
                    End If
                ElseIf Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If (ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx)).ToString.Trim <> "") Then e.Appearance.BackColor = Color.Yellow
                ElseIf IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If (ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1)).ToString.Trim <> "") Then e.Appearance.BackColor = Color.Yellow
                End If
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same logic again, e.g. "CCMQty" paired with "NSDLQty".
    ''' </summary>
    Private Sub RowCellDrawCCMandNSDL(ByVal ccmgrid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional ByVal mainCompany As String = "CCM", Optional ByVal againstCompany As String = "NSDL")
        Try
            Dim Idx As Integer
            Idx = e.Column.AbsoluteIndex
            If Idx >= ccmgrid.Columns.Count - 1 Then Exit Sub
            If (ccmgrid.Columns.Item(Idx).FieldName.Substring(3).ToString.Trim = ccmgrid.Columns.Item(Idx + 1).FieldName.Substring(4).ToString.Trim()) Then
                If Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If (ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx)).ToString().Trim <> ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1)).ToString().Trim) Then
                        e.Appearance.BackColor = Color.Yellow
                    Else
                    End If
                ElseIf Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If (ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx)).ToString.Trim <> "") Then e.Appearance.BackColor = Color.Yellow
                ElseIf IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx))) And Not IsDBNull(ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1))) Then
                    If (ccmgrid.GetRowCellValue(e.RowHandle, ccmgrid.Columns.Item(Idx + 1)).ToString.Trim <> "") Then e.Appearance.BackColor = Color.Yellow
                End If
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    Private Sub DrawCellText(ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If IsDBNull(e.DisplayText) Then

        Else
            ' The brush takes the cell's current fore color, so text keeps whatever color the
            ' appearance already holds.
            TextBrush = New SolidBrush(e.Appearance.ForeColor)
            ' Text is drawn inside e.Bounds with no alignment or trimming settings of its own.
            e.Graphics.DrawString(e.DisplayText, e.Appearance.Font, TextBrush, e.Bounds)
            TextBrush.Dispose()
        End If
    End Sub
    Private Sub grdMisMatchView_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try
            ' A view without a data source is skipped before any cell value is read.
            If Not IsViewValid(sender, e) Then Exit Sub
            ' Negative handles are not data rows, so they are never compared.
            If e.RowHandle > -1 Then
                ' Only these three texts select a routine; any other cmbOption text leaves every
                ' cell unhighlighted. Because e.Handled is never set, the grid still paints the
                ' cell itself using the changed BackColor.
                If cmbOption.Text = "Option1" Then
                    RowCellDrawAgainst2Tables(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), e, "Option1", "MainOption")
                ElseIf cmbOption.Text = "Option2" Then
                    RowCellDrawCCMandCDSL(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), e, "MainOption", "Option2")
                ElseIf cmbOption.Text = "Option3" Then
                    RowCellDrawCCMandNSDL(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), e, "MainOption", "Option3")
                End If
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    Private Function IsViewValid(ByVal sender As Object, ByVal e As Object) As Boolean
        ' DataSource is read late-bound from an Object, so a sender without that member throws at
        ' run time; in the draw handler that error is logged.
        If sender.DataSource Is Nothing Then Return False Else Return True
    End Function
    ''' <summary>
    ''' Same test as IsViewValid; the result depends only on sender.
    ''' </summary>
    Private Function IsViewValid2(ByVal sender As Object, ByVal e As Object) As Boolean
        If sender.DataSource Is Nothing Then Return False Else Return True
    End Function
    Private Function IsViewValid3(ByVal sender As Object, ByVal e As Object) As Boolean
        If sender.DataSource Is Nothing Then Return False Else Return True
    End Function
#End Region

#End Region


End Class
