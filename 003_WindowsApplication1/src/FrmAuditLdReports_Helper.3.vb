' Loads audit query results into the audit grid and marks where paired before/after columns
' disagree. FillGridDetails rebuilds the grid from a fresh query, scans adjacent columns for
' OLD/NEW or LD/CCM name pairs, and passes each pair to setgridcolor, which adds red format
' conditions. OnCustomDrawCell is a separate custom-draw path that keeps previous and current
' field names in the shared mcPrevCurrFieldsName array across successive cell paints, so paint
' order decides which cells are compared. Option Compare Text makes the = and <> string
' comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.Skins
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraGrid.Columns
Imports System.Linq
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports DevExpress.Spreadsheet.Export
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports Microsoft.Office
Partial Friend Class FrmAuditLdReports_Helper
Implements IDisposable

    Public Sub OnCustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional ByVal pcField1Replace As String = "Ccm", _
                                   Optional ByVal pcField2Replace As String = "Ld")
        DrawString(e)

        If Not ValidateOnCustomDrawCell(sender, e) Then Exit Sub

        ' The first cell of a pair only fills slots 0 and 1; the next cell fills slots 2 and 3 and
        ' is compared against them.
        If mcPrevCurrFieldsName(0) Is Nothing Then
            AssignFieldValue(mcPrevCurrFieldsName(0), mcPrevCurrFieldsName(1), e.Column.FieldName, pcField1Replace, pcField2Replace)
            mcdisptext = e.DisplayText
        Else
            AssignFieldValue(mcPrevCurrFieldsName(2), mcPrevCurrFieldsName(3), e.Column.FieldName, pcField1Replace, pcField2Replace)
            lodrawindicator = False
            ' Negated form of: slots 0 and 2 equal and slots 1 and 3 different. Only then are this
            ' row's two named cells compared, trimmed and case-insensitively, so "Abc " and "abc"
            ' count as equal and leave the cell unpainted.
            If Not (mcPrevCurrFieldsName(0) <> mcPrevCurrFieldsName(2) OrElse mcPrevCurrFieldsName(1) = mcPrevCurrFieldsName(3)) Then
                If sender.GetRowCellDisplayText(e.RowHandle, mcPrevCurrFieldsName(1)).Trim <> sender.GetRowCellDisplayText(e.RowHandle, mcPrevCurrFieldsName(3)).Trim Then
                    ' The red fill covers the text drawn at the start, so DrawString runs again on
                    ' top of it.
                    e.Graphics.FillRectangle(Brushes.Red, e.Bounds)
                    DrawString(e)
                    lodrawindicator = True
                End If
            End If
            mcdisptext = e.DisplayText
            ' Shifting current names into the previous slots lets the next painted cell be
            ' compared with this one; clearing slots 2 and 3 leaves them free for the next
            ' assignment.
            mcPrevCurrFieldsName(0) = mcPrevCurrFieldsName(2)
            mcPrevCurrFieldsName(1) = mcPrevCurrFieldsName(3)
            mcPrevCurrFieldsName(2) = Nothing
            mcPrevCurrFieldsName(3) = Nothing
        End If
        ' Marks the cell as drawn so the grid skips its default painting.
        e.Handled = True
    End Sub


    Public Sub OnCustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs)
        e.Handled = True
        Dim brush As New SolidBrush(Color.Yellow)
        e.Info.ImageIndex = 6
        e.Graphics.FillRectangle(brush, e.Bounds)

        ' Width - 1 keeps the right edge of the border inside the bounds.
        e.Graphics.DrawRectangle(Pens.Black, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height)

        Dim Size As Size = e.Info.ImageCollection.GetImageListSize(e.Info.ImageCollection)
        Dim Bounds As System.Drawing.Rectangle = e.Bounds

        ' The divisions give Doubles that are converted to Integer for the Rectangle; a
        ' 40-pixel-wide indicator with 16-pixel images places the image at X + 12.
        e.Info.ImageCollection.DrawImageListImage(e.Cache, e.Info.ImageCollection, e.Info.ImageIndex, New System.Drawing.Rectangle(Bounds.X + (Bounds.Width - Size.Width) / 2, Bounds.Y + (Bounds.Height - Size.Height) / 2, Size.Width, Size.Height))

        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Returns False when the query gives no table or no rows, or when anything throws; True once
    ''' the grid is bound and formatted.
    ''' </summary>
    Public Function FillGridDetails() As Boolean
        Try
            Dim lcErrStr As String = String.Empty
            ' The grid is unbound first, so a failed query leaves it empty rather than showing the
            ' previous result.
            moFrm.grAuditBankDetails.DataSource = Nothing
            moFrm.mdtAuditData = Nothing
            Dim lcQuery As String = FillGridDetails_Query()
            moFrm.mdtAuditData = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If moFrm.mdtAuditData Is Nothing Then Return False

            moFrm.grvwAuditBankDetails.Columns.Clear()
            moFrm.grAuditBankDetails.DataSource = Nothing

            ' An empty result closes the splash screen, tells the user and reports failure.
            If moFrm.mdtAuditData.Rows.Count = 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                XtraMessageBox.Show(moFrm, "Data does not exists for the Criteria Specified", "Criteria Problem", MessageBoxButtons.OK)
                Return False
            End If
            moFrm.grAuditBankDetails.DataSource = moFrm.mdtAuditData.DefaultView
          



            ' Stopping at Count - 2 keeps Columns(j + 1) valid. IndexOf(...) = 0 means the
            ' upper-cased name starts with that prefix, so OldRate followed by NewRate, or LdAmt
            ' followed by CcmAmt, is highlighted; order within a pair matters.
            For j As Integer = 0 To moFrm.grvwAuditBankDetails.Columns.Count - 2
                If (UCase(moFrm.grvwAuditBankDetails.Columns(j).FieldName.Trim()).IndexOf("OLD") = 0 And UCase(moFrm.grvwAuditBankDetails.Columns(j + 1).FieldName.Trim()).IndexOf("NEW") = 0) Or (UCase(moFrm.grvwAuditBankDetails.Columns(j).FieldName.Trim()).IndexOf("LD") = 0 And UCase(moFrm.grvwAuditBankDetails.Columns(j + 1).FieldName.Trim()).IndexOf("CCM") = 0) Then
                    setgridcolor(moFrm.grvwAuditBankDetails.Columns(j).FieldName.Trim, moFrm.grvwAuditBankDetails.Columns(j + 1).FieldName.Trim)
                End If
            Next
            
            moFrm.grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
            ' These fixed widths need at least three columns; fewer throws into the Catch and
            ' returns False.
            moFrm.grvwAuditBankDetails.Columns(0).Width = 150
            moFrm.grvwAuditBankDetails.Columns(1).Width = 90
            moFrm.grvwAuditBankDetails.Columns(2).Width = 300
            
            For i As Integer = 0 To moFrm.grvwAuditBankDetails.Columns.Count - 1
                Dim lcField As String = moFrm.grvwAuditBankDetails.Columns(i).FieldName.Trim

                moFrm.grvwAuditBankDetails.Columns(i).OptionsColumn.ReadOnly = True
                moFrm.grvwAuditBankDetails.Columns(i).OptionsColumn.AllowEdit = False
                moFrm.grvwAuditBankDetails.Columns(i).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList


            Next


            moFrm.moRptHelper.GridOperation.FillFreezeColumns(moFrm.chkCboFreezeColumn)

            ' A count summary on the first column shows "Total Records (25)" for 25 rows.
            moFrm.grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            moFrm.grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = "Total Records ({0})"

            moFrm.grvwAuditBankDetails.BestFitColumns()
        Catch ex As Exception
            CatchOperations(ex, moFrm)
            Return False
        End Try
        Return True
    End Function

    Private Sub setgridcolor(ByVal gridcolumn1 As String, ByVal gridcolumn2 As String)
        Try
            ' Two conditions share one expression, one bound to each column, so both cells of a
            ' differing pair turn red: OldRate 5 beside NewRate 6 marks both, while equal values
            ' leave both unchanged.
            Dim formatCondition As New StyleFormatCondition()
            formatCondition.Condition = FormatConditionEnum.Expression
            formatCondition.Expression = "[" & gridcolumn1 & "]!=[" & gridcolumn2 & "]"
            formatCondition.Appearance.BackColor = Color.Red
            formatCondition.Appearance.Options.UseBackColor = True
            formatCondition.Column = moFrm.grvwAuditBankDetails.Columns(gridcolumn1)
            moFrm.grvwAuditBankDetails.FormatConditions.Add(formatCondition)
            Dim formatCondition2 As New StyleFormatCondition()
            formatCondition2.Condition = FormatConditionEnum.Expression
            formatCondition2.Expression = formatCondition.Expression
            formatCondition2.Appearance.BackColor = Color.Red
            formatCondition2.Appearance.Options.UseBackColor = True
            formatCondition2.Column = moFrm.grvwAuditBankDetails.Columns(gridcolumn2)
            moFrm.grvwAuditBankDetails.FormatConditions.Add(formatCondition2)
        Catch ex As Exception
            ' Errors are reported through CatchOperations and not rethrown, so FillGridDetails
            ' continues with the remaining pairs.
            CatchOperations(ex, moFrm)
        End Try
    End Sub
End Class
