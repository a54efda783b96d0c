' Opens an exported text file in an already running Excel instance and turns it into a formatted
' report. Header text comes from the module's public string fields, which must be set before
' FormatExportedExcel runs. The sheet is laid out as header rows 1 to 8, column headings in row 9
' and data from row 10 down. The workbook is then saved, closed and reopened visibly. Any failure
' is passed to ErrorReporter with a line number parsed from the stack trace.
Option Compare Text
Imports WindowsApplication1
Imports LdSchil.A
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Global.A
Partial Friend Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' This field and the nine below it are read only by FormatExportedExcel: the first goes to A1,
    ''' the next three to A2:A4, the fifth plus the placement and job-title fields form row 5, and
    ''' the last three form rows 6 and 7.
    ''' </summary>
    Public c7084d039a98a48f4861450788d14c92f As String
    Public c4eb522841a93c196115ec849f2bea731 As String
    Public cc03ae8b8aefeb09c36415b50ecda3936 As String
    Public ccc9f62b7b5b493dea9f1aab0c3a3f54b As String
    Public c6214103d668048b6be2894ecc340fb38 As String
    Public mcReportPlacement As String
    Public mcReportJobTitle As String
    Public c0a7355ba03f235b1a55c7fd28ffe1207 As String
    Public c34cc3ee87a737d1e053aeb05a4b24389 As String
    Public c56a5f894ef1546588c645cae6a323c26 As String

    ''' <summary>
    ''' strCaption is appended directly to the message box title with no separator; intRows counts
    ''' data rows, so the data block spans rows 10 to intRows + 9 (for example, 50 rows gives 10 to
    ''' 59).
    ''' </summary>
    Public Sub FormatExportedExcel(strFileName As String, strTitle As String, strRange As String, intColumns As Integer,
                                         intRows As Integer, strCaption As String)
        Call ce87768d4dd4b83995dd7aa3ac1b20f80()
        Dim strTemp As String = ""
        Dim intTemp As Integer = 0
        Dim xlApp As Excel.Application = New Excel.Application
        Dim xlSheet As Excel.Worksheet = New Excel.Worksheet
        Dim xlActiveSheet As Excel.Worksheet = New Excel.Worksheet
        Dim strLine As String
        Dim intCol As Integer
        Dim intLineNo As Integer
        Dim ex As Exception
        Try
            ' The message box is modal, so the export does not start until the user dismisses it.
            DevExpress.XtraEditors.XtraMessageBox.Show("Start data export to" & vbNewLine & strFileName, "Export data" & strCaption)

            strLine = ""
            ' GetObject with no path attaches to an Excel instance that is already running; if
            ' none is running it raises an error, which goes to the Catch block.
            xlApp = GetObject(, "Excel.Application")

            xlApp.Workbooks.OpenText(strFileName)
            ' Shifts the cells at strRange down to make room for the header block above the
            ' exported data.
            xlApp(strRange).Insert(Excel.XlInsertShiftDirection.xlShiftDown)
            xlApp.Cells(1, 1) = c7084d039a98a48f4861450788d14c92f
            xlApp.Cells(1, 1).Font.Size = 12
            xlApp.Cells(1, 1).Font.Bold = True
            xlApp.Cells(1, 1).Font.ColorIndex = 3

            xlApp.Cells(2, 1) = c4eb522841a93c196115ec849f2bea731
            xlApp.Cells(3, 1) = cc03ae8b8aefeb09c36415b50ecda3936
            xlApp.Cells(4, 1) = ccc9f62b7b5b493dea9f1aab0c3a3f54b
            strLine = c6214103d668048b6be2894ecc340fb38
            ' For example, "X" with placement "P" and an empty job title gives "X, Penempatan: P".
            If Trim(mcReportPlacement) <> "" Then
                strLine = strLine & ", Penempatan: " & Trim(mcReportPlacement)
            End If
            If Trim(mcReportJobTitle) <> "" Then
                strLine = strLine & ", Jabatan: " & Trim(mcReportJobTitle)

            End If
            xlApp.Cells(5, 1) = strLine
            strLine = ""
            ' With more than two columns, all three filter parts share row 6; otherwise the third
            ' part moves to row 7. For example, with two columns and values A, B and C, row 6
            ' holds "- Peraturan: A, Range: B" (Trim removes the leading space) and row 7 holds ",
            ' C".
            If intColumns > 2 Then
                If Trim(c0a7355ba03f235b1a55c7fd28ffe1207) <> "" Then strLine = strLine & " - Peraturan: " & Trim(c0a7355ba03f235b1a55c7fd28ffe1207)
                If Trim(c34cc3ee87a737d1e053aeb05a4b24389) <> "" Then strLine = strLine & ", Range: " & Trim(c34cc3ee87a737d1e053aeb05a4b24389)
                If Trim(c56a5f894ef1546588c645cae6a323c26) <> "" Then strLine = strLine & ", " & Trim(c56a5f894ef1546588c645cae6a323c26)

                xlApp.Cells(6, 1) = Trim(strLine)
            Else
                If Trim(c0a7355ba03f235b1a55c7fd28ffe1207) <> "" Then strLine = strLine & " - Peraturan: " & Trim(c0a7355ba03f235b1a55c7fd28ffe1207)
                If Trim(c34cc3ee87a737d1e053aeb05a4b24389) <> "" Then strLine = strLine & ", Range: " & Trim(c34cc3ee87a737d1e053aeb05a4b24389)
                xlApp.Cells(6, 1) = Trim(strLine)

                strLine = If(Trim(c56a5f894ef1546588c645cae6a323c26) <> "", ", " & Trim(c56a5f894ef1546588c645cae6a323c26), "")

                xlApp.Cells(7, 1) = Trim(strLine)


            End If


            xlApp.Cells(8, 1) = strTitle
            xlApp.Cells(8, 1).Font.Name = "Microsoft Sans Serif"
            xlApp.Cells(8, 1).Font.Size = 12
            xlApp.Cells(8, 1).Font.Bold = True
            xlApp.Cells(8, 1).Font.ColorIndex = 3
            For intCol = 1 To intColumns
                xlApp.Cells(10, intCol).ColumnWidth = 90
            Next
            ' These row-wide settings run after the single-cell ones above, so A1 ends up at size
            ' 10, and A8's later ColorIndex 1 replaces its earlier 3.
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, intColumns)).Font.Color = 2701968
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, intColumns)).Font.Name = "Microsoft Sans Serif"
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, intColumns)).Font.Size = 10
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, intColumns)).Font.Bold = True
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, intColumns)).RowHeight = 30
            xlApp.Range(xlApp.Cells(2, 1), xlApp.Cells(8, intColumns)).Font.Name = "Microsoft Sans Serif"
            xlApp.Range(xlApp.Cells(2, 1), xlApp.Cells(8, intColumns)).Font.Size = 10
            xlApp.Range(xlApp.Cells(2, 1), xlApp.Cells(8, intColumns)).Font.Bold = False
            xlApp.Range(xlApp.Cells(2, 1), xlApp.Cells(8, intColumns)).RowHeight = 12
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(9, intColumns)).BorderAround(1, Excel.XlBorderWeight.xlThin)
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(9, intColumns)).Font.Bold = True
            xlApp.Range(xlApp.Cells(8, 1), xlApp.Cells(8, intColumns)).Font.ColorIndex = 1
            xlApp.Range(xlApp.Cells(8, 1), xlApp.Cells(8, intColumns)).RowHeight = 21
            xlApp.Range(xlApp.Cells(8, 1), xlApp.Cells(8, intColumns)).Font.Bold = True
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(9, intColumns)).RowHeight = 21
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(9, intColumns)).Font.ColorIndex = 2
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(9, intColumns)).Interior.Color = 13798740
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(9, intColumns)).Font.Name = "Microsoft Sans Serif"
            xlApp.Range(xlApp.Cells(10, 1), xlApp.Cells(intRows + 9, intColumns)).RowHeight = 18
            xlApp.Range(xlApp.Cells(10, 1), xlApp.Cells(intRows + 9, intColumns)).Font.Name = "Microsoft Sans Serif"
            xlApp.Range(xlApp.Cells(8, 1), xlApp.Cells(9, intColumns)).VerticalAlignment = DevExpress.Utils.VertAlignment.Center

            ' AutoFit sizes each column from the heading and data rows only, replacing the fixed
            ' width of 90 set above, so long header text in rows 1 to 8 does not widen the
            ' columns.
            xlApp.Range(xlApp.Cells(9, 1), xlApp.Cells(intRows + 9, intColumns + 1)).Columns.AutoFit()


            ' strRange is resolved again here, after the insert, so the styling applies to
            ' whatever now sits at that address.
            xlApp(strRange).BorderAround(1, Excel.XlBorderWeight.xlThin)
            xlApp(strRange).Interior.Pattern = 1
            xlApp(strRange).Font.Name = "Microsoft Sans Serif"
            xlApp(strRange).Font.Size = 10
            xlApp(strRange).Interior.Color = 14211288

            xlActiveSheet = xlApp.ActiveSheet
            ' Clearing AutoFilterMode removes any existing filter before a new one is applied to
            ' the range returned by the helper.
            xlActiveSheet.AutoFilterMode = False

            xlActiveSheet(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6147742)).AutoFilter(1)
            ' Selecting row 10 before FreezePanes keeps rows 1 to 9 fixed on screen while the data
            ' scrolls.
            xlApp.Range(xlApp.Cells(10, 1), xlApp.Cells(10, intColumns + 1)).EntireRow.Select()
            xlApp.ActiveWindow.FreezePanes = True
            xlApp.ActiveWindow.FreezePanes = True
            ' The changes are saved to strFileName, and the file is reopened and shown so the user
            ' sees the finished result.
            xlApp.ActiveWorkbook.Save()
            xlApp.ActiveWorkbook.Close()
            xlApp.Workbooks.Open(strFileName)
            xlApp.Visible = True

            Call ReleaseProcessMemory()

        Catch ex
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "on line", Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Text.RegularExpressions.Regex.Match(ex.StackTrace, "on line", Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    intLineNo = CInt(Val(ex.StackTrace.Substring(Text.RegularExpressions.Regex.Match(ex.StackTrace, "on line", Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 7)))
                End If
            End If
            ErrorReporter.ReportErrorDetails(intLineNo, ex.Message, "", "", mcLoginUserName, Nothing)

        End Try

    End Sub

End Module
End Namespace
