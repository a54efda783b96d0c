' Exports report data to Excel: a stored procedure writes a delimited file on the server, the file
' is downloaded into the local output folder, and Excel reformats it and saves it as an .Xls
' workbook. CreateFile_Excel and CreateUTIFile_Excel build the procedure parameters, check the
' reply and call FormatExcel with a default column count. FormatExcel treats rows 1 to 11 as a
' title block, row 12 as column headings and rows 13 onward as data. The module also holds helpers
' for deleting temporary CSV files, trimming the process working set and making random names, all
' reading shared module-level folder and login values.
Option Compare Text

Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Reflection

Imports System.ServiceModel

Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports Microsoft.Office.Interop

Imports CCMService.Entity
Imports System.Web.Script.Serialization

Imports CCMService
Imports System.IO.Compression

Imports DevExpress.XtraEditors

Partial Module generalmodule

    ''' <summary>
    ''' The file is located by joining gcLocalOutPutFolder and tcFilename, but the saved workbook
    ''' keeps only the bare name. For example, "out\abc.csv" is opened from the output folder's
    ''' "out" subfolder and saved as "abc.Xls" directly in the output folder. tnMaxColumns sets the
    ''' width of every range styled below.
    ''' </summary>
    Sub FormatExcel(tcFilename As String, tcOptionname As String, tnMaxColumns As Integer, lcformname As String)
        Dim lcFileExt As String
        Dim lcLocalFile As String
        Dim lcFileDir As String, lcFilename As String, lnRows As Integer
        Dim oExcel As Object
        Dim oBook As Object, lcOption As String
        Dim oSheet As Object

        Dim lcFileAddress As String
        Dim lcFile As String

        Try
            Cursor.Current = Cursors.WaitCursor
            SetCompanydetails()

            lcLocalFile = tcFilename
            lcOption = tcOptionname

            lcFileDir = Path.GetDirectoryName(tcFilename)
            lcFilename = Path.GetFileNameWithoutExtension(tcFilename)
            lcFileExt = Path.GetExtension(tcFilename)

            lcFileAddress = ""

            ' All later Range, Cells and ActiveSheet calls go to this new Excel instance, whose
            ' active sheet becomes the one opened by OpenText.
            oExcel = New Microsoft.Office.Interop.Excel.Application
            oBook = New Microsoft.Office.Interop.Excel.Workbook
            oSheet = New Microsoft.Office.Interop.Excel.Worksheet
            lcFile = ""


            XtraMessageBox.Show("File Exported Successfully To : " & lcFilename & ".Xls", "ZENSATRO - " & lcformname)


            ' Under Option Compare Text the match ignores case, so "clientfranking" also gives 4
            ' columns. Any other option keeps the caller's value, as with the " " that
            ' CreateUTIFile_Excel passes.
            Select Case lcOption
                Case "CLIENTFRANKING"
                    tnMaxColumns = 4
                Case "CDSL MASTERPOA DETAILS"
                    tnMaxColumns = 28
                Case "NSDL POA Mapping Master"
                    tnMaxColumns = 8
                Case "Inward Outward Master"
                    tnMaxColumns = 19
                Case "Forms Inventory Master"
                    tnMaxColumns = 10
            End Select

            ' The Excel instance started above is used. The downloaded file is opened as delimited text,
            ' with double quotes marking text fields.
            oExcel.Workbooks.OpenText(gcLocalOutPutFolder & "\" & lcLocalFile, , , , Excel.XlTextQualifier.xlTextQualifierDoubleQuote)

            ' Rows 1 to 11 form the title block, with row 1 bold and taller and row 10 bold.
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, tnMaxColumns)).Font.Color = 2701968
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, tnMaxColumns)).Font.Name = "Arial"
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, tnMaxColumns)).Font.Size = 10
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, tnMaxColumns)).Font.Bold = True
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(1, tnMaxColumns)).RowHeight = 30

            oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, tnMaxColumns)).Font.Name = "Arial"
            oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, tnMaxColumns)).Font.Size = 10
            oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, tnMaxColumns)).Font.Bold = False
            oExcel.Range(oExcel.Cells(2, 1), oExcel.Cells(8, tnMaxColumns)).RowHeight = 12

            oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(10, tnMaxColumns)).Font.ColorIndex = 1
            oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(10, tnMaxColumns)).Font.Name = "Arial"
            oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(10, tnMaxColumns)).Font.Size = 10
            oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(10, tnMaxColumns)).Font.Bold = True
            oExcel.Range(oExcel.Cells(10, 1), oExcel.Cells(10, tnMaxColumns)).RowHeight = 12

            oExcel.Range(oExcel.Cells(9, 1), oExcel.Cells(9, tnMaxColumns)).RowHeight = 12
            oExcel.Range(oExcel.Cells(11, 1), oExcel.Cells(11, tnMaxColumns)).RowHeight = 12

            ' Row 12 is styled as the heading row: centred, wrapped, bold, filled and given a
            ' medium bottom border.
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).HorizontalAlignment = Excel.Constants.xlCenter
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).VerticalAlignment = Excel.Constants.xlCenter
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).WrapText = True
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).RowHeight = 15
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Font.Bold = True
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Interior.Color = &HD2CFCC
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Font.ColorIndex = 2
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Interior.Pattern = Excel.Constants.xlBoth

            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Font.Name = "Arial"
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Font.Size = 8
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).Font.Bold = True

            ' This stops at row 11, so the pattern set on row 12 stays. Rows
            ' 1 to 11 get a fill and a solid pattern further down.
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(11, tnMaxColumns)).Interior.Pattern = Excel.Constants.xlNone

            ' UsedRange starts at A1 for this text file, so its row count is the last filled row.
            ' With fewer than 13 rows, the two corners still make a range, running from lnRows up
            ' to row 13.
            lnRows = oExcel.ActiveSheet.UsedRange.Rows.Count

            oExcel.Range(oExcel.Cells(13, 1), oExcel.Cells(lnRows, tnMaxColumns)).Font.Name = "Arial"
            oExcel.Range(oExcel.Cells(13, 1), oExcel.Cells(lnRows, tnMaxColumns)).Font.Size = 8
            oExcel.Range(oExcel.Cells(13, 1), oExcel.Cells(lnRows, tnMaxColumns)).Font.Bold = False
            oExcel.Range(oExcel.Cells(13, 1), oExcel.Cells(lnRows, tnMaxColumns)).RowHeight = 12
            ' AutoFit starts at row 12, so column widths follow the headings and data rather than
            ' the title text.
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(lnRows, tnMaxColumns)).Columns.AutoFit()
            oExcel.Range(oExcel.Cells(12, 1), oExcel.Cells(12, tnMaxColumns)).BorderAround(1, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(11, tnMaxColumns)).Interior.Color = &HEFEFEF
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(11, tnMaxColumns)).BorderAround(1, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            oExcel.Range(oExcel.Cells(1, 1), oExcel.Cells(11, tnMaxColumns)).Interior.Pattern = 1
            ' Deleting any earlier workbook of the same name first stops SaveAs from stopping at
            ' Excel's overwrite prompt.
            If System.IO.File.Exists(gcLocalOutPutFolder & "\" & lcFilename & ".Xls") Then
                System.IO.File.Delete(gcLocalOutPutFolder & "\" & lcFilename & ".Xls")
            End If
            ' Selecting row 13 before freezing panes keeps rows 1 to 12 fixed on screen while
            ' scrolling.
            oExcel.Range(oExcel.Cells(13, 1), oExcel.Cells(13, tnMaxColumns + 1)).EntireRow.Select()
            oExcel.ActiveWindow.FreezePanes = True
            ' xlWorkbookNormal writes the binary format that matches the .Xls extension.
            oExcel.ActiveWorkbook.SaveAs(gcLocalOutPutFolder & "\" & lcFilename & ".Xls", Excel.XlFileFormat.xlWorkbookNormal)
            ' The saved copy is reopened and the instance made visible, leaving Excel running for
            ' the user to work in.
            oExcel.ActiveWorkbook.Close()
            oExcel.Workbooks.Open(gcLocalOutPutFolder & "\" & lcFilename & ".xls")
            oExcel.Visible = True
            Cursor.Current = Cursors.Arrow

        Catch ex As Exception
            Dim lnErrLine As Integer
            ' The number after the first ":line" in the stack trace is taken
            ' as the line number. It stays 0 when the trace carries no line information.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If

            ' The line number found above is 0 when the stack trace has no ":line" text.
            Errormanager.DisplayError(lnErrLine, ex.Message, "General Module", "FormatExcel", gcUserId, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' lcoption selects the data on the server and later sets the column count in FormatExcel.
    ''' </summary>
    Sub CreateFile_Excel(ByRef lcoption As String, ByRef lcprocedure As String, ByRef lcformname As String)

        Dim lcresult As String
        Dim lcvalues() As String
        Dim laiDetails As Collections.ArrayList

        Try
            Dim lcOptionName As String
            Dim lcFileAddress As String

            lcOptionName = lcoption
            lcFileAddress = ""

            laiDetails = New Collections.ArrayList
            laiDetails.Add("oresult¥O¥C¥")
            laiDetails.Add("oexcelfile¥O¥C¥")
            laiDetails.Add("icoption¥I¥C¥" & lcOptionName)
            laiDetails.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)

            ' The reply is split on "~". Field 0 begins with a two-character code, and field 1
            ' holds the server file address.
            lcresult = ModDataCall.LD_ExecProcedure(lcprocedure, laiDetails, gcUserId, gcUserPass, gcDataString(0), 1L)

            lcvalues = Split(lcresult, "~", , vbTextCompare)

            ' Any code other than "99" shows the rest of field 0 as a message. For example, "01No
            ' data~" shows "No data". A reply shorter than two characters, or a "99" reply without
            ' a "~", throws and is reported by the Catch below.
            If Not lcresult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcvalues(0).Substring(2), "ZENSATRO - Excel " & 0)
                Exit Sub
            End If

            lcFileAddress = lcvalues(1).ToString.Trim

            ' When FtpDownload returns False, the method stops before Excel is started.
            If Not FtpDownload(gcLocalOutPutFolder, lcFileAddress) Then
                Exit Sub
            End If

            ' The 4 is only a default. FormatExcel replaces it for the five option names it lists.
            Call FormatExcel(lcFileAddress, lcOptionName, 4, lcformname)

        Catch ex As Exception
            Dim lnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If

            Errormanager.DisplayError(lnErrLine, ex.Message, "General Module", "DisableGridFeatures", gcUserId, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Works like CreateFile_Excel but also sends a header caption. Having no Try block, any
    ''' exception, such as a reply shorter than two characters, goes to the caller.
    ''' </summary>
    Sub CreateUTIFile_Excel(ByRef lcoption As String, ByRef lcHeader As String, ByRef lcprocedure As String)

        Dim lcresult As String
        Dim lcvalues() As String
        Dim laiDetails As Collections.ArrayList
        Dim lcFileAddress As String

        Dim lcOptionName As String

        lcOptionName = lcoption
        lcFileAddress = ""

        laiDetails = New Collections.ArrayList
        laiDetails.Add("oresult¥O¥C¥")
        laiDetails.Add("oexcelfile¥O¥C¥")
        laiDetails.Add("icoption¥I¥C¥" & lcOptionName)
        laiDetails.Add("icheadercaption¥I¥C¥" & lcHeader)
        laiDetails.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)

        lcresult = ModDataCall.LD_ExecProcedure(lcprocedure, laiDetails, gcUserId, gcUserPass, gcDataString(0), 1L)

        lcvalues = Split(lcresult, "~", , vbTextCompare)

        If Not lcresult.Substring(0, 2) = "99" Then
            XtraMessageBox.Show(lcvalues(0).Substring(2), "ZENSATRO - Excel " & 0)
            Exit Sub
        Else
            lcFileAddress = lcvalues(1).ToString.Trim
        End If

        If Not FtpDownload(gcLocalOutPutFolder, lcFileAddress) Then
            Exit Sub
        End If

        ' Passing " " as the option leaves the column count at 2. lcOptionName fills the form-name
        ' slot, so it appears in the message title.
        Call FormatExcel(lcFileAddress, " ", 2, lcOptionName)

    End Sub

    ''' <summary>
    ''' Deletes CSV files whose names contain the trimmed client code followed by ".csv", from the
    ''' temp folder under the application's startup path. A missing folder ends the call quietly.
    ''' </summary>
    Sub deletetempfiles(ByVal lcclientcode As String)
        Try
            Dim files() As String

            Dim strPath As String

            Dim i As Integer

            strPath = Application.StartupPath & "\temp"

            If Not System.IO.Directory.Exists(strPath) Then
                Exit Sub
            End If

            files = System.IO.Directory.GetFiles(strPath)

            For i = 0 To files.Length - 1
                ' IndexOf must return more than 0, so the code must have at least one character
                ' before it. With code "A1", "tmp_A1.csv" is deleted but "A1.csv" (index 0) is
                ' kept. IndexOf is a .NET call, so Option Compare Text does not make it ignore
                ' case.
                If System.IO.Path.GetFileName(files(i)).ToString.IndexOf(lcclientcode.Trim & ".csv") > 0 Then
                    System.IO.File.Delete(strPath & "\" & System.IO.Path.GetFileName(files(i)))
                End If
            Next
        Catch ex As Exception
            Dim lnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If

            Errormanager.DisplayError(lnErrLine, ex.Message, "General Module", "Get_Error_Data_Saved", gcUserId, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Lowers both working-set limits by one from their current values. The maximum is lowered
    ''' first, so the minimum stays below it. Any exception, including the CInt conversion of a
    ''' pointer-sized value that does not fit in an Integer, is swallowed, so a failed call has no
    ''' visible effect.
    ''' </summary>
    Public Sub SetWorkingSet()
        Try
            Dim ProcessRefer As Process = Process.GetCurrentProcess()
            ProcessRefer.MaxWorkingSet = CType(CInt(ProcessRefer.MaxWorkingSet) - 1, IntPtr)
            ProcessRefer.MinWorkingSet = CType(CInt(ProcessRefer.MinWorkingSet) - 1, IntPtr)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns nine uppercase letters with no extension, or "" if anything throws.
    ''' </summary>
    Function GetRandomFileName() As String
        Try
            Dim objRandom As Random
            Dim lcFilename As String
            Dim lnCounter As Integer

            ' A new Random is seeded from the clock on each call, so two calls made very close
            ' together can return the same name.
            objRandom = New Random
            lcFilename = ""

            For lnCounter = 0 To 8
                ' NextDouble is in [0, 1), so 26 * x + 65 falls in [65, 91) and Int gives 65 to
                ' 90, which is "A" to "Z". For example, 0.5 gives 78, which is "N".
                lcFilename = lcFilename & Chr(Int(26 * objRandom.NextDouble() + 65))
            Next

            GetRandomFileName = lcFilename
        Catch ex As Exception
            GetRandomFileName = ""
        End Try
    End Function


End Module
