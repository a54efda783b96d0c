' Loads audit rows into the grid of the frmAuditLDReports form and highlights places where a CCM
' column and its LD column disagree. CreateData runs the query from CreateScript through
' OraDatabaseClass.ListData and binds the resulting table. It also adds a red format condition for
' each adjacent CCM_/LD_ column pair and makes every column read-only. CreateMergeGroupRow and
' DrawRowIndicator are custom-draw handlers. CreateMergeGroupRow carries state between cells in
' arrCheck, so each result depends on the cells drawn before it. Option Compare Text makes every
' string comparison here case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports TORVEDOR.OraDB
Imports DevExpress.DataProcessing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.Mvvm
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Utils
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Office.Utils
Imports DevExpress.XtraSpreadsheet.Menu
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports DevExpress.Docs.Utils

Namespace Global.A
    Partial Friend Class AuditGridBuilder
        Implements IDisposable

        ''' <summary>
        ''' Form whose grid, result table, language strings and utilities every method reads, so it
        ''' must be set before any call.
        ''' </summary>
        Private context As WindowsApplication1.frmAuditLDReports
        ''' <summary>
        ''' Slots 0 and 1 hold the field pair from the previously handled cell and slots 2 and 3 the
        ''' current pair, so at least four elements are needed.
        ''' </summary>
        Private arrCheck() As String
        Private preGroupValue As String
        ''' <summary>
        ''' True only when the most recently handled cell was filled red because its two field
        ''' values differed.
        ''' </summary>
        Public isInsertAddNewLine As Boolean

        Public Sub CreateMergeGroupRow(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs, Optional Ccm As String = "Ccm", Optional Ld As String = "Ld")
            DrawLine(e)

            ' Cells failing this test keep the line already drawn but leave e.Handled false, so
            ' the grid also paints its default content.
            If hasCondFieldEc(sender, e) = False Then Return
            ' The first qualifying cell only records its field pair in slots 0 and 1, because
            ' there is nothing earlier to compare against.
            If Me.arrCheck(0) Is Nothing Then
                GetCcmCodeLDCode(Me.arrCheck(0), Me.arrCheck(1), e.Column.FieldName, Ccm, Ld)

                Me.preGroupValue = e.DisplayText
            Else
                GetCcmCodeLDCode(Me.arrCheck(2), Me.arrCheck(3), e.Column.FieldName, Ccm, Ld)

                Me.isInsertAddNewLine = False
                ' The values are compared only when the first field names match and the second
                ' names differ.
                If Me.arrCheck(0) = Me.arrCheck(2) AndAlso Me.arrCheck(1) <> Me.arrCheck(3) Then
                    ' Both values are trimmed and compared without regard to case, so "abc " and
                    ' "ABC" count as equal and get no red fill.
                    If sender.GetRowCellValue(e.RowHandle, Me.arrCheck(1)).Trim <> sender.GetRowCellValue(e.RowHandle, Me.arrCheck(3)).Trim Then
                        e.Graphics.FillRectangle(Brushes.Red, e.Bounds)
                        ' Redrawn because the red fill covers the line drawn at the start.
                        DrawLine(e)
                        Me.isInsertAddNewLine = True
                    End If
                End If

                Me.preGroupValue = e.DisplayText
                ' Moves the current pair into the previous slots and clears the current ones, so
                ' the next cell is compared with this one.
                Me.arrCheck(0) = Me.arrCheck(2)
                Me.arrCheck(1) = Me.arrCheck(3)
                Me.arrCheck(2) = Nothing
                Me.arrCheck(3) = Nothing
            End If


            e.Handled = True
        End Sub

        Public Sub DrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs)
            e.Handled = True
            Dim brush As SolidBrush = New SolidBrush(Color.Yellow)
            e.Info.ImageIndex = 6
            e.Graphics.FillRectangle(brush, e.Bounds)

            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height))
            Dim imageSize As Size = e.Info.ImageCollection.ImageSize(e.Info.ImageCollection)
            Dim r As Rectangle = e.Bounds
            ' Centers the image in the cell; for a bounds width of 40 and an image width of 16,
            ' the x offset is (40-16)/2 = 12.
            e.Info.ImageCollection.Draw(e.Cache, e.Info.ImageCollection, e.Info.ImageIndex, New Rectangle(CInt(r.X + (r.Width - imageSize.Width) / 2), CInt(r.Y + (r.Height - imageSize.Height) / 2), imageSize.Width, imageSize.Height))
            brush.Dispose()
        End Sub

        Public Function CreateData() As Boolean
            Try

                Dim sbWhere As String = String.Empty

                ' The grid is cleared before the query, so a failed query never leaves the old
                ' table on screen.
                context.grAuditBankDetails.DataSource = Nothing
                context.table_Search = Nothing
                Dim strWhere As String = CreateScript()

                context.table_Search = OraDatabaseClass.ListData(strWhere, gConnectionString, gDbUser, gDbSchemas(0), sbWhere, gDbOptions)

                ' A Nothing result returns False without any message.
                If context.table_Search Is Nothing Then Return False

                context.grvwAuditBankDetails.Columns.Clear()
                context.grAuditBankDetails.DataSource = Nothing
                If context.table_Search.Rows.Count = 0 Then
                    SplashScreenManager.CloseForm(False)
                    DevExpress.XtraEditors.XtraMessageBox.Show(context, (context.objLangue.C_NO_DATA_LABEL & " " & context.objLangue.C_NOT_AVAILABLE_LABEL_ret_frmAuditLDReports), context.objLangue.C_MESSAGE_LABEL_ret_frmAuditLDReports, MessageBoxButtons.OK)
                    Return False
                End If

                context.grvwAuditBankDetails.BestFitColumns()
                context.grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False

                context.grAuditBankDetails.DataSource = context.table_Search.DefaultView

                ' The loop stops at Count-2 so that i+1 is always a valid column index.
                For i = 0 To context.grvwAuditBankDetails.Columns.Count - 2
                    ' And binds tighter than Or. Any CCM_CODE_ name also starts with CCM_, and
                    ' LD_CODE_ starts with LD_, so the test amounts to a CCM_ column directly
                    ' followed by an LD_ column, for example CCM_BANK next to LD_BANK.
                    If UCase(context.grvwAuditBankDetails.Columns(i).FieldName.Trim).IndexOf("CCM_CODE_") = 0 And
                            UCase(context.grvwAuditBankDetails.Columns(i + 1).FieldName.Trim).IndexOf("LD_CODE_") = 0 Or
                            UCase(context.grvwAuditBankDetails.Columns(i).FieldName.Trim).IndexOf("CCM_") = 0 And
                            UCase(context.grvwAuditBankDetails.Columns(i + 1).FieldName.Trim).IndexOf("LD_") = 0 Then
                        FormatColumnGrid(context.grvwAuditBankDetails.Columns(i).FieldName.Trim, context.grvwAuditBankDetails.Columns(i + 1).FieldName.Trim)
                    End If
                Next

                For index = 0 To context.grvwAuditBankDetails.Columns.Count - 1
                    Dim colName = context.grvwAuditBankDetails.Columns(index).FieldName.Trim
                    context.grvwAuditBankDetails.Columns(index).OptionsColumn.ReadOnly = True
                    context.grvwAuditBankDetails.Columns(index).OptionsColumn.AllowEdit = False
                    context.grvwAuditBankDetails.Columns(index).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList
                Next

                context.objUtility.GridOperation.FillFreezeColumns(context.chkCboFreezeColumn)
                ' The footer of the first column shows the row count in n0 format, for example "
                ' 1,234".
                context.grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                context.grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = " {0:n0}"

            Catch ex As Exception
                ' Any exception is passed to HandleExceptionAskMail, and CreateData returns False.
                HandleExceptionAskMail(ex, context)
                Return False
            End Try

            Return True
        End Function

        Private Sub FormatColumnGrid(ByVal colCcmCode As String, ByVal colLdCode As String)
            Try
                Dim ccmColCondition As New DevExpress.XtraGrid.StyleFormatCondition()
                ccmColCondition.Condition = DevExpress.XtraGrid.FormatConditionEnum.Expression
                ' The expression compares the two fields row by row, with each field name wrapped
                ' in brackets.
                ccmColCondition.Expression = "[" & colCcmCode & "] <> [" & colLdCode & "]"
                ccmColCondition.Appearance.BackColor = Color.Red
                ccmColCondition.Appearance.Options.UseBackColor = True
                ' The second assignment replaces the first, so the red background is applied to
                ' cells of the LD column.
                ccmColCondition.Column = context.grvwAuditBankDetails.Columns(colCcmCode)
                ccmColCondition.Column = context.grvwAuditBankDetails.Columns(colLdCode)

                context.grvwAuditBankDetails.FormatConditions.Add(ccmColCondition)
            Catch ex As Exception
                HandleExceptionAskMail(ex, context)
            End Try
        End Sub

    End Class
End Namespace
