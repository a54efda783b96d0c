' Formats an exported grid file in Excel and wires up the form's keyboard shortcuts.
' Format_GridExcelfile opens the text file in its own Excel instance and pushes the data down
' eight rows. It then writes a title block from global values, styles header row 9 and the data
' rows from row 10, and adds an autofilter. Next it injects the VBA handler text built by
' GetExcelCode, freezes the panes, saves and quits. GetExcelCode reads dtRpt, so dtRpt must hold
' the report data before the export runs.
Option Compare Text
Imports System.Security.Permissions
Imports Microsoft.Office.Interop
Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Report data whose row and column counts size the injected VBA; GetExcelCode throws if it is
    ''' Nothing.
    ''' </summary>
    Dim dtRpt As DataTable
    ''' <summary>
    ''' lcfilename is the file to open, lcheader the heading for row 8, lnCols the column count and
    ''' lnrows the data-row count, so the data ends at row lnrows + 9.
    ''' </summary>
    Sub Format_GridExcelfile(ByVal lcfilename As String, ByVal lcheader As String, ByVal lnCols As Integer, ByVal lnrows As Integer)
        Dim ObjExcel As Excel.Application = Nothing
        Try
            ImportMsExcelCode()
            Dim rptDate As String = ""
            Dim rptCode As Integer = 0
            Dim ObjSht As Excel.Worksheet = Nothing
            Dim ObjSheet As Excel.Worksheet = Nothing
            Dim lcHeaderMainText As String = ""
            ' The file is formatted in an Excel instance of its own, which is quit at the end or
            ' on an error.
            ObjExcel = New Excel.Application
            ObjExcel.Workbooks.OpenText(lcfilename)
            ' Inserting eight rows over columns 1 to lnCols shifts the file's header line to row 9
            ' and its first data line to row 10, which every later row number depends on.
            ObjExcel.Range(ObjExcel.Cells(1, 1), ObjExcel.Cells(8, lnCols)).Insert(Excel.XlInsertShiftDirection.xlShiftDown)
            ObjExcel.Cells(1, 1) = gsProjectName
            ObjExcel.Cells(1, 1).Font.Size = 12
            ObjExcel.Cells(1, 1).Font.Bold = True
            ObjExcel.Cells(1, 1).Font.Underline = 3

            ObjExcel.Cells(2, 1) = gsCompanyName
            ObjExcel.Cells(3, 1) = gsOptionName
            ObjExcel.Cells(4, 1) = gsSystemDate

            ' Builds row 5, for example heading "Sales" with filter "North" gives "Sales Selection
            ' : North"; blank or space-only globals add nothing.
            lcHeaderMainText = gsReportHeading

            If Trim(gsFilterHeading) <> "" Then
                lcHeaderMainText = lcHeaderMainText & " Selection : " & Trim(gsFilterHeading)  'This section Append the Selection heading 
            End If
            If Trim(gsHeadingOne) <> "" Then
                lcHeaderMainText = lcHeaderMainText & " - " & Trim(gsHeadingOne)
            End If
            If Trim(gsHeadingOne) <> "" Then
                lcHeaderMainText = lcHeaderMainText & " - " & Trim(gsHeadingOne)
            End If
            ObjExcel.Cells(5, 1) = lcHeaderMainText

            ' Builds row 6 from the titles. The first title adds a leading space that the Trim
            ' below removes, but if only TitleTwo is set, " - Two" trims to "- Two".
            lcHeaderMainText = ""
            If Trim(gsTitleOne) <> "" Then
                lcHeaderMainText = lcHeaderMainText & " " & Trim(gsTitleOne)
            End If
            If Trim(gsTitleTwo) <> "" Then
                lcHeaderMainText = lcHeaderMainText & " - " & Trim(gsTitleTwo)
            End If
            If Trim(gsTitleThree) <> "" Then
                lcHeaderMainText = lcHeaderMainText & " - " & Trim(gsTitleThree)
            End If

            ObjExcel.Cells(6, 1) = Trim(lcHeaderMainText)
            ObjExcel.Cells(8, 1) = lcheader
            ObjExcel.Cells(8, 1).Font.Name = "Times New Roman"
            ObjExcel.Cells(8, 1).Font.Size = 12
            ObjExcel.Cells(8, 1).Font.Bold = True
            ObjExcel.Cells(8, 1).Font.Underline = 3

            For i As Integer = 1 To lnCols
                ObjExcel.Cells(10, i).NumberFormat = 90
            Next
            ObjExcel.Range(ObjExcel.Cells(9, 1), ObjExcel.Cells(9, lnCols)).Font.ColorIndex = 1
            ObjExcel.Range(ObjExcel.Cells(9, 1), ObjExcel.Cells(9, lnCols)).BorderAround(1)

            ObjExcel.Range(ObjExcel.Cells(9, 1), ObjExcel.Cells(9, lnCols)).Font.Bold = True
            ObjExcel.Range(ObjExcel.Cells(8, 1), ObjExcel.Cells(8, lnCols)).RowHeight = 21

            ObjExcel.Range(ObjExcel.Cells(9, 1), ObjExcel.Cells(9, lnCols)).RowHeight = 30
            ObjExcel.Range(ObjExcel.Cells(9, 1), ObjExcel.Cells(9, lnCols)).Font.Name = "Calibri"
            ' With lnrows = 50, rows 10 to 59 get height 18.
            ObjExcel.Range(ObjExcel.Cells(10, 1), ObjExcel.Cells(lnrows + 9, lnCols)).RowHeight = 18

            ObjExcel.Range(ObjExcel.Cells(8, 1), ObjExcel.Cells(9, lnCols)).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

            ObjExcel.Range(ObjExcel.Cells(9, 1), ObjExcel.Cells(lnrows + 9, lnCols + 1)).Columns.AutoFit()
            ' Rows 1 to 8 form the title block, boxed with a border and a solid fill pattern.
            ObjExcel.Range(ObjExcel.Cells(1, 1), ObjExcel.Cells(8, lnCols)).BorderAround(1)
            ObjExcel.Range(ObjExcel.Cells(1, 1), ObjExcel.Cells(8, lnCols)).Interior.Pattern = 1

            ObjExcel.Range(ObjExcel.Cells(1, 1), ObjExcel.Cells(8, lnCols)).Font.Name = "Times New Roman"
            ObjExcel.Range(ObjExcel.Cells(1, 1), ObjExcel.Cells(8, lnCols)).Font.Size = 12

            ObjSheet = CType(ObjExcel.ActiveSheet, Excel.Worksheet)
            ObjSheet.AutoFilterMode = False
            ' The filter covers the header row from column A to K.
            ObjSheet.Range("A9:K9").AutoFilter(1)

            ' Excel rejects this call unless it allows programmatic access to the VBA project
            ' object model; the Catch then quits Excel.
            ObjExcel.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.AddFromString(GetExcelCode())

            ' Selecting row 10 makes FreezePanes lock rows 1 to 9, so the title and header stay
            ' visible while scrolling.
            ObjExcel.Range(ObjExcel.Cells(10, 1), ObjExcel.Cells(10, lnCols + 1)).EntireRow.Select()
            ObjExcel.ActiveWindow.FreezePanes = True
            ObjExcel.ActiveWindow.FreezePanes = True
            ObjExcel.ActiveWorkbook.Save()
            ObjExcel.Visible = False
            ObjExcel.ActiveWorkbook.Close()
            ObjExcel.Quit()
            EndExcelCode()
        Catch ex As Exception
            ' DisplayAlerts is turned off so Quit does not stop on a save prompt for the
            ' still-open workbook.
            If ObjExcel IsNot Nothing Then
                ObjExcel.DisplayAlerts = False
                ObjExcel.Quit()
            End If
            HandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds VBA source for a Worksheet_Change handler. A single-cell edit inside A10 to K(row
    ''' count + 9) unbolds that row. A cleared cell colours the row with index 1, any other value
    ''' with index 5. dtRpt must be set before this runs.
    ''' </summary>
    Function GetExcelCode() As String
        ' With dtRpt holding 120 rows and 7 columns, the watched range is "A10:K129" and each
        ' affected row spans columns 1 to 7.
        Dim lcExcelCode As String = ""
        lcExcelCode = lcExcelCode & "Private Sub Worksheet_Change(ByVal Target As Range)"
        ' A multi-cell change such as a paste exits before any formatting.
        lcExcelCode = lcExcelCode & vbCrLf & "If Not Intersect(Target, Range(" & Chr(34) & "A10:K" & dtRpt.Rows.Count + 9 & Chr(34) & ")) Is Nothing Then" & vbCrLf & "If Target.Cells.Count > 1 Then Exit Sub"
        lcExcelCode = lcExcelCode & vbCrLf & "Range(Cells(Target.Row, 1), Cells(Target.Row, " & dtRpt.Columns.Count & ")).Font.Bold = False" & vbCrLf & "If Target.Value = " & Chr(34) & Chr(34) & " Then"
        lcExcelCode = lcExcelCode & vbCrLf & "Range(Cells(Target.Row, 1), Cells(Target.Row, " & dtRpt.Columns.Count & ")).Font.ColorIndex = 1" & vbCrLf & "Else"
        lcExcelCode = lcExcelCode & vbCrLf & "Range(Cells(Target.Row, 1), Cells(Target.Row, " & dtRpt.Columns.Count & ")).Font.ColorIndex = 5"
        lcExcelCode = lcExcelCode & vbCrLf & "End If" & vbCrLf & "End If"
        lcExcelCode = lcExcelCode & vbCrLf & "End Sub"
        Return lcExcelCode
    End Function


    Private Sub frmAlertReminder_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' On maximize, the main form's logo and motto controls go to the back of their z-order;
        ' the other window states change nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMain.PicApexLogo.SendToBack()
            frmMain.PnlCntrApexlogo.SendToBack()
            frmMain.lblapexMoto.SendToBack()
            frmMain.PnlApexMoto.SendToBack()


        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If
    End Sub

    Private Sub frmAlertReminder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+R, E, P and X call PerformClick, so each shortcut runs the same handler as
            ' clicking its button; the form receives these keys only when KeyPreview is on.
            If e.Control = True Then
                Select Case e.KeyCode
                    Case Keys.R
                        cmdRefresh.PerformClick()
                    Case Keys.E
                        cmdExport.PerformClick()
                    Case Keys.P
                        cmdPrint.PerformClick()
                    Case Keys.X
                        cmdExit.PerformClick()
                End Select
            Else
                If e.KeyCode = Keys.F1 Then
                    ' Opens Help.chm from the application's startup folder at the "PAYMENT DUE
                    ' REPORT" topic.
                    Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "PAYMENT DUE REPORT")
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

End Class
