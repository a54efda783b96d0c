' Exports the audit trail data in dtData to a formatted Excel workbook. Clicking the Excel button
' raises a private event, and its handler writes the rows as tab-separated text to a timestamped
' .xls file under the report path. The handler then opens that file in Excel through COM interop,
' inserts two title rows and styles the header and second column. Before saving it as a
' macro-enabled .xlsm, it adds the row-highlighting macro from GetExcelCode; after reopening the
' workbook it deletes the macro's lines, then saves and shows it. Option Compare Text makes the
' "AUM" report-type check case-insensitive.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Runtime.CompilerServices
Imports D3.D3WebService
Imports Microsoft.Office.Interop

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Row and column counts here set the text layout, the styled ranges and the bounds inside the
    ''' generated macro, so dtData must be filled before an export.
    ''' </summary>
    Private dtData As DataTable
    ''' <summary>
    ''' Raised only by cmdExcel_Click and handled by ExportToExcel through its Handles clause.
    ''' </summary>
    Private Event ActionCreateNew As ActionCreateNewHandler

    Private Sub ExportToExcel() Handles Me.ActionCreateNew
        ' This check sits outside the Try, so an exception raised here reaches the catch in
        ' cmdExcel_Click.
        If Not (dtData.Rows.Count > 0) Then
            XtraMessageBox.Show("No data to export", "Audit Trail Report")
            Exit Sub
        End If
        ' The wait form is turned off only after the workbook has been made visible.
        WaitForm.Instance(MultiThreadKey, Me) = True

        ' Create file
        Dim FileNo As String = ""

        Try
            D3ReportKey.CheckReportPath()
            Dim dtm As DateTime = Now
            ' The 14-digit stamp, down to the second, names both the .xls text file and the .xlsm
            ' saved from it.
            FileNo = dtm.ToString("yyyyMMddHHmmss")
            ' Create a new StreamWriter
            Dim Writer As New System.IO.StreamWriter(D3ReportKey.ReportPath & "\" & FileNo & ".xls", False, System.Text.Encoding.Default)
            Dim ColNo As Integer = 0

            'Start With Full Export
            Writer.WriteLine("")

            'Write Header First
            Dim strHeader As String = ""

            ' Captions are joined with tabs, and the first non-blank caption starts the string.
            For j As Integer = 0 To dtData.Columns.Count - 1
                If Not strHeader.Trim = vbNullString Then
                    strHeader = strHeader & vbTab & dtData.Columns(j).Caption
                Else
                    strHeader = dtData.Columns(j).Caption
                End If
            Next
            ' With the blank line before and after, Excel reads row 1 as empty, row 2 as the
            ' header, row 3 as empty and data from row 4.
            Writer.WriteLine(strHeader)
            Writer.WriteLine("")

            'And So on
            Dim strline As String = ""
            For k As Integer = 0 To dtData.Rows.Count - 1

                strline = ""
                ' For the "AUM" report type only columns 0 to 3 are written, otherwise every
                ' column. Tabs are stripped from values so no value splits into extra cells, and
                ' each line ends with a tab.
                For n As Integer = 0 To CInt(IIf(D3ReportKey.ReportType = "AUM", 3, dtData.Columns.Count - 1))
                    strline = strline & dtData.Rows(k).Item(n).ToString.Trim.Replace(vbTab, "") & vbTab
                Next
                Writer.WriteLine(strline)
            Next

            'Close the File
            Writer.Close()


            'Create Excel Application and open file
            Dim xlTemplate = New Excel.Application()
            Dim xlShell = New Excel.Worksheet()

            Dim xlWSheet = New Excel.Worksheet()

            Dim xlWBook = ""

            ' The text file is opened in the Excel instance created above.

            xlTemplate.Workbooks.OpenText(D3ReportKey.ReportPath + "\" & FileNo & ".xls")

            'After successfully opening file add table header
            'Insert Header
            Dim objRange As Excel.Range = xlTemplate.Range(xlTemplate.Cells(1, 1), xlTemplate.Cells(2, dtData.Columns.Count - 1)).EntireRow


            ' Inserting two whole rows shifts everything down by two: the header moves to row 4,
            ' the blank line to row 5 and data starts at row 6.
            objRange.Insert(Excel.XlInsertShiftDirection.xlShiftDown, False)

            ' The title merge and header styling span the grid's column count, not dtData's.
            ColNo = grvwAuditBankDetails.Columns.Count
            xlTemplate.Range(xlTemplate.Cells(1, 1), xlTemplate.Cells(1, ColNo)).Merge(True)
            xlTemplate.Range(xlTemplate.Cells(1, 1), xlTemplate.Cells(1, ColNo)).EntireRow.RowHeight = 15


            xlTemplate.Cells(1, 1) = ReportCompHeader


            xlTemplate.Cells(1, 1).Font.FontStyle = "Bold"
            xlTemplate.Cells(1, 1).Font.Size = 12
            xlTemplate.Cells(1, 1).Font.Bold = True

            xlTemplate.Range(xlTemplate.Cells(2, 1), xlTemplate.Cells(2, ColNo)).Merge(True)
            xlTemplate.Range(xlTemplate.Cells(2, 1), xlTemplate.Cells(2, ColNo)).EntireRow.RowHeight = 15


            Dim strReportType As String = ""


            strReportType = ccboReportType.Text.Trim
            ' The subtitle reads like "Type from A to B", using the combo and date box texts as
            ' typed.
            xlTemplate.Cells(2, 1) = strReportType & " from " & dtxtDatefrom.Text.Trim & " to " & dtxtDateTo.Text.Trim

            xlTemplate.Cells(2, 1).Font.FontStyle = "Bold"
            xlTemplate.Cells(2, 1).Font.Size = 12
            xlTemplate.Cells(2, 1).Font.Bold = True
            'End 

            'Format the Table Header

            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).Interior.ColorIndex = 15
            ' Row 4 is the header row after the insert above.
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).EntireRow.RowHeight = 27
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).Font.Bold = True
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).WrapText = True
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

            xlTemplate.Range(xlTemplate.Cells(1, 1), xlTemplate.Cells(1, ColNo)).Interior.Pattern = 1

            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).Font.Name = "Arial"
            xlTemplate.Range(xlTemplate.Cells(4, 1), xlTemplate.Cells(4, ColNo)).Font.Size = 8

            ' With 10 data rows this shades column 2 from row 5 to row 15, covering the blank row
            ' 5 and data rows 6 to 15.
            xlTemplate.Range(xlTemplate.Cells(5, 2), xlTemplate.Cells(dtData.Rows.Count + 5, 2)).Interior.ColorIndex = 8
            xlTemplate.Range(xlTemplate.Cells(5, 2), xlTemplate.Cells(dtData.Rows.Count + 5, 2)).Interior.Pattern = 1


            ' Adds the generated macro to the first VB component; Excel allows this only when
            ' programmatic access to the VBA project is permitted.
            xlTemplate.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.AddFromString(GetExcelCode())


            ' Removes any same-named .xlsm so SaveAs does not hit an existing file.
            If IO.File.Exists(D3ReportKey.ReportPath + "\" & FileNo + ".xlsm") Then
                IO.File.Delete(D3ReportKey.ReportPath & "\" & FileNo + ".xlsm")
            End If

            xlTemplate.ActiveWorkbook.SaveAs(D3ReportKey.ReportPath & "\" & FileNo & ".xlsm", Excel.XlFileFormat.xlOpenXMLWorkbookMacroEnabled)
            xlTemplate.ActiveWorkbook.Close()

            xlTemplate.Workbooks.Open(D3ReportKey.ReportPath + "\" & FileNo & ".xlsm")
            ' After the reopen, every line of that module is deleted, so the saved workbook ends
            ' up without the macro.
            xlTemplate.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.DeleteLines(1, xlTemplate.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.CountOfLines)


            ' Selecting row 5 before setting FreezePanes keeps rows 1 to 4, the titles and header,
            ' fixed while scrolling.
            Dim objhide = xlTemplate.Range(xlTemplate.Cells(5, 1), xlTemplate.Cells(5, dtData.Columns.Count + 1)).EntireRow.Select()
            xlTemplate.ActiveWindow.FreezePanes = True


            xlTemplate.ActiveWorkbook.Save()


            xlTemplate.Visible = True

            WaitForm.Instance(MultiThreadKey, Nothing) = False

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, My.Forms.frmMain.mnuldclbrokaudittrailrpt)
            xlTemplate.DisplayFullScreen = True

        Catch ex As Exception
            ' Any failure after the Try begins, including COM errors, is passed to ToCatch with
            ' this form.
            ex.ToCatch(Me)
        End Try

    End Sub

    ''' <summary>
    ''' Builds VBA text for a SelectionChange handler that shades the selected row. With 10 rows and
    ''' 6 columns, selections in rows 5 to 15 colour columns 1 to 6 with index 35. If an exception
    ''' is caught, the function returns Nothing.
    ''' </summary>
    Public Function GetExcelCode() As String

        Try
            Dim VBACode As String = ""
            VBACode = VBACode + "Private Sub Worksheet_SelectionChange(ByVal Target As Range)" & vbCrLf
            VBACode = VBACode + "If Target.Row > 4 And Target.Row <=" & dtData.Rows.Count + 5 & " Then" & vbCrLf
            VBACode = VBACode + "Range(Cells(Target.Row, 1), Cells(Target.Row, " & dtData.Columns.Count & ")).Interior.ColorIndex = 35" & vbCrLf
            VBACode = VBACode + "Range(Cells(Target.Row, 1), Cells(Target.Row, " & dtData.Columns.Count & ")).Interior.Pattern = xlSolid" & vbCrLf
            VBACode = VBACode + "Range(Cells(Target.Row, 1), Cells(Target.Row, " & dtData.Columns.Count & ")).Interior.TintAndShade = 0" & vbCrLf
            VBACode = VBACode + "End If" & vbCrLf
            VBACode = VBACode + "End Sub" & vbCrLf
            Return VBACode
        Catch ex As Exception
            ex.ToCatch(Me)
        End Try
    End Function

    ''' <summary>
    ''' The export runs through the private event rather than a direct call to ExportToExcel.
    ''' </summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            RaiseEvent ActionCreateNew()
        Catch ex As Exception
            ex.ToCatch(Me)
        End Try
    End Sub
End Class
