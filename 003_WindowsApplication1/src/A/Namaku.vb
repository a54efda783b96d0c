' ExportDataToExcel turns a quoted, delimited text export in the DIRTRF folder into a formatted
' Excel workbook. It opens the file in Excel and styles a fixed layout: a title in row 1, rows
' 2–11 above a column header in row 12, and data from row 13. It then freezes the top rows, saves
' the workbook as .xls beside the source and reopens it for the user. DIRTRF must be set before
' the call. On failure, the error goes to Class_Error.JKERROR and Excel is shut down. Option
' Compare Text makes the report-name Select Case case-insensitive.
Option Compare Text
Imports WindowsApplication1
Imports System.Data.OleDb
Imports System.XML
Imports System.IO
Imports System.Text.RegularExpressions
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraReports.Serialization
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.ServiceModel.Syndication
Imports DevExpress.XtraPrinting
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
Namespace Global.A
Partial Module Namaku
    ''' <summary>
    ''' Passed unchanged to Class_Error.JKERROR when the export fails; nothing in this method
    ''' assigns it.
    ''' </summary>
    Public PesanError As String
    ''' <summary>
    ''' Folder for both the source text file and the saved .xls; paths are built by appending "\"
    ''' and a name, so it is expected without a trailing backslash.
    ''' </summary>
    Public DIRTRF As String
    Sub ExportDataToExcel(ByVal SubReportFileName As String, ByVal sReportName As String, ByVal iColumnCount As Integer, ByVal sTitleReport As String)
        Dim xlsApp As Excel.Application = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor

            Call KillProses()
            ' The full SubReportFileName is appended to DIRTRF when opening, but only its base
            ' name is used for the .xls, e.g. "SJ01.txt" opens DIRTRF\SJ01.txt and saves
            ' DIRTRF\SJ01.xls.
            Dim xlsFileName As String = SubReportFileName
            Dim kataDepan As String = sReportName
            Dim PathName As String = Path.GetDirectoryName(SubReportFileName)
            Dim FileName As String = Path.GetFileNameWithoutExtension(SubReportFileName)
            Dim extension As String = Path.GetExtension(SubReportFileName)

            Dim vWaktuTeks As String = ""
            xlsApp = New Excel.Application
            Dim xlsBook As Excel.Workbook
            Dim xlsSheet As New Excel.Worksheet
            Dim xlsSheet2 As New Excel.Worksheet
            Dim loc As String = "SJ"

            Dim rowAkhir As Integer
            Dim dr As DialogResult
            dr = XtraMessageBox.Show("Excel Export Untuk " & FileName & ".xls", "Konfirmasi" & sTitleReport)

            ' Known report names override the caller's column count, and with Option Compare Text
            ' "sj" matches "SJ"; e.g. "NMPENDL" sets 19, so every styled range spans columns 1 to
            ' 19. Any other name keeps the value passed in.
            Select Case kataDepan
                Case "A5" : iColumnCount = 4
                Case "N" : iColumnCount = 28
                Case "SJ" : iColumnCount = 8
                Case "NMPENDL" : iColumnCount = 19
                Case "Rekap" : iColumnCount = 10
            End Select

            ' Every later call goes through the instance GetObject returns, not directly through
            ' the one created with New.
            xlsApp = GetObject(, "Excel.Application")
            ' The double-quote qualifier keeps quoted fields that contain delimiters in one cell;
            ' the opened file becomes the active workbook that the unqualified Range, Cells and
            ' ActiveSheet calls below act on.
            xlsApp.Workbooks.OpenText(Namaku.DIRTRF & "\" & xlsFileName, , , , Excel.XlTextQualifier.xlTextQualifierDoubleQuote)
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(1, iColumnCount)).Font.Color = 2701968
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(1, iColumnCount)).Font.Name = "Arial"
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(1, iColumnCount)).Font.Size = 10
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(1, iColumnCount)).Font.Bold = True
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(1, iColumnCount)).RowHeight = 30

            ' Rows 2–8 get plain 10pt text under the bold title row.
            xlsApp.Range(xlsApp.Cells(2, 1), xlsApp.Cells(8, iColumnCount)).Font.Name = "Arial"
            xlsApp.Range(xlsApp.Cells(2, 1), xlsApp.Cells(8, iColumnCount)).Font.Size = 10
            xlsApp.Range(xlsApp.Cells(2, 1), xlsApp.Cells(8, iColumnCount)).Font.Bold = False
            xlsApp.Range(xlsApp.Cells(2, 1), xlsApp.Cells(8, iColumnCount)).RowHeight = 12

            ' Row 10 is a bold black line; rows 9 and 11 are only given matching heights.
            xlsApp.Range(xlsApp.Cells(10, 1), xlsApp.Cells(10, iColumnCount)).Font.ColorIndex = 1
            xlsApp.Range(xlsApp.Cells(10, 1), xlsApp.Cells(10, iColumnCount)).Font.Name = "Arial"
            xlsApp.Range(xlsApp.Cells(10, 1), xlsApp.Cells(10, iColumnCount)).Font.Size = 10
            xlsApp.Range(xlsApp.Cells(10, 1), xlsApp.Cells(10, iColumnCount)).Font.Bold = True
            xlsApp.Range(xlsApp.Cells(10, 1), xlsApp.Cells(10, iColumnCount)).RowHeight = 12
            xlsApp.Range(xlsApp.Cells(9, 1), xlsApp.Cells(9, iColumnCount)).RowHeight = 12
            xlsApp.Range(xlsApp.Cells(11, 1), xlsApp.Cells(11, iColumnCount)).RowHeight = 12

            ' Row 12 is the column header: centered, wrapped, bold, filled, with a medium bottom
            ' border.
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).HorizontalAlignment = Excel.Constants.xlCenter
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).VerticalAlignment = Excel.Constants.xlCenter
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).WrapText = True
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).RowHeight = 15

            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Font.Bold = True
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous

            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Interior.Color = 13798740
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Font.ColorIndex = 2
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Interior.Pattern = Excel.Constants.xlBoth
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Font.Name = "Arial"
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Font.Size = 8
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).Font.Bold = True

            ' A pattern value of 1 is a solid fill.
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(12, iColumnCount)).Interior.Pattern = 1
            ' UsedRange row count gives the last row only when the used range starts in row 1; the
            ' data formatting below runs down to this row.
            rowAkhir = CInt(xlsApp.ActiveSheet.UsedRange.Rows.Count)

            xlsApp.Range(xlsApp.Cells(14, 1), xlsApp.Cells(rowAkhir, iColumnCount)).Font.Name = "Arial"
            xlsApp.Range(xlsApp.Cells(14, 1), xlsApp.Cells(rowAkhir, iColumnCount)).Font.Size = 8
            xlsApp.Range(xlsApp.Cells(14, 1), xlsApp.Cells(rowAkhir, iColumnCount)).Font.Bold = False
            xlsApp.Range(xlsApp.Cells(13, 1), xlsApp.Cells(rowAkhir, iColumnCount)).RowHeight = 12

            ' AutoFit starts at the header row, so the wide title text in rows 1–11 does not
            ' stretch the columns.
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(rowAkhir, iColumnCount)).Columns.AutoFit()
            xlsApp.Range(xlsApp.Cells(12, 1), xlsApp.Cells(12, iColumnCount)).BorderAround(1, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(11, iColumnCount)).Interior.Color = 14211288
            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(11, iColumnCount)).BorderAround(1, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(11, iColumnCount)).Interior.Pattern = 1
            ' Removing an existing .xls first means SaveAs does not stop at an overwrite prompt.
            If File.Exists(Namaku.DIRTRF & "\" & FileName & ".xls") Then File.Delete(Namaku.DIRTRF & "\" & FileName & ".xls")
            ' With row 14 selected, freezing panes keeps rows 1–13 visible while scrolling.
            xlsApp.Range(xlsApp.Cells(14, 1), xlsApp.Cells(14, iColumnCount + 1)).EntireRow.Select()

            xlsApp.ActiveWindow.FreezePanes = True
            ' xlWorkbookNormal writes the binary .xls format that matches the extension.
            xlsApp.ActiveWorkbook.SaveAs(Namaku.DIRTRF & "\" & FileName & ".xls", Excel.XlFileFormat.xlWorkbookNormal, , , , , Excel.XlSaveAsAccessMode.xlNoChange)
            xlsApp.ActiveWorkbook.Close()

            ' The workbook is left open in a visible Excel; the success path never quits or
            ' releases Excel.
            xlsBook = xlsApp.Workbooks.Open(Namaku.DIRTRF & "\" & FileName & ".xls")
            xlsApp.Visible = True
            Cursor.Current = Cursors.Arrow
        Catch ex As Exception
            ' Stays 0 unless the stack trace has "Exe.js:" followed by digits, e.g. "Exe.js:57"
            ' gives 57; a match at index 0 is not parsed.
            Dim buline As Integer
            If Regex.IsMatch(ex.StackTrace, "Exe.js:", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "Exe.js:", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    Integer.TryParse(Regex.Match(ex.StackTrace, "Exe.js:(\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value, buline)
                End If
            End If
            Class_Error.JKERROR(buline, ex.Message, "Table Order", "ExportDataToExcel", PesanError, Nothing)
            ' Excel is quit only on failure; turning off alerts stops Quit from waiting on a save
            ' prompt, and errors during cleanup are swallowed because the original error has
            ' already been reported.
            If xlsApp IsNot Nothing Then
                Try
                    xlsApp.DisplayAlerts = False
                    xlsApp.Quit()
                    Marshal.ReleaseComObject(xlsApp)
                Catch
                End Try
            End If
        End Try
    End Sub
End Module
End Namespace
