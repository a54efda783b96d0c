' Takes a text report file already in the local work folder, opens it in a running Excel instance,
' inserts eight blank rows above its contents and fills them with header values held in
' module-level fields. It then styles the title row 8, the column-header row 9 (the file's first
' row after the shift) and the data rows from 10 onward, adds an autofilter and freezes the panes.
' The workbook is saved, closed and reopened visible so the user sees the result. Every later cell
' address assumes the eight-row shift, so the insert must run before any other step. Any exception
' is caught, a line number is pulled from its stack trace, and it is passed to ErrorReporter with
' the login user name.
Option Compare Text

Imports WindowsApplication1
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.PrintDialog
Imports System.IO
Imports System.IO.FileInfo
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridView
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Imports System.Net.Http.Headers
Imports System.Text.Json
Imports System.ServiceModel
Imports Renci.SshNet


Namespace Global.A
    Partial Module c7f04194d4a9fa2e68032f4981205acf0

        '----------------------------> Variable Report Header <------------------------------
        '----------------------------> Variable Report Header <------------------------------

        '--------------------------------------------> Report DTL
        Public Sub FormatDetailReportWorkbook(
ByVal fileName As String,
ByVal reportTitle As String,
ByVal columnCount As Integer,
ByVal rowCount As Integer,
ByVal captionText As String)

            Try
                ' Runs before any Excel work, so an exception it raises goes to the same catch and
                ' error report as the Excel steps.
                ce87768d4dd4b83995dd7aa3ac1b20f80()
                Dim counter As Integer = 0
                Dim excelApp As Microsoft.Office.Interop.Excel.Application
                Dim workSheet As New Microsoft.Office.Interop.Excel.Worksheet
                Dim activeSheet As New Microsoft.Office.Interop.Excel.Worksheet
                Dim headerText As String = ""
                Dim msgResult As DialogResult

                '----------------------------> Tampilkan Msg Box <------------------------------
                msgResult = XtraMessageBox.Show("File " & fileName, "Close File" & captionText)
                '----------------------------> Tampilkan Msg Box <------------------------------

                '----------------------------> Excel Open <------------------------------
                excelApp = GetObject(, "Excel.Application")
                ' GetObject with no path attaches to an Excel instance that is already running; if
                ' none is running it raises an error, which the catch handles. OpenText parses the
                ' file into a new workbook that becomes the active one. The path is
                ' LocalWorkFolder, a separator string from the lookup, and fileName; the same path
                ' is used again when the workbook is reopened below.
                excelApp.Workbooks.OpenText(LocalWorkFolder & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61106) & fileName)
                '----------------------------> Excel Open <------------------------------

                '----------------------------> Start Input Design Report Audit <------------------------------
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(8, columnCount)).Insert(Microsoft.Office.Interop.Excel.XlInsertShiftDirection.xlShiftDown)
                '----------------------------> Header <------------------------------
                excelApp.Cells(1, 1) = c7084d039a98a48f4861450788d14c92f
                ' These settings on A1 are overridden by the later row 1 and rows 1–8 styling, so
                ' A1 ends at size 10.
                excelApp.Cells(1, 1).Font.Size = 12
                excelApp.Cells(1, 1).Font.Bold = True
                ' CallByName sets a Font property, named by a string from the lookup, to 3 at run
                ' time.
                CallByName(excelApp.Cells(1, 1).Font, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6147622), CallType.Let, 3)
                ' Rows 2 to 4 take module-level values as they are, with no trimming.
                excelApp.Cells(2, 1) = c4eb522841a93c196115ec849f2bea731
                excelApp.Cells(3, 1) = cc03ae8b8aefeb09c36415b50ecda3936
                excelApp.Cells(4, 1) = ccc9f62b7b5b493dea9f1aab0c3a3f54b

                ' Row 5 starts from a base value, and each optional part is appended only when its
                ' trimmed source is not empty. Chr(10) & Chr(13) breaks the cell into lines.
                ' Example: base "A" and placement "B" give "A", then the looked-up separator, then
                ' "B".
                headerText = c6214103d668048b6be2894ecc340fb38
                If Trim(mcReportPlacement) <> "" Then
                    headerText = headerText + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6147643) + Trim(mcReportPlacement)
                End If
                If Trim(mcReportJobTitle) <> "" Then
                    headerText = headerText + Chr(10) & Chr(13) & Trim(mcReportJobTitle)
                End If
                If Trim(mcReportJobTitle) <> "" Then
                    headerText = headerText + Chr(10) & Chr(13) & Trim(mcReportJobTitle)
                End If

                excelApp.Cells(5, 1) = headerText

                ' Row 6 is built the same way from the JBR, NPWP and PKP values. Example: JBR "1",
                ' NPWP blank and PKP "2" give "JBR: 1", a line break, then "PKP: 2".
                headerText = ""
                If Trim(c0a7355ba03f235b1a55c7fd28ffe1207) <> "" Then
                    headerText = headerText + "JBR: " + Trim(c0a7355ba03f235b1a55c7fd28ffe1207)
                End If
                If Trim(c34cc3ee87a737d1e053aeb05a4b24389) <> "" Then
                    headerText = headerText + Chr(10) & Chr(13) & "NPWP: " & Trim(c34cc3ee87a737d1e053aeb05a4b24389)
                End If
                If Trim(c56a5f894ef1546588c645cae6a323c26) <> "" Then
                    headerText = headerText + Chr(10) & Chr(13) & "PKP: " & Trim(c56a5f894ef1546588c645cae6a323c26)
                End If
                ' Trim strips only the spaces around the combined text.
                excelApp.Cells(6, 1) = Trim(headerText)
                '----------------------------> Header <------------------------------

                '----------------------------> TITLE REPORT <------------------------------
                excelApp.Cells(8, 1) = reportTitle ' TITLE REPORT

                ' Sets a Font property, named by the lookup, to the same looked-up string that
                ' serves as the font name throughout this procedure.
                CallByName(excelApp.Cells(8, 1).Font, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(130960), CallType.Let, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3482889))
                excelApp.Cells(8, 1).Font.Size = 12
                excelApp.Cells(8, 1).Font.Bold = True
                CallByName(excelApp.Cells(8, 1).Font, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6147622), CallType.Let, 3)

                ' Row 10 is the first data row after the shift, and each of its columns 1 to
                ' columnCount gets a property named by the lookup set to 90.
                For colIndex = 1 To columnCount
                    CallByName(excelApp.Cells(10, colIndex), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6147719), CallType.Let, 90)
                Next colIndex

                '----------------------------> Header Style <------------------------------
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(1, columnCount)).Font.Color = 2701968
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(1, columnCount)).Font.Name = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3482889)
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(1, columnCount)).Font.Size = 10
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(1, columnCount)).Font.Bold = True
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(1, columnCount)).RowHeight = 30

                ' Rows 2 to 8 include the title row, so the title loses the bold set above. It is
                ' made bold again in the row 8 styling further down, and it ends at size 10
                ' because the rows 1–8 block is styled last.
                excelApp.Range(excelApp.Cells(2, 1), excelApp.Cells(8, columnCount)).Font.Name = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3482889)
                excelApp.Range(excelApp.Cells(2, 1), excelApp.Cells(8, columnCount)).Font.Size = 10
                excelApp.Range(excelApp.Cells(2, 1), excelApp.Cells(8, columnCount)).Font.Bold = False
                excelApp.Range(excelApp.Cells(2, 1), excelApp.Cells(8, columnCount)).RowHeight = 12

                '----------------------------> TITLE REPORT <------------------------------
                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(9, columnCount)).BorderAround(1, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                ' Outlines and bolds the column-header row, which came from the file's first line.
                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(9, columnCount)).Font.Bold = True
                '----------------------------> TITLE REPORT <------------------------------

                '----------------------------> TITLE REPORT <------------------------------
                excelApp.Range(excelApp.Cells(8, 1), excelApp.Cells(8, columnCount)).Font.ColorIndex = 1
                excelApp.Range(excelApp.Cells(8, 1), excelApp.Cells(8, columnCount)).RowHeight = 21
                excelApp.Range(excelApp.Cells(8, 1), excelApp.Cells(8, columnCount)).Font.Bold = True

                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(9, columnCount)).RowHeight = 21
                ' ColorIndex 2 in the default palette gives white text on the fixed fill color set
                ' next.
                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(9, columnCount)).Font.ColorIndex = 2
                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(9, columnCount)).Interior.Color = 13798740
                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(9, columnCount)).Font.Name = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3482889)

                '----------------------------> ISI DATA <------------------------------
                excelApp.Range(excelApp.Cells(10, 1), excelApp.Cells(rowCount + 9, columnCount)).RowHeight = 18
                ' Data rows run from 10 to rowCount + 9, so rowCount counts data lines without the
                ' header row. Example: with rowCount 50, rows 10 to 59 are styled.
                excelApp.Range(excelApp.Cells(10, 1), excelApp.Cells(rowCount + 9, columnCount)).Font.Name = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3482889)
                '----------------------------> ISI DATA <------------------------------
                '----------------------------> TITLE REPORT <------------------------------

                excelApp.Range(excelApp.Cells(8, 1), excelApp.Cells(9, columnCount)).VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
                ' AutoFit covers one column past columnCount.
                excelApp.Range(excelApp.Cells(9, 1), excelApp.Cells(rowCount + 9, columnCount + 1)).Columns.AutoFit()
                '----------------------------> TITLE REPORT <------------------------------

                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(8, columnCount)).BorderAround(1, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                '----------------------------> End Input Design Report Audit <------------------------------

                '----------------------------> Style Detail <------------------------------
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(8, columnCount)).Interior.Pattern = 1
                ' Interior.Pattern 1 is a solid fill, so the light gray RGB(216, 216, 216) covers
                ' the whole eight-row header block.
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(8, columnCount)).Font.Name = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3482889)
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(8, columnCount)).Font.Size = 10
                excelApp.Range(excelApp.Cells(1, 1), excelApp.Cells(8, columnCount)).Interior.Color = RGB(216, 216, 216)

                ' The active sheet is the one in the workbook created by OpenText.
                activeSheet = excelApp.ActiveSheet
                ' Clears any existing filter first, so the next call applies a new filter to the
                ' looked-up range instead of changing an old one.
                activeSheet.AutoFilterMode = False
                activeSheet.Range(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6147742)).AutoFilter(
         Field:=1)
                ' With row 10 selected, freezing splits the panes above it, so rows 1 to 9 stay in
                ' view while scrolling.
                excelApp.Range(excelApp.Cells(10, 1), excelApp.Cells(10, columnCount + 1)).EntireRow.Select()
                excelApp.ActiveWindow.FreezePanes = True
                excelApp.ActiveWindow.FreezePanes = True
                '----------------------------> Style Detail <------------------------------

                excelApp.ActiveWorkbook.Save()
                ' The workbook is saved to the same path, closed, and then reopened from that path
                ' and made visible for the user.
                excelApp.ActiveWorkbook.Close()

                excelApp.Workbooks.Open(LocalWorkFolder & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61106) & fileName)
                excelApp.Visible = True

                ' Reached only when every Excel step has succeeded.
                ReleaseProcessMemory()
            Catch ex As Exception
                ' Stays 0 when no line marker is found in the stack trace.
                Dim errorLine As Integer
                If Regex.IsMatch(ex.StackTrace, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68461), RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                    If Val(Regex.Match(ex.StackTrace, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68461), RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                        ' Reads the digits that start 6 characters after the looked-up marker.
                        ' Example: a match at index 120 makes the substring start at 126, and
                        ' "^\d+" takes leading "57" to give 57. Each regex call is limited to one
                        ' second. A match at index 0 is skipped by the check above.
                        errorLine = CInt(Val(Regex.Match(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68461), RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6), "^\d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Value))
                    End If
                End If

                ' Sends the parsed line number, the exception message, two looked-up strings and
                ' the current login user name.
                ErrorReporter.ReportErrorDetails(errorLine, ex.Message, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6587679), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595401), mcLoginUserName, Nothing)
            End Try
        End Sub
        '--------------------------------------------> Report DTL
    End Module
End Namespace
