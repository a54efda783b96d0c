' Writes the four brokerage grids on this form to dated text files in Pub_Dir, one file per grid,
' each ending with a fixed trailer line. Exporttotextfile builds the shared date-based name once,
' then handles the jobbing, delivery, turnover and extra grids in that order. Each grid must pass
' IsGridViewValid before its file is opened, so a failure there stops the export and no later file
' is written. Option Compare Text makes the string equality tests here, such as the blank
' SchemeCode checks, case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds only the date part plus extension, e.g. "05032024.txt", which each output name
    ''' prefixes with its own letters.
    ''' </summary>
    Dim strInputFile As String
    ''' <summary>
    ''' Shared buffer for the row being written, reset to empty before each row is built.
    ''' </summary>
    Dim strRecord As String
    ''' <summary>
    ''' Full file names for the jobbing, delivery, turnover and extra exports, set just before each
    ''' file is opened.
    ''' </summary>
    Dim strOutputFile As String
    Dim strOutputDelivery As String
    Dim strOutputTurnover As String
    Dim strOutputExtraFile As String

    ''' <summary>
    ''' Runs the four exports in sequence, reusing one StreamWriter variable so the Finally block
    ''' can dispose whichever file was open when an error occurred.
    ''' </summary>
    Private Sub Exporttotextfile()
        Dim file As System.IO.StreamWriter = Nothing
        Try
            Dim strline As String = ""
            Dim strlineDeliv As String = ""
            Dim strlineTurnover As String = ""
            Dim strlineExtra As String = ""

            ' For 5 March 2024 this gives "05032024.txt", so the files become EQ05032024.txt,
            ' E05032024.txt, T05032024.txt and X05032024.txt.
            strInputFile = Now.ToString("ddMMyyyy") & ".txt"
            strline = ChrW(34) & "EQL" & strInputFile
            strOutputFile = "EQ" & strInputFile

            If Not IsGridViewValid(grvwldjobbingbrokerage) Then Exit Sub
            ' The False argument overwrites any same-day file rather than appending to it, and the
            ' text is written in the system's default ANSI encoding.
            file = New System.IO.StreamWriter(Pub_Dir & strOutputFile, False, System.Text.Encoding.Default)
            With grvwldjobbingbrokerage
                ' Commits any cell still being edited so that GetRowCellValue reads the edited
                ' value, not the previous one.
                .CloseEditor()
                .ValidateEditor()
                For introw As Integer = 0 To .RowCount - 1
                    ' Rows are read top down and the first blank SchemeCode ends the loop, so
                    ' filled rows placed after a blank one are never exported.
                    If Not (.GetRowCellValue(introw, "SchemeCode").ToString().Trim() = "") Then
                        strRecord = ""
                        ' Each value is followed by a quote and a comma, e.g. SchemeCode S1 and
                        ' Circular C2 start the line as S1",C2", and the firm from leFirm is
                        ' written in the second-to-last field of every row.
                        strRecord &= .GetRowCellValue(introw, "SchemeCode") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Circular") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "ScripGroups") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Version") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Fromdate") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Todate") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Category").ToString() & ChrW(34) & ","
                        strRecord &= (leFirm.EditValue).ToString().Trim() & ChrW(34) & ","
                        ' ClientCode closes the line with no quote or comma after it.
                        strRecord &= (.GetRowCellValue(introw, "ClientCode")).ToString()

                        file.WriteLine(strRecord)
                    Else
                        Exit For
                    End If
                Next
            End With
            ' Every file ends with this quoted trailer, even when no rows were written.
            file.WriteLine(ChrW(34) & "END OF FILE" & ChrW(34))
            file.Close()
            file.Dispose()

            strlineDeliv = ChrW(34) & "EQL" & strInputFile
            strOutputDelivery = "E" & strInputFile

            If Not IsGridViewValid(grvwlddeliverybrokerage) Then Exit Sub

            file = New System.IO.StreamWriter(Pub_Dir & strOutputDelivery, False, System.Text.Encoding.Default)
            With grvwlddeliverybrokerage
                .CloseEditor()
                .ValidateEditor()
                For introw As Integer = 0 To grvwlddeliverybrokerage.RowCount - 1
                    ' Here a Nothing SchemeCode skips that row and the loop moves on, while a
                    ' blank one still ends the loop.
                    If (Not .GetRowCellValue(introw, "SchemeCode") Is Nothing) Then
                        If Not (.GetRowCellValue(introw, "SchemeCode").ToString().Trim() = "") Then
                            strRecord = ""
                            strRecord &= .GetRowCellValue(introw, "SchemeCode") + (ChrW(34) & ",")
                            strRecord &= .GetRowCellValue(introw, "Circular") + (ChrW(34) & ",")
                            strRecord &= .GetRowCellValue(introw, "ScripGroups") + (ChrW(34) & ",")
                            strRecord &= .GetRowCellValue(introw, "Version") + (ChrW(34) & ",")
                            strRecord &= .GetRowCellValue(introw, "Fromdate") + (ChrW(34) & ",")
                            strRecord &= .GetRowCellValue(introw, "Todate") + (ChrW(34) & ",")
                            strRecord &= .GetRowCellValue(introw, "Category").ToString() & ChrW(34) & ","
                            strRecord &= (leFirm.EditValue).ToString().Trim() & ChrW(34) & ","
                            strRecord &= (.GetRowCellValue(introw, "ClientCode")).ToString()

                            file.WriteLine(strRecord)
                        Else
                            Exit For
                        End If
                    End If
                Next
            End With
            file.WriteLine(ChrW(34) & "END OF FILE" & ChrW(34))
            file.Close()
            file.Dispose()

            strlineTurnover = ChrW(34) & "EQL" & strInputFile
            strOutputTurnover = "T" & strInputFile

            If Not IsGridViewValid(grvwldturnoverbrokerage) Then Exit Sub

            file = New System.IO.StreamWriter(Pub_Dir & strOutputTurnover, False, System.Text.Encoding.Default)
            With grvwldturnoverbrokerage
                .CloseEditor()
                .ValidateEditor()
                For introw As Integer = 0 To grvwldturnoverbrokerage.RowCount - 1
                    If Not (.GetRowCellValue(introw, "SchemeCode").ToString().Trim() = "") Then
                        strRecord = ""
                        strRecord &= .GetRowCellValue(introw, "SchemeCode") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Circular") + (ChrW(34) & ",")
                        ' The turnover file has the same layout as the others except that
                        ' TurnOverFrom takes the third field.
                        strRecord &= .GetRowCellValue(introw, "TurnOverFrom") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Version") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Fromdate") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Todate") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Category").ToString() & ChrW(34) & ","
                        strRecord &= (leFirm.EditValue).ToString().Trim() & ChrW(34) & ","
                        strRecord &= (.GetRowCellValue(introw, "ClientCode")).ToString()

                        file.WriteLine(strRecord)
                    Else
                        Exit For
                    End If
                Next
            End With
            file.WriteLine(ChrW(34) & "END OF FILE" & ChrW(34))
            file.Close()
            file.Dispose()

            strlineExtra = ChrW(34) & "EQL" & strInputFile
            strOutputExtraFile = "X" & strInputFile

            If Not IsGridViewValid(grvwextrabrokerage) Then Exit Sub

            file = New System.IO.StreamWriter(Pub_Dir & strOutputExtraFile, False, System.Text.Encoding.Default)
            With grvwextrabrokerage
                .CloseEditor()
                .ValidateEditor()
                For introw As Integer = 0 To grvwextrabrokerage.RowCount - 1
                    ' For the extra grid a Nothing SchemeCode ends the loop, just as a blank one
                    ' does.
                    If (.GetRowCellValue(introw, "SchemeCode") Is Nothing) Then Exit For
                    If Not (.GetRowCellValue(introw, "SchemeCode").ToString().Trim() = "") Then
                        strRecord = ""
                        strRecord &= .GetRowCellValue(introw, "SchemeCode") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Circular") + (ChrW(34) & ",")
                        ' ChargeCode takes the third field in the extra file.
                        strRecord &= .GetRowCellValue(introw, "ChargeCode") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Version") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Fromdate") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Todate") + (ChrW(34) & ",")
                        strRecord &= .GetRowCellValue(introw, "Category").ToString() & ChrW(34) & ","
                        strRecord &= (leFirm.EditValue).ToString().Trim() & ChrW(34) & ","
                        strRecord &= (.GetRowCellValue(introw, "ClientCode")).ToString()

                        file.WriteLine(strRecord)
                    Else
                        Exit For
                    End If
                Next
            End With
            file.WriteLine(ChrW(34) & "END OF FILE" & ChrW(34))
            file.Close()
            file.Dispose()
        Catch ex As Exception
            ' Any exception, including one from a null cell value, ends the whole export, so only
            ' the files finished before it are complete.
            Functions.Show_Error_Message(ex, Me)
        Finally
            ' Disposes a writer left open by an exception; after a normal finish it disposes the
            ' last writer a second time.
            If file IsNot Nothing Then file.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Expects the grid's DataSource to be a DataView and counts the rows of the table built from
    ''' it.
    ''' </summary>
    Private Function GetDataSourcecount(ByRef gvGrid As GridView) As Integer
        If Not gvGrid.DataSource Is Nothing Then
            Return TryCast(gvGrid.DataSource, DataView).ToTable.Rows.Count
        Else
            ' Nothing converts to 0 for an Integer, so a grid with no data source reports zero
            ' rows.
            Return Nothing
        End If
    End Function

End Class
