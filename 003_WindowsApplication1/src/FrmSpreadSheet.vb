' Builds a spreadsheet from the data behind DevExpress grids, optionally with a company
' letterhead, on a form that also offers PDF export. SaveDocument fills a hidden instance of this
' form: it imports the grid's table with its column names and, on request, runs ApplyFormatting,
' then saves the workbook as an .xls file. The ShowDocument overloads for one or several grids
' gather the grid data, apply any active filter and grid captions, and pass the result to the
' DataTable and DataSet overloads of ShowDocument. The formatting steps all work on
' currentWorkSheet, which must be set first. They share one layout: nine letterhead rows above the
' column-name row in row 10. They run in a fixed order and re-read the used range through
' ActualLastColumn, ActualLastRow and LastTableHdrColumn. On the form, the bar button or Ctrl+D
' exports to PDF, and Ctrl+E closes it.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Office
Imports DevExpress.Office.Utils
Imports DevExpress.XtraSpellChecker
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Friend Class FrmSpreadSheet
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents SpreadsheetCtrl As DevExpress.XtraSpreadsheet.SpreadsheetControl

    ''' <summary>
    ''' Suggested name for the PDF save dialog; GetProperFileName builds it from the form name or
    ''' the caller's file name plus a time stamp.
    ''' </summary>
    Private mcFileName As String = String.Empty
    ''' <summary>
    ''' Title written into the merged title cells in rows 3 and 4; it is the caller's FormName, or
    ''' otherwise the parent form's caption.
    ''' </summary>
    Private mcFormName As String = String.Empty
    Private mbLoadExternalSpreadSht As Boolean = False
    ''' <summary>
    ''' The sheet every formatting step works on; SaveDocument sets it to the first worksheet, and
    ''' the properties below read its used range, so it must be set before any of them is used.
    ''' </summary>
    Private currentWorkSheet As DevExpress.Spreadsheet.Worksheet = Nothing
    ''' <summary>
    ''' Looked up with a zero-based column position (ActualLastColumn - 1 for the last column) to
    ''' build A1-style range addresses.
    ''' </summary>
    Private moSprdShtHelper As SpreadSheetAlphabets = Nothing

    ''' <summary>Shows or hides the PDF export on the bar.</summary>
    Friend WriteOnly Property ShowExportToPdf As Boolean
        Set(value As Boolean)
            btnExpPdf.Visibility = If(value, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        End Set
    End Property
    ''' <summary>The number of the sheet's last used column (1 is A).</summary>
    Private ReadOnly Property ActualLastColumn As Integer
        Get
            ' The used range is recomputed on every read, so after InsertOneColumn this reports
            ' one column more than before.
            Return currentWorkSheet.GetUsedRange().RightColumnIndex + 1
        End Get
    End Property
    ''' <summary>The number of the sheet's last used row (1 is the first).</summary>
    Private ReadOnly Property ActualLastRow As Integer
        Get
            Return currentWorkSheet.GetUsedRange().BottomRowIndex + 1
        End Get
    End Property
    ''' <summary>The letters of the last used column, where the table's header row ends.</summary>
    Private ReadOnly Property LastTableHdrColumn As String
        Get
            Return moSprdShtHelper.Alphabets(ActualLastColumn - 1)
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub

    Private Sub BarButtonItem1_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    Private Sub btnExpPdf_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExpPdf.ItemClick
        OnExportPdf()
    End Sub

    Private Sub FrmSpreadSheet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Finalize()
    End Sub

    Private Sub FrmSpreadSheet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        SpreadSheetKeyDown(e)
    End Sub

    Private Sub FrmSpreadSheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FrmSpreadSheet_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
    End Sub

    Private Sub OnInitialise()
        moSprdShtHelper = New SpreadSheetAlphabets
    End Sub

    Private Sub SpreadSheetKeyDown(e As System.Windows.Forms.KeyEventArgs)
        ' Ctrl+E does what the exit button does, and Ctrl+D does what the PDF button does.
        If e.Control AndAlso e.KeyCode = Keys.E Then
            Me.Close()
        ElseIf e.Control AndAlso e.KeyCode = Keys.D Then
            OnExportPdf()
        End If
    End Sub

    Private Sub OnExportPdf()
        Dim loSSHelper As New ReportHelper
        Try
            Dim lcPath As String = Nothing
            lcPath = loSSHelper.ShowSaveFileDialog(loSSHelper.PDF(ReportHelper.ExportInfo.Title), loSSHelper.PDF(ReportHelper.ExportInfo.Filter), mcFileName)
            ' An empty path from the dialog ends the export before the wait form is shown.
            If lcPath.Equals(String.Empty) Then Exit Sub
            WaitForm.Instance("Exporting...") = True
            Dim fileName As New System.IO.FileInfo(lcPath)
            SpreadsheetCtrl.ExportToPdf(lcPath)
            WaitForm.Instance("Loading...") = False
            ' The chosen path is exported and then opened through the helper with the named reader
            ' executable; the FileInfo only supplies the bare file name.
            loSSHelper.OpenFile(fileName.Name, lcPath, "Acrord32.exe")
        Catch ex As Exception
            ' The wait form is hidden on failure too, so it does not stay up over the error
            ' report.
            WaitForm.Instance("Loading...") = False
            generalmodule.CatchOperations(ex, Me)
        Finally
            ' Runs on every path, including the early Exit Sub, since leaving a Try block still
            ' runs Finally.
            loSSHelper.Dispose()
        End Try
    End Sub

    Private Sub ApplyFormatting(Optional pbExternalSpreadsht As Boolean = False, Optional ByRef dtData As DataTable = Nothing)
        Try
            generalmodule.SetCompanydetails()
            ' Undo history stays off and updates stay batched for the whole layout; the inner
            ' Finally restores both even when a step throws, before the outer Catch reports the
            ' error.
            Me.SpreadsheetCtrl.Document.History.IsEnabled = False
            Me.SpreadsheetCtrl.Document.BeginUpdate()
            Try
                ' Order matters: the letterhead, the column-name row and the stripes are laid out
                ' from column A. InsertOneColumn then shifts all of it one column right, so the
                ' later steps see one more used column, and AppplyDateFormat must offset by one.
                Me.AddHeaderRows(pbExternalSpreadsht)
                Me.ApplyDataTblHdrFormatting()
                Me.ApplyOddEvenColor()
                Me.InsertOneColumn()
                Me.ApplyHeaderFormatting(pbExternalSpreadsht)
                Me.AppplyDateFormat(dtData)
                ' Autofit starts at column index 2, so the inserted column A keeps its width of 70
                ' and column B is left as it is.
                Me.currentWorkSheet.Columns.AutoFit(2, CInt(Me.ActualLastColumn))
            Finally
                Me.SpreadsheetCtrl.Document.EndUpdate()
                Me.SpreadsheetCtrl.Document.History.IsEnabled = True
            End Try
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub AppplyDateFormat(ByRef dtData As DataTable)
        ' When no table is passed, or the table has no Date columns, the sheet is left untouched.
        If dtData Is Nothing Then Exit Sub
        Dim dateCols = From col As DataColumn In dtData.Columns.Cast(Of Object) Where col.DataType Is GetType(Date) Select col
        If dateCols.Count = 0 Then
            Exit Sub
        End If
        For Each col As DataColumn In dateCols
            ' Ordinal + 1 because InsertOneColumn has already pushed the data right: the table's
            ' first column (ordinal 0) now sits at column index 1, B. The format covers the whole
            ' column, header rows included.
            currentWorkSheet.Columns(col.Ordinal + 1).NumberFormat = "dd/mm/yyyy"
        Next
    End Sub

    Private Sub AddHeaderRows(pbExternalSpreadsht As Boolean)
        ' For an external sheet, nine blank rows are pushed in at the top so that its data starts
        ' at row 10, the layout SaveDocument gives by importing at row index 9.
        If pbExternalSpreadsht Then SpreadsheetCtrl.ActiveWorksheet.Rows.Insert(0, 9)
        Dim lcAdd1col As String = String.Empty
        ' When the logo file exists, the four name and address lines go to column B, leaving A2:A5
        ' for the picture added at the end.
        If System.IO.File.Exists("C:\logo\logo.png") = True Then
            lcAdd1col = "B"
        Else
            lcAdd1col = "A"
        End If
        Dim cs As CellCollection = currentWorkSheet.Cells
        cs(lcAdd1col & "2").Value = String.Format(" {0}", gcCompanyName)
        cs(lcAdd1col & "3").Value = String.Format(" {0}", gccompanyAdd1)
        cs(lcAdd1col & "4").Value = String.Format(" {0}", gcCompanyAdd2)
        cs(lcAdd1col & "5").Value = String.Format(" {0}", gcCompanyAdd3)
        ' Each later segment passes through CheckForBlank, so a blank pin or state drops its label
        ' and separator; with a blank pin, this row reads "City  : <city>  |  State  : <state>".
        cs("A6").Value = "City  : " & gcCompanyCity & CheckForBlank("  |  Pin  : " & Trim(gcCompanypin), gcCompanypin) & CheckForBlank("  |  State  : " & Trim(gcCompanyState), gcCompanyState)
        cs("A7").Value = CheckForBlank("Tel. Phone : " & Trim(gcCompanyTele), gcCompanyTele) & CheckForBlank("  |  Fax  : " & Trim(gcCompanyFax), gcCompanyFax) & CheckForBlank("  |  Email  : " & Trim(gcCompanyEmail), gcCompanyEmail)
        If System.IO.File.Exists("C:\logo\logo.png") = True Then
            Dim myRectangle As DevExpress.Spreadsheet.Range = currentWorkSheet.Range("A2:A5")
            currentWorkSheet.Shapes.AddPicture("C:\logo\logo.png", myRectangle)
        End If
    End Sub

    Private Sub ApplyHeaderFormatting(pbExternalSpreadsht As Boolean)
        Try
            ' Rows 1 to 8, across every used column, get the letterhead blue with white Calibri 10
            ' text; row 8 then gets a lighter fill, and rows 8 and 9 a height of 23.
            Dim oRange As DevExpress.Spreadsheet.Range = currentWorkSheet("A1:" & LastTableHdrColumn & "8")
            Dim oFormat As Formatting = oRange.BeginUpdateFormatting
            Try
                oFormat.Fill.BackgroundColor = System.Drawing.Color.FromArgb(117, 158, 194)
                oFormat.Font.Color = System.Drawing.Color.White
                oFormat.Font.Name = "Calibri"
                oFormat.Font.Size = 10
            Finally
                oRange.EndUpdateFormatting(oFormat)
            End Try
            currentWorkSheet("A8:" & LastTableHdrColumn & "9").RowHeight = 23
            oRange = currentWorkSheet("A8:" & LastTableHdrColumn & "8")
            oFormat = oRange.BeginUpdateFormatting
            Try
                oFormat.Fill.BackgroundColor = System.Drawing.Color.FromArgb(159, 187, 212)

            Finally
                oRange.EndUpdateFormatting(oFormat)
            End Try
            ' With the logo, the company name written to B2 has been shifted into C2 by
            ' InsertOneColumn, and this is the cell enlarged and bolded here.
            oRange = currentWorkSheet.Cells("C2")
            oFormat = oRange.BeginUpdateFormatting
            Try
                oFormat.Font.Size = 12
                oFormat.Font.Bold = True
            Finally
                oRange.EndUpdateFormatting(oFormat)
            End Try
            ' An external sheet keeps its own layout from here on and gets no title.
            If pbExternalSpreadsht Then Exit Sub
            currentWorkSheet("C3").AutoFitColumns()
            currentWorkSheet(LastTableHdrColumn & "9").AutoFitColumns()
            Dim lnFromCol As Object
            ' Starts the title three columns before the last one, moved up to 3 (D, right of the
            ' letterhead) when the result is less. For example, ActualLastColumn 5 gives 2, raised to
            ' 3; a table of one column (ActualLastColumn 2) gives -1, raised to 3, its title in D.
            lnFromCol = ActualLastColumn - 3
            If lnFromCol = 2 Then
                lnFromCol = lnFromCol + 1
            ElseIf lnFromCol < 2 Then
                lnFromCol = 3
            End If
            ' Math.Max keeps the end of the range from falling before its start; with
            ' ActualLastColumn 10, lnFromCol is 7 and the title spans H3:J4, ending at the last
            ' used column.
            oRange = currentWorkSheet.Item(moSprdShtHelper.Alphabets(lnFromCol) & "3" & ":" & moSprdShtHelper.Alphabets(Math.Max(lnFromCol, ActualLastColumn - 1)) & "4")
            oFormat = oRange.BeginUpdateFormatting
            Try
                oFormat.Font.Size = 18
                oFormat.Font.Italic = True
                oFormat.Font.UnderlineType = DevExpress.Spreadsheet.UnderlineType.Single
                oFormat.Alignment.Horizontal = DevExpress.Spreadsheet.SpreadsheetHorizontalAlignment.Center
                oFormat.Alignment.Vertical = DevExpress.Spreadsheet.SpreadsheetVerticalAlignment.Center
                ' The merge is made before the title is written, and the value goes into the
                ' top-left cell, which is the cell a merged range displays.
                currentWorkSheet.MergeCells(oRange)
                currentWorkSheet.Cells(moSprdShtHelper.Alphabets(lnFromCol) & "3").Value = " " & mcFormName
            Finally
                oRange.EndUpdateFormatting(oFormat)
            End Try
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ApplyDataTblHdrFormatting()
        Dim loColor As System.Drawing.Color = System.Drawing.Color.FromArgb(166, 166, 166)
        moSprdShtHelper = New SpreadSheetAlphabets
        Dim oRange As DevExpress.Spreadsheet.Range
        Dim oFormat As Formatting
        ' Row 10 holds the column names that SaveDocument's import places under the nine
        ' letterhead rows; they are centred, wrapped and given white borders on grey.
        oRange = Me.currentWorkSheet("A10:" & LastTableHdrColumn & "10")
        oFormat = oRange.BeginUpdateFormatting
        Try
            oFormat.Alignment.Horizontal = DevExpress.Spreadsheet.SpreadsheetHorizontalAlignment.Center
            oFormat.Alignment.Vertical = DevExpress.Spreadsheet.SpreadsheetVerticalAlignment.Center
            oFormat.Alignment.WrapText = True
            oFormat.Fill.BackgroundColor = loColor
            oFormat.Font.Color = System.Drawing.Color.White
            oFormat.Font.Size = 10
            oFormat.Font.Bold = True
            oFormat.Borders.InsideVerticalBorders.LineStyle = DevExpress.Spreadsheet.BorderLineStyle.Thin
            oFormat.Borders.InsideVerticalBorders.Color = Color.White
            oFormat.Borders.SetOutsideBorders(System.Drawing.Color.White, DevExpress.Spreadsheet.BorderLineStyle.Thin)
            oFormat.Alignment.Vertical = DevExpress.Spreadsheet.SpreadsheetVerticalAlignment.Center
        Finally
            oRange.EndUpdateFormatting(oFormat)
        End Try
        ' Freezes the top rows so that the letterhead and column names stay in view while the data
        ' scrolls.
        Me.currentWorkSheet.FreezeRows(9)
    End Sub

    Private Sub ApplyOddEvenColor()
        Dim loColor As System.Drawing.Color = System.Drawing.Color.FromArgb(217, 217, 217)
        ' This update block nests inside the one ApplyFormatting opens, and is closed by its own
        ' EndUpdate at the end.
        Me.SpreadsheetCtrl.Document.BeginUpdate()
        ' Data starts at row 11, under the column names, so shading from row 12 in steps of 2
        ' greys every second data row; with ActualLastRow 15, rows 12 and 14 are filled, and below
        ' 12 no row is.
        Dim lnFirstRow As Integer = 12
        Dim oRange As DevExpress.Spreadsheet.Range
        Dim oFormat As Formatting
        For cnDetails As Integer = lnFirstRow To Me.ActualLastRow Step 2
            oRange = currentWorkSheet("A" & cnDetails & ":" & LastTableHdrColumn & cnDetails)
            oFormat = oRange.BeginUpdateFormatting
            Try
                oFormat.Fill.BackgroundColor = loColor
            Finally
                oRange.EndUpdateFormatting(oFormat)
            End Try
        Next
        Me.SpreadsheetCtrl.Document.EndUpdate()
    End Sub

    Private Sub InsertOneColumn()
        Dim loWorkSheet As DevExpress.Spreadsheet.Worksheet = currentWorkSheet
        ' Inserts a blank column A; everything written so far moves one column right, which the
        ' later steps allow for.
        loWorkSheet.Columns.Insert(0)
        loWorkSheet.Columns(0).Width = 70
    End Sub

    Private Function CheckForBlank(pcCompleteValue As String, pcValCheck As String) As String
        ' The whole segment is returned only when the value it describes is non-blank after
        ' trimming; otherwise the result is empty, so the label disappears together with its
        ' value.
        CheckForBlank = String.Empty
        If pcValCheck.Trim.Equals(String.Empty) Then
            Exit Function
        End If
        CheckForBlank = pcCompleteValue
    End Function

    Private Function GetProperFileName(pcFormName As String, pcFileName As String)
        If pcFileName Is Nothing Then
            ' Spaces are stripped from the form name, so "Sales Report" with no FileName gives
            ' "SalesReport_" plus a twelve-digit day, month, year, hour, minute and second stamp;
            ' both branches append the stamp.
            Return pcFormName.Replace(" ", String.Empty) & "_" & Now.ToString("ddMMyyHHmmss")
        Else
            Return pcFileName & "_" & Now.ToString("ddMMyyHHmmss")
        End If
    End Function

    Public Shared Sub SaveDocument(poGrv As GridView, poParentFrm As XtraForm, ApplyCompanyHeaderFormatting As Boolean, Optional FileName As String = Nothing, Optional FormName As String = Nothing)
        Dim loLocalDataTbl As DataTable
        loLocalDataTbl = Nothing
        Try
            ' For a DataView, the view's whole underlying Table is taken, not only the rows the
            ' view shows; any other source leaves the table Nothing.
            If TypeOf poGrv.DataSource Is DataTable Then
                loLocalDataTbl = CType(poGrv.DataSource, DataTable)
            ElseIf TypeOf poGrv.DataSource Is DataView Then
                loLocalDataTbl = CType(poGrv.DataSource, DataView).Table
            End If
            WaitForm.Instance.SetLoadingMsg = "Exporting..."
            Using loSprSheet As New FrmSpreadSheet
                ' The form is created but never shown; its control only builds and saves the
                ' workbook, and Using disposes the form afterwards.
                loSprSheet.currentWorkSheet = loSprSheet.SpreadsheetCtrl.Document.Worksheets(0)
                Dim liRowStart As Integer = 0
                If ApplyCompanyHeaderFormatting Then
                    ' With the letterhead, the import starts at row index 9 (row 10), leaving rows
                    ' 1 to 9 for the header that ApplyFormatting fills; without it, the data
                    ' starts at A1.
                    liRowStart = 9
                End If
                loSprSheet.SpreadsheetCtrl.Document.History.IsEnabled = False
                loSprSheet.SpreadsheetCtrl.Document.BeginUpdate()
                ' Passing True writes the column names as the first imported row.
                loSprSheet.SpreadsheetCtrl.ActiveWorksheet.Import(loLocalDataTbl, True, liRowStart, 0)
                loSprSheet.SpreadsheetCtrl.Document.EndUpdate()
                loSprSheet.SpreadsheetCtrl.Document.History.IsEnabled = True
                loSprSheet.mcFormName = If(FormName Is Nothing, poParentFrm.Text, FormName)
                ' mcFormName is set first because GetProperFileName here, and the title in
                ' ApplyFormatting, read it.
                loSprSheet.mcFileName = loSprSheet.GetProperFileName(loSprSheet.mcFormName, FileName)
                loSprSheet.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & loSprSheet.mcFileName
                WaitForm.Instance.SetLoadingMsg = "ApplyFormatting..."
                If ApplyCompanyHeaderFormatting Then
                    loSprSheet.ApplyFormatting(False, loLocalDataTbl)
                End If
                WaitForm.Instance("Loading...") = False
                Dim obj As New ClsMemoryRelease
                obj = Nothing
                If (Not System.IO.Directory.Exists(String.Format("{0}\ExcelFiles", Application.StartupPath))) Then
                    System.IO.Directory.CreateDirectory(String.Format("{0}\ExcelFiles", Application.StartupPath))
                End If
                ' The tick count gives each saved file its own name, and the ExcelFiles folder
                ' under the startup path is created beforehand if it is missing.
                Dim lcFileName = "QueryClient" & Now.Ticks & ".xls"
                loSprSheet.SpreadsheetCtrl.SaveDocument(String.Format("{0}\ExcelFiles\{1}", Application.StartupPath, lcFileName), DevExpress.Spreadsheet.DocumentFormat.Xls)
            End Using
        Finally
            If loLocalDataTbl IsNot Nothing Then loLocalDataTbl.Dispose()
            loLocalDataTbl = Nothing
        End Try
    End Sub

    Public Shared Sub ShowDocument(poGrv As GridView, poParentFrm As XtraForm, Optional ApplyCompanyHeaderFormatting As Boolean = True, Optional FileName As String = Nothing, Optional FormName As String = Nothing, Optional ShowExportToPdf As Boolean = False, Optional changeCaption As Boolean = False, Optional hideexportprocess As Boolean = False)
        Dim loDtDataTbl As DataTable
        loDtDataTbl = Nothing
        Try
            If TypeOf poGrv.DataSource Is DataTable Then
                loDtDataTbl = CType(poGrv.DataSource, DataTable)
            ElseIf TypeOf poGrv.DataSource Is DataView Then
                loDtDataTbl = CType(poGrv.DataSource, DataView).Table
            End If

            ' An enabled, non-empty grid filter is turned into a DataView row filter, and the
            ' matching rows are copied into a new table, so only the rows the grid shows are
            ' passed on.
            If poGrv.ActiveFilter IsNot Nothing AndAlso poGrv.ActiveFilterEnabled AndAlso poGrv.ActiveFilter.Expression <> "" Then
                Dim lotbl As DataTable = loDtDataTbl
                Dim lodv As New DataView(lotbl)
                lodv.RowFilter = DevExpress.Data.Filtering.CriteriaToWhereClauseHelper.GetDataSetWhere(poGrv.ActiveFilterCriteria)
                loDtDataTbl = lodv.ToTable
            End If

            If changeCaption Then
                ' This loop pairs columns by position where the field name and column name agree;
                ' the join below then pairs them by name, so a grid column out of position still
                ' lends its caption. Both loops skip blank captions.
                For lncnt As Integer = 0 To loDtDataTbl.Columns.Count - 1
                    If lncnt < poGrv.Columns.Count AndAlso poGrv.Columns(lncnt).FieldName = loDtDataTbl.Columns(lncnt).ColumnName AndAlso Trim(poGrv.Columns(lncnt).Caption) <> "" Then
                        loDtDataTbl.Columns(lncnt).Caption = poGrv.Columns(lncnt).Caption
                    End If
                Next

                Dim qry = From dc As DataColumn In loDtDataTbl.Columns.Cast(Of Object)() Join vc In poGrv.Columns On dc.ColumnName Equals vc.FieldName Select Tuple.Create(DirectCast(dc, DataColumn), DirectCast(vc, DevExpress.XtraGrid.Columns.GridColumn))
                For Each ncol In qry
                    If Trim(ncol.Item2.Caption) <> "" Then
                        ncol.Item1.Caption = ncol.Item2.Caption
                    End If

                Next
            End If

            ' The filtered and recaptioned table goes to the DataTable overload, and is disposed
            ' in Finally once that call returns.
            ShowDocument(loDtDataTbl, poParentFrm, ApplyCompanyHeaderFormatting, FileName, FormName, ShowExportToPdf, True, False)
        Finally
            If loDtDataTbl IsNot Nothing Then loDtDataTbl.Dispose()
            loDtDataTbl = Nothing
        End Try
    End Sub

    Public Shared Sub ShowDocument(poGrv() As GridView, poParentFrm As XtraForm, Optional ApplyCompanyHeaderFormatting As Boolean = True, Optional FileName As String = Nothing, Optional FormName() As String = Nothing, Optional ShowExportToPdf As Boolean = False, Optional changeCaption As Boolean = False)
        Dim LoSPrdSht As DataSet
        LoSPrdSht = Nothing
        Try
            LoSPrdSht = New DataSet()
            ' A grid shows a DataTable or, as Set and Reset Mandatory Fields bind theirs, a DataView: its rows in a table
            ' of their own.
            Dim dt = From grdv In poGrv
                     Select If(TypeOf grdv.DataSource Is DataView, DirectCast(grdv.DataSource, DataView).ToTable(), DirectCast(grdv.DataSource, DataTable))
            ' The tables are added in the order of poGrv, which the caption loop below relies on.
            LoSPrdSht.Tables.AddRange(dt.ToArray)
            dt = Nothing
            If changeCaption Then
                Dim iItemcount As Integer = 0
                ' iItemcount pairs each table with the grid at the same index in poGrv.
                For Each loDtDataTbl As DataTable In LoSPrdSht.Tables
                    Dim qry = From dc As DataColumn In loDtDataTbl.Columns.Cast(Of Object)() Join vc In poGrv(iItemcount).Columns On dc.ColumnName Equals vc.FieldName Select Tuple.Create(DirectCast(dc, DataColumn), DirectCast(vc, DevExpress.XtraGrid.Columns.GridColumn))
                    For Each ncol In qry
                        If Not ncol.Item2.Caption.Trim = String.Empty Then
                            ncol.Item1.Caption = ncol.Item2.Caption
                        End If

                    Next
                    iItemcount += 1
                Next
            End If
            ShowDocument(LoSPrdSht, poParentFrm, ApplyCompanyHeaderFormatting, FileName, FormName, ShowExportToPdf, True)
        Finally
            ' The tables are detached from the set before the set itself is disposed.
            If LoSPrdSht IsNot Nothing Then LoSPrdSht.Tables.Clear()
            If LoSPrdSht IsNot Nothing Then LoSPrdSht.Dispose()
            LoSPrdSht = Nothing
        End Try
    End Sub

End Class
