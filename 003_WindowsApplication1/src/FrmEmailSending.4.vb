' Exports the rows of the grid view GrVwMain to a timestamped CSV file in the Report folder under
' the application's startup path, choosing the columns by the report type picked in CboReportType.
' GetPath writes a header built from every grid column's field name. For five report types it then
' writes a fixed list of fields per row. Four log report types are handed to
' exportemailfiledetails, which writes every column. Both methods store the path of the file they
' create in lcFileName. Option Compare Text makes the Select Case on the report type ignore case.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Full path of the most recent CSV written by either export method; a report type that matches
    ''' no case leaves it unchanged.
    ''' </summary>
    Dim lcFileName As String
    Private Sub GetPath()
        Dim Path As String = String.Empty
        Select Case CboReportType.Text
            Case "Data"
                ' The timestamp follows the prefix with no separator, so two exports of the same
                ' type within one second get the same name and the second overwrites the first.
                ' The Report folder must already exist, or opening the writer throws.
                lcFileName = Application.StartupPath & "\Report\Data" & Format(Now(), "dd-MMM-yyyy HHmmss") & ".csv"
                Dim sw As New StreamWriter(lcFileName)
                ' The header always lists all grid columns, while the rows below write a fixed
                ' list, so the two line up only when the grid's columns are exactly these fields
                ' in this order.
                For i As Integer = 0 To GrVwMain.Columns.Count - 1
                    Path = Path & GrVwMain.Columns(i).FieldName & ","
                Next

                If Path.Trim <> "" Then
                    ' Drops the trailing comma: for "A,B," the trimmed length is 4, so
                    ' Substring(0, 3) gives "A,B". With no columns the header is an empty line.
                    Path = Path.Substring(0, Path.Trim.Length - 1)
                End If

                sw.WriteLine(Path)
                ' Walks the view's row handles from 0 to RowCount - 1, reading each field by name
                ' through GetRowCellValue.
                For Y As Integer = 0 To GrVwMain.RowCount - 1
                    Path = ""
                    ' A cell value of Nothing concatenates as an empty string, so the field stays
                    ' and only its text is blank. A value with a comma, quote or line break is quoted.
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCNO")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCNAME")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCTYPE")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCSRC")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCDESC")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCDATE")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCEMAIL")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Location"))
                    sw.WriteLine(Path)
                Next
                sw.Close()
            ' Case labels must match the combo text except for letter case, so this spelling must
            ' match the combo's item exactly.
            Case "Data_With Retrival"
                lcFileName = Application.StartupPath & "\Report\Data_With_Ret" & Format(Now(), "dd-MMM-yyyy HHmmss") & ".csv"
                Dim sw As New StreamWriter(lcFileName)
                For i As Integer = 0 To GrVwMain.Columns.Count - 1
                    Path = Path & GrVwMain.Columns(i).FieldName & ","
                Next
                If Path.Trim <> "" Then
                    Path = Path.Substring(0, Path.Trim.Length - 1)
                End If

                sw.WriteLine(Path)

                For Y As Integer = 0 To GrVwMain.RowCount - 1
                    Path = ""
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCNAME")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DOCTYPE")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Location")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "FileCount"))
                    sw.WriteLine(Path)
                Next
                sw.Close()


            ' Same pattern as the cases above, with a four-field row layout.
            Case "Physical"
                lcFileName = Application.StartupPath & "\Report\Physi" & Format(Now(), "dd-MMM-yyyy HHmmss") & ".csv"
                Dim sw As New StreamWriter(lcFileName)
                For i As Integer = 0 To GrVwMain.Columns.Count - 1
                    Path = Path & GrVwMain.Columns(i).FieldName & ","
                Next
                If Path.Trim <> "" Then
                    Path = Path.Substring(0, Path.Trim.Length - 1)
                End If
                sw.WriteLine(Path)
                For Y As Integer = 0 To GrVwMain.RowCount - 1
                    Path = ""
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "LCDES")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Location")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Bin")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "FileCount"))
                    sw.WriteLine(Path)
                Next
                sw.Close()

            ' Eight fields per row, read by these exact field names.
            Case "Data Latest"
                lcFileName = Application.StartupPath & "\Report\Data_Latest" & Format(Now(), "dd-MMM-yyyy HHmmss") & ".csv"
                Dim sw As New StreamWriter(lcFileName)
                For i As Integer = 0 To GrVwMain.Columns.Count - 1
                    Path = Path & GrVwMain.Columns(i).FieldName & ","
                Next
                If Path.Trim <> "" Then
                    Path = Path.Substring(0, Path.Trim.Length - 1)
                End If
                sw.WriteLine(Path)
                For Y As Integer = 0 To GrVwMain.RowCount - 1
                    Path = ""
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Documentno")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DocumentName")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DocumentDate")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "VersionNo")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Location")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Reference1")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Reference2")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "IssuedToName"))
                    sw.WriteLine(Path)
                Next
                sw.Close()
            ' Six fields per row.
            Case "All Data"
                lcFileName = Application.StartupPath & "\Report\AllData" & Format(Now(), "dd-MMM-yyyy HHmmss") & ".csv"
                Dim sw As New StreamWriter(lcFileName)
                For i As Integer = 0 To GrVwMain.Columns.Count - 1
                    Path = Path & GrVwMain.Columns(i).FieldName & ","
                Next
                If Path.Trim <> "" Then
                    Path = Path.Substring(0, Path.Trim.Length - 1)
                End If
                sw.WriteLine(Path)
                For Y As Integer = 0 To GrVwMain.RowCount - 1
                    Path = ""
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DocumentName")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DocumentNo")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Bin")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "DocumentDate")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "EmpName")) & ","
                    Path = Path & CsvField(GrVwMain.GetRowCellValue(Y, "Location"))
                    sw.WriteLine(Path)
                Next
                sw.Close()
            ' These log reports write whatever columns the grid shows. The trimmed text becomes
            ' the file prefix, with spaces turned into underscores, for example "Audit_log".
            Case "Login Details", "Access log", "Audit log", "Checkout - Checkin log"
                exportemailfiledetails(CboReportType.Text.Trim)
            Case Else
                ' No file is written here.
                Dim result = XtraMessageBox.Show("Report format not found for" & Me.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Turns any value into one CSV field. Prefixing "" converts Nothing to an empty string. A
    ''' value containing a comma, quote, CR or LF is wrapped in quotes with inner quotes doubled, so
    ''' He said "hi", ok becomes "He said ""hi"", ok". Other values pass through unchanged.
    ''' </summary>
    Private Shared Function CsvField(ByVal value As Object) As String
        Dim text As String = "" & value
        If text.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & text.Replace("""", """""") & """"
        End If
        Return text
    End Function


    ''' <summary>
    ''' Writes every grid column in both the header and the rows, so the two always line up.
    ''' lcFileName is set before the file is opened, so after a failure it can name a file that was
    ''' never created. Any exception is caught and passed to ShowErr together with this form.
    ''' </summary>
    Public Sub exportemailfiledetails(ByVal lcoption As String)
        Try
            Dim Path As String = String.Empty
            lcFileName = Application.StartupPath & "\Report\" & lcoption.Replace(" ", "_") & Format(Now(), "dd-MMM-yyyy HHmmss") & ".csv"
            ' Using closes the writer even when a row throws partway, leaving the lines written so
            ' far in the file.
            Using sw As New StreamWriter(lcFileName)
            For i As Integer = 0 To GrVwMain.Columns.Count - 1
                Path = Path & GrVwMain.Columns(i).FieldName & ","
            Next
            If Path.Trim <> "" Then
                Path = Path.Substring(0, Path.Trim.Length - 1)
            End If
            sw.WriteLine(Path)
            For Y As Integer = 0 To GrVwMain.RowCount - 1
                Path = ""
                For k As Integer = 0 To GrVwMain.Columns.Count - 1
                    ' Each value is converted with ToString and trimmed before quoting, so a cell
                    ' of "  x " is written as x.
                    Path += CsvField(GrVwMain.GetRowCellValue(Y, GrVwMain.Columns(k).FieldName).ToString().Trim()) & ","
                Next
                ' Only the final separator is removed, so empty cells at the end of a row keep
                ' their fields.
                If Path.EndsWith(",") Then Path = Path.Substring(0, Path.Length - 1)
                sw.WriteLine(Path)
            Next
            End Using
        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub
End Class
