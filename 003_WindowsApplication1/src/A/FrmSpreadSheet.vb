' Builds spreadsheet views of grid data on a SpreadsheetControl hosted by a new instance of this
' form. Shared entry points take one grid, an array of grids or a workbook path. The grid
' overloads turn the grid data into a DataTable or DataSet and pass it to other
' ExportToSpreadSheet overloads. The path overload loads the file and shows the form modally. Each
' entry point sets the WorkSheet field before any instance helper runs, and the helpers style that
' sheet: the header row, banded rows and a left margin column.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Namespace Global.A
Partial Friend Class FrmSpreadSheet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Entry points are Shared, so they reach this control only through the form instance they
    ''' create.
    ''' </summary>
    Friend WithEvents SpreadsheetCtrl As DevExpress.XtraSpreadsheet.SpreadsheetControl
    ''' <summary>
    ''' Base name for the export: the caller's override or the source form's caption.
    ''' </summary>
    Private ExportNameHd As String
    ''' <summary>
    ''' The base name with the screen id and date added by funcFileName.
    ''' </summary>
    Private ExportFileNameHd As String
    ''' <summary>
    ''' The path overload sets this to True only while ConfigurateFilter runs, then clears it.
    ''' </summary>
    Private ExportAsExcel As Boolean
    ''' <summary>
    ''' The first worksheet of the control's document. The helpers index it directly, so it must be
    ''' assigned before any of them is called.
    ''' </summary>
    Private WorkSheet As DevExpress.Spreadsheet.Worksheet
    Private SpreadsheetHelper As ClsSpreadsheetHelper
    ''' <summary>
    ''' Styles row 9, from column A to LastColumnName, as a centred, wrapped, bold white-on-gray
    ''' header, then freezes the rows at the top.
    ''' </summary>
    Private Sub ConfigurateHeaderCells()
        Dim headerColor = Color.FromArgb(166, 166, 166)

        ' A new helper is created on each call and replaces any earlier instance.
        SpreadsheetHelper = New ClsSpreadsheetHelper
        Dim screenHeader As DevExpress.Spreadsheet.CellRange = WorkSheet("A9:" & LastColumnName & "9")
        ' Formatting changes are batched between Begin and EndUpdateFormatting. The Finally makes
        ' sure the range leaves update mode even if a property assignment throws.
        Dim formattingScreenHeader As DevExpress.Spreadsheet.Formatting = screenHeader.BeginUpdateFormatting()
        Try
            ' Bold, 10-point font, white, dark gray background
            formattingScreenHeader.Alignment.Horizontal = SpreadsheetHorizontalAlignment.Center
            formattingScreenHeader.Alignment.Vertical = SpreadsheetVerticalAlignment.Center
            formattingScreenHeader.Alignment.WrapText = True
            formattingScreenHeader.Fill.BackgroundColor = headerColor
            formattingScreenHeader.Font.Color = Color.White
            formattingScreenHeader.Font.Size = 10
            formattingScreenHeader.Font.Bold = True
            ' White borders
            formattingScreenHeader.Borders.InsideVerticalBorders.LineStyle = BorderLineStyle.Thin
            formattingScreenHeader.Borders.InsideVerticalBorders.Color = Color.White
            ' Outside borders plus the inside vertical borders above draw a white line around
            ' every cell of the single header row.
            formattingScreenHeader.Borders.SetOutsideBorders(Color.White, BorderLineStyle.Thin)
            formattingScreenHeader.Alignment.Vertical = SpreadsheetVerticalAlignment.Center

        Finally
            screenHeader.EndUpdateFormatting(formattingScreenHeader)
        End Try
        ' Freeze header and table header
        WorkSheet.FreezeRows(9)
    End Sub
    ''' <summary>
    ''' Shades every second row, starting at row 12 and stopping at lblRowCount(). A count of 17
    ''' shades rows 12, 14 and 16. A count below 12 shades nothing.
    ''' </summary>
    Private Sub ConfigurateTable()
        Dim sheetColor = Color.FromArgb(217, 217, 217)

        ' Document BeginUpdate and EndUpdate suspend recalculation and redraw for the whole loop
        ' instead of once per row.
        SpreadsheetCtrl.Document.BeginUpdate()
        Dim intRowCount As Integer = lblRowCount()
        For rowIndex As Integer = 12 To intRowCount Step 2
            ' The address spans GetColumnName(1) to LastColumnName on the same row number, so only
            ' the table width is shaded.
            Dim row As DevExpress.Spreadsheet.CellRange = WorkSheet(GetColumnName(1) & rowIndex & ":" & LastColumnName & rowIndex)
            Dim formatting As DevExpress.Spreadsheet.Formatting = row.BeginUpdateFormatting()
            Try
                formatting.Fill.BackgroundColor = sheetColor
            Finally
                row.EndUpdateFormatting(formatting)
            End Try
        Next rowIndex
        SpreadsheetCtrl.Document.EndUpdate()
    End Sub
    ''' <summary>
    ''' Inserting at index 0 shifts every existing column one place right, leaving a blank margin 70
    ''' units wide.
    ''' </summary>
    Private Sub InsertEmptyColumnOnLeft()
        WorkSheet.Columns.Insert(0)
        WorkSheet.Columns(0).Width = 70
    End Sub
    ''' <summary>
    ''' Returns an empty string when the condition is blank or only whitespace, and the text
    ''' unchanged otherwise. NullIf("Total", "  ") gives "". A Nothing condition throws on Trim.
    ''' </summary>
    Private Function NullIf(ByVal pText As String, ByVal pCondition As String) As String
        If pCondition.Trim.Equals(String.Empty) Then
            Return String.Empty
        Else
            Return pText
        End If
    End Function
    ''' <summary>
    ''' With no custom name, the combo box text is removed from the full name and the screen id and
    ''' date are appended. With a custom name, that name replaces the full name. The date is day,
    ''' month and four-digit year with no separators.
    ''' </summary>
    Private Function funcFileName(ByVal fullfilename As String, ByVal cusoname As String)
        If cusoname Is Nothing Then
            Return fullfilename.Replace(GetComboBoxText(), "") & " " & SCREEN_ID & " " & Now.ToString("ddMMyyyy")
        Else
            Return cusoname & " " & SCREEN_ID & " " & Now.ToString("ddMMyyyy")
        End If

    End Function
    ''' <summary>
    ''' Fills a throwaway form with the grid's data, applies the filter setup when requested, and
    ''' saves the result as an .xls under TempPreview.
    ''' </summary>
    Public Shared Sub ExportPreviewTo(ByVal pGridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pForm As DevExpress.XtraEditors.XtraForm _
                                          , ByVal pUsedFilters As Boolean _
                                          , Optional ByVal pFileName As String = Nothing _
                                          , Optional ByVal pFormFileName As String = Nothing)
        Dim dt As DataTable = Nothing

        Try

            ' Only DataTable and DataView sources are recognised. Any other source leaves dt as
            ' Nothing.
            If TypeOf pGridView.DataSource Is DataTable Then
                dt = TryCast(pGridView.DataSource, DataTable)
            ElseIf TypeOf pGridView.DataSource Is DataView Then
                dt = (TryCast(pGridView.DataSource, DataView)).Table
            End If

            Try
                Using frm As New FrmSpreadSheet()
                    frm.WorkSheet = frm.SpreadsheetCtrl.Document.Worksheets(0)
                    Dim startRowToImportData As Integer = 0

                    ' With filters, the data starts at intStartRowExport, which leaves room above
                    ' it for the filter layout.
                    If pUsedFilters Then
                        startRowToImportData = intStartRowExport
                    End If

                    ' Undo history is switched off during the bulk import so the import is not
                    ' recorded as undoable steps. It is switched back on straight after.
                    frm.SpreadsheetCtrl.Document.History.IsEnabled = False
                    frm.SpreadsheetCtrl.Document.BeginUpdate()
                    frm.SpreadsheetCtrl.ActiveWorksheet.Import(dt, True, startRowToImportData, 0)
                    frm.SpreadsheetCtrl.Document.EndUpdate()
                    frm.SpreadsheetCtrl.Document.History.IsEnabled = True


                    ' IIf evaluates both arms, so pForm.Text is read even when pFormFileName is
                    ' supplied.
                    frm.ExportNameHd = IIf(pFormFileName Is Nothing, pForm.Text, pFormFileName)
                    frm.ExportFileNameHd = frm.funcFileName(frm.ExportNameHd, pFileName)

                    ' Pre-fills the Save dialog with the built name in the application base
                    ' directory.
                    CType(frm.SpreadsheetCtrl.Options, DocumentOptions).Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frm.ExportFileNameHd

                    WaitForm.Instance.SetLoadingMsg = SHOW_SAVING_DATA_MSG

                    If pUsedFilters Then
                        frm.ConfigurateFilter(False, dt)
                    End If

                    WaitForm.Instance.Visible = False

                    Dim memoryRelease As New ClsMemoryRelease
                    memoryRelease = Nothing

                    If Not System.IO.Directory.Exists(Application.StartupPath & "\TempPreview\") Then
                        Dim vObjDirectory As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(Application.StartupPath & "\TempPreview\")
                    End If

                    ' Now.Ticks formatted with "G" is a plain digit string, which makes each
                    ' preview file name distinct.
                    Dim fNamePrvHd As String = "SpreadSheet" & String.Format("{0:G}", Now.Ticks) & ".xls"

                    frm.SpreadsheetCtrl.SaveDocument(Application.StartupPath & "\TempPreview\" & fNamePrvHd, DocumentFormat.Xls)

                End Using
            Catch ex As Exception

            End Try


        Finally
            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Builds the table to export from one grid. It keeps only the rows that pass the grid's active
    ''' filter, optionally copies grid captions, and then delegates.
    ''' </summary>
    Public Shared Sub ExportToSpreadSheet(ByVal pGridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pForm As DevExpress.XtraEditors.XtraForm _
                                          , Optional ByVal pUsedFilters As Boolean = True _
                                          , Optional ByVal pFileName As String = Nothing _
                                          , Optional ByVal pFormFileName As String = Nothing _
                                          , Optional ByVal pHostMode As Boolean = False _
                                          , Optional ByVal pIncludeColumnsCaption As Boolean = False _
                                          , Optional ByVal pIncludeGridVisualSetting As Boolean = False)
        Dim dt As DataTable = Nothing

        Try

            If TypeOf pGridView.DataSource Is DataTable Then
                dt = TryCast(pGridView.DataSource, DataTable)
            ElseIf TypeOf pGridView.DataSource Is DataView Then
                dt = (TryCast(pGridView.DataSource, DataView)).Table
            End If

            ' Applies the filter only when one exists, is enabled and has an expression. The
            ' DevExpress criteria become DataView RowFilter syntax, and ToTable returns a new
            ' table holding only the matching rows, so the export matches what the grid shows.
            If Not pGridView.ActiveFilter Is Nothing AndAlso pGridView.ActiveFilterEnabled AndAlso pGridView.ActiveFilter.Expression <> String.Empty Then
                Dim dtt As DataTable = dt
                Dim dv As New DataView(dtt)
                dv.RowFilter = DevExpress.Data.Filtering.CriteriaToWhereClauseHelper.GetDataSetWhere(pGridView.ActiveFilterCriteria)
                dt = dv.ToTable()
            End If

            If pIncludeColumnsCaption = True Then

                ' Captions are first copied from the grid column with the same field name. The
                ' join below then pairs columns by field name, and where a name matches,
                ' its caption overwrites the earlier one.
                For i As Integer = 0 To dt.Columns.Count - 1
                    ' Columns with no grid column of the same field name get Nothing here and keep
                    ' their current caption.
                    Dim gridCol = pGridView.Columns.ColumnByFieldName(dt.Columns.Item(i).ColumnName)
                    If gridCol IsNot Nothing AndAlso Trim(gridCol.Caption) <> "" Then
                        dt.Columns.Item(i).Caption = gridCol.Caption
                    End If
                Next

                Dim vListField = From sItemA As DataColumn In dt.Columns _
                                 Join sItemB In pGridView.Columns _
                                 On sItemA.ColumnName Equals sItemB.FieldName _
                                 Select sItemA, sItemB
                If vListField.Any Then
                    For Each sItem In vListField
                        If Trim(sItem.sItemB.Caption) <> "" Then
                            sItem.sItemA.Caption = sItem.sItemB.Caption
                        End If
                    Next
                End If

            End If

            Call ExportToSpreadSheet(dt, pForm, pUsedFilters, pFileName, pFormFileName, pHostMode, pIncludeGridVisualSetting, False)

        Finally
            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Multi-grid variant that places each grid's table in one temporary DataSet, one table per
    ''' grid, before delegating.
    ''' </summary>
    Public Shared Sub ExportToSpreadSheet(ByVal pGridView() As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pForm As DevExpress.XtraEditors.XtraForm _
                                          , Optional ByVal pUsedFilters As Boolean = True _
                                          , Optional ByVal pFileName As String = Nothing _
                                          , Optional ByVal pSheetCaption() As String = Nothing _
                                          , Optional ByVal pHostMode As Boolean = False _
                                          , Optional ByVal pIncludeColumnsCaption As Boolean = False)
        Dim dsTmpHd As DataSet = Nothing
        dsTmpHd = New DataSet()
        Try
            ' Every grid's DataSource must be a DataView, because DirectCast throws for any other
            ' type.
            Dim lstTable = From x In pGridView Select (DirectCast(x.DataSource, DataView).Table)

            dsTmpHd.Tables.AddRange(lstTable.ToArray)
            lstTable = Nothing

            If pIncludeColumnsCaption = True Then
                ' The index pairs each table with its grid, which relies on AddRange keeping the
                ' order of the grid array.
                Dim i As Integer = 0
                For Each dt As DataTable In dsTmpHd.Tables
                    Dim vListField = From sItemA As DataColumn In dt.Columns _
                                     Join sItemB In pGridView(i).Columns _
                                     On sItemA.ColumnName Equals sItemB.FieldName _
                                     Select sItemA, sItemB
                    If vListField.Any Then
                        For Each sItem In vListField
                            If sItem.sItemB.Caption.Trim <> "" Then
                                sItem.sItemA.Caption = sItem.sItemB.Caption
                            End If
                        Next
                    End If
                    i += 1
                Next
            End If

            Call ExportToSpreadSheet(dsTmpHd, pForm, pUsedFilters, pFileName, pSheetCaption, pHostMode, True)
        Finally
            ' Clearing the tables first detaches them from the temporary set, so they can later be
            ' added to another DataSet.
            If Not dsTmpHd Is Nothing Then dsTmpHd.Tables.Clear() : dsTmpHd.Dispose()
            dsTmpHd = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Opens an existing workbook in the form, optionally applies the filter setup, and shows it
    ''' modally.
    ''' </summary>
    Public Shared Sub ExportToSpreadSheet(ByVal pFileName As String _
                                          , Optional ByVal pUsedFilters As Boolean = True _
                                          , Optional ByVal pHostMode As Boolean = False)
        ' The wait form is shown first, and every exit path below hides it again.
        WaitForm.Instance.Visible = True

        Using frm As New FrmSpreadSheet
            frm.pHostMode = pHostMode

            Try
                ' A path that is Nothing throws on Trim inside the Try and is reported through
                ' gfErrHandle. A blank path exits silently.
                If String.IsNullOrEmpty(pFileName.Trim) Then
                    WaitForm.Instance.Visible = False
                    Exit Sub
                End If

                If Not System.IO.File.Exists(pFileName) Then
                    WaitForm.Instance.Visible = False
                    DevExpress.XtraEditors.XtraMessageBox.Show(ERROR_MSG_EXPORT, MSGBOX_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' The document format is taken from the file itself.
                Dim eqq = frm.SpreadsheetCtrl.LoadDocument(pFileName)
                frm.WorkSheet = frm.SpreadsheetCtrl.Document.Worksheets(0)
                frm.ExportAsExcel = True
                WaitForm.Instance.SetLoadingMsg = SHOW_LOADING_DATA_MSG

                If pUsedFilters Then frm.ConfigurateFilter(True, Nothing)

                frm.ExportAsExcel = False
                WaitForm.Instance.Visible = False

                Dim memoryRelease As New ClsMemoryRelease
                memoryRelease = Nothing

                ' ShowDialog blocks until the user closes the form, after which the Using block
                ' disposes it.
                frm.ShowDialog()
            Catch ex As Exception
                ' Any failure hides the wait form and passes the exception to gfErrHandle instead
                ' of propagating.
                WaitForm.Instance.Visible = False
                gfErrHandle(ex)
            End Try
        End Using
    End Sub
End Class
End Namespace
