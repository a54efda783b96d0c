' Opens a modal spreadsheet form filled from a file on disk, from one DataTable, or from every
' table of a DataSet, and builds spreadsheet-style column letters. Each ShowDocument overload
' raises the shared wait form, creates a new FrmSpreadSheet, fills its control, can leave room for
' and apply header formatting, lowers the wait form and shows the form modally. The form is
' disposed in Finally. The table overloads also set mcFormName and mcFileName, which give the
' control's default save path under the application's base directory. Option Compare Text makes
' the string equality tests below case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Partial Friend Class FrmSpreadSheet
    Inherits DevExpress.XtraEditors.XtraForm

    Public Shared Sub ShowDocument(pcFilePath As String, Optional ApplyCompanyHeaderFormatting As Boolean = True, Optional ShowExportToPdf As Boolean = False)
        WaitForm.Instance("Importing...", Nothing) = True
        Dim frmObj = New FrmSpreadSheet
        frmObj.ShowExportToPdf = ShowExportToPdf
        Try
            ' A blank or whitespace-only path returns quietly: the wait form is lowered and no
            ' dialog opens.
            If String.IsNullOrEmpty(pcFilePath.Trim()) Then WaitForm.Instance("Loading...", Nothing) = False : Return
            If Not System.IO.File.Exists(pcFilePath) Then
                WaitForm.Instance("Loading...", Nothing) = False
                GeneralModule.ZensatroShowMessage("File specified doesn't exits.", "Spread Sheet", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                Return
            End If
            frmObj.SpreadsheetCtrl.LoadDocument(pcFilePath)
            ' currentWorkSheet is pointed at the first sheet of the loaded workbook before
            ' formatting runs.
            frmObj.currentWorkSheet = frmObj.SpreadsheetCtrl.Document.Worksheets(0)
            ' The flag is True only around this ApplyFormatting call, which is given True and no
            ' table because the data came from a file.
            frmObj.mbLoadExternalSpreadSht = True
            WaitForm.Instance.SetLoadingMsg = "ApplyFormatting..."
            If ApplyCompanyHeaderFormatting Then frmObj.ApplyFormatting(True, Nothing)
            frmObj.mbLoadExternalSpreadSht = False
            WaitForm.Instance("Loading...", Nothing) = False
            Dim ClsMemoryRelease As New ClsMemoryRelease
            ClsMemoryRelease = Nothing
            ' Blocks until the user closes the form; Finally then disposes it.
            frmObj.ShowDialog()
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(ex, Nothing)
        Finally
            If frmObj IsNot Nothing Then frmObj.Dispose()
        End Try
    End Sub
    Public Shared Sub ShowDocument(ByRef poDataTable As DataTable, poParentFrm As XtraForm, Optional ApplyCompanyHeaderFormatting As Boolean = True, _
                                   Optional FileName As String = Nothing, Optional FormName As String = Nothing, Optional ShowExportToPdf As Boolean = False, _
                                   Optional AddHeader As Boolean = True, Optional hideexportprocess As Boolean = False)
        ' A null or row-less table returns before the wait form is raised, so there is nothing to
        ' lower.
        If poDataTable Is Nothing Then Return
        If poDataTable.Rows.Count = 0 Then Return

        If Not hideexportprocess Then WaitForm.Instance("Exporting...", poParentFrm) = True
        Dim frmObj As FrmSpreadSheet = Nothing
        Try
            frmObj = New FrmSpreadSheet

            frmObj.ShowExportToPdf = ShowExportToPdf

            frmObj.currentWorkSheet = frmObj.SpreadsheetCtrl.Document.Worksheets(0)


            Dim lnStartRow As Integer = 0
            ' Import rows are zero-based, so 9 starts the imported data on the tenth sheet row and
            ' leaves the first nine rows free for the header formatting.
            If ApplyCompanyHeaderFormatting Then lnStartRow = 9

            ' Undo history is off during the bulk import so it is not recorded as user edits. It
            ' is switched back on afterwards.
            frmObj.SpreadsheetCtrl.Document.History.IsEnabled = False

            frmObj.SpreadsheetCtrl.Document.BeginUpdate()  'This Function Should Come at the last, else every bulk update will be refreshed
            frmObj.SpreadsheetCtrl.ActiveWorksheet.Import(poDataTable, AddHeader, lnStartRow, 0)
            frmObj.SpreadsheetCtrl.Document.EndUpdate()

            frmObj.SpreadsheetCtrl.Document.History.IsEnabled = True

            ' With no FormName the parent form's caption is used, so poParentFrm must be set in
            ' that case.
            frmObj.mcFormName = If(FormName Is Nothing, poParentFrm.Text, FormName)
            frmObj.mcFileName = frmObj.GetProperFileName(frmObj.mcFormName, FileName)

            ' The test is case-insensitive under Option Compare Text. A name of "ErrorLog" plus
            ' today's day, month and four-digit year plus ".xls" is kept as given instead of going
            ' through GetProperFileName.
            If FileName = "ErrorLog" & Now.ToString("ddMMyyyy") & ".xls" Then
                frmObj.mcFileName = FileName
            Else
                frmObj.mcFileName = frmObj.GetProperFileName(frmObj.mcFormName, FileName)
            End If

            ' This path is offered when the user saves from the control.
            frmObj.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frmObj.mcFileName

            If Not hideexportprocess Then WaitForm.Instance.SetLoadingMsg = "ApplyFormatting..."
            If ApplyCompanyHeaderFormatting Then frmObj.ApplyFormatting(False, poDataTable)

            If Not hideexportprocess Then WaitForm.Instance("Loading...", Nothing) = False

            Dim ClsMemoryRelease As New ClsMemoryRelease
            ClsMemoryRelease = Nothing

            ' When the process is hidden, no dialog is shown. Only the error-log name is written
            ' straight to the base directory; any other name produces no output.
            If Not hideexportprocess Then
                frmObj.ShowDialog()
            Else
                If FileName = "ErrorLog" & Now.ToString("ddMMyyyy") & ".xls" Then
                    frmObj.SpreadsheetCtrl.SaveDocument(AppDomain.CurrentDomain.BaseDirectory & frmObj.mcFileName)
                End If
            End If

        Catch ex As Exception
            If Not hideexportprocess Then WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(ex, poParentFrm)
        Finally
            frmObj.Dispose()
            frmObj = Nothing
        End Try
    End Sub

    Public Shared Sub ShowDocument(ByRef poDataSet As DataSet, poParentFrm As XtraForm, Optional ApplyCompanyHeaderFormatting As Boolean = True, _
                                   Optional FileName As String = Nothing, Optional FormName As String() = Nothing, Optional ShowExportToPdf As Boolean = False, _
                                   Optional AddHeader As Boolean = True)
        If poDataSet Is Nothing Then Return
        If poDataSet.Tables.Count = 0 Then Return

        ' Unlike the DataTable overload, this one always shows the wait form.
        WaitForm.Instance("Exporting...", poParentFrm) = True
        Dim frmObj As FrmSpreadSheet = Nothing
        Try
            frmObj = New FrmSpreadSheet
            frmObj.ShowExportToPdf = ShowExportToPdf

            frmObj.SpreadsheetCtrl.Document.History.IsEnabled = False
            frmObj.SpreadsheetCtrl.Document.BeginUpdate()  'This Function Should Come at the last, else every bulk update will be refreshed

            ' Each table gets its own sheet at the same index. Table 0 renames the workbook's
            ' existing first sheet, and later tables add a sheet named after the table. For tables
            ' "A" and "B", sheet 0 becomes "A" and sheet 1 is added as "B".
            For lnAt As Integer = 0 To poDataSet.Tables.Count - 1
                If lnAt > 0 Then
                    frmObj.SpreadsheetCtrl.Document.Worksheets.Add(poDataSet.Tables(lnAt).TableName)
                Else
                    frmObj.SpreadsheetCtrl.Document.Worksheets(lnAt).Name = poDataSet.Tables(lnAt).TableName
                End If

                frmObj.currentWorkSheet = frmObj.SpreadsheetCtrl.Document.Worksheets(lnAt)


                Dim lnStartRow As Integer = 0
                If ApplyCompanyHeaderFormatting Then lnStartRow = 9

                frmObj.currentWorkSheet.Import(poDataSet.Tables(lnAt), AddHeader, lnStartRow, 0)
                ' FormName is read by table position, so it needs an entry for every table; a
                ' Nothing entry falls back to the parent's caption.
                If FormName IsNot Nothing Then
                    frmObj.mcFormName = If(FormName(lnAt) Is Nothing, poParentFrm.Text, FormName(lnAt))
                Else
                    frmObj.mcFormName = poParentFrm.Text
                End If
                ' Formatting runs per sheet inside the single BeginUpdate/EndUpdate pair, with
                ' currentWorkSheet already set to that table's sheet.
                If ApplyCompanyHeaderFormatting Then frmObj.ApplyFormatting(False, poDataSet.Tables(lnAt))
            Next
            frmObj.SpreadsheetCtrl.Document.EndUpdate()
            frmObj.SpreadsheetCtrl.Document.History.IsEnabled = True

            ' After the loop, mcFormName holds the last table's value, so the file name comes from
            ' the last table.
            frmObj.mcFileName = frmObj.GetProperFileName(frmObj.mcFormName, FileName)
            frmObj.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frmObj.mcFileName


            WaitForm.Instance("Loading...", Nothing) = False
            Dim ClsMemoryRelease As New ClsMemoryRelease
            ClsMemoryRelease = Nothing
            frmObj.ShowDialog()
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(ex, poParentFrm)
        Finally
            frmObj.Dispose()
            frmObj = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Builds and drops a ClsMemoryRelease, as each ShowDocument does just before opening its
    ''' dialog.
    ''' </summary>
    Protected Sub Finalize()
        Dim objMemoryRelease As New ClsMemoryRelease
        objMemoryRelease = Nothing
    End Sub

End Class
''' <summary>
''' Holds spreadsheet column labels in order (A to Z, then AA, AB and so on), generated once at
''' construction.
''' </summary>
Friend Class SpreadSheetAlphabets
    Dim NoOfAlphabets As Integer = 300
    Friend Alphabets() As String
    Public Sub New()
        Call GenerateAlphabets()
    End Sub
    Private Sub GenerateAlphabets(Optional pNoOfAlphabets As Integer = -1)
        Try
            ' Labels are built only once per instance; later calls leave the array unchanged.
            If Alphabets IsNot Nothing Then Exit Sub
            If pNoOfAlphabets = -1 Then pNoOfAlphabets = NoOfAlphabets
            NoOfAlphabets = pNoOfAlphabets
            Alphabets = Enumerable.Range(0, 26).Select(Function(x) Chr(65 + x).ToString).ToArray
            ' Counts 26-letter blocks, rounded up. The default of 300 needs 300/26 ≈ 11.5, so 12
            ' blocks make 312 labels, ending at KZ.
            Dim PreloopVariables = Convert.ToInt32(Math.Ceiling(pNoOfAlphabets / 26))
            ' A count of 26 or less stops after A to Z.
            If PreloopVariables = 1 Then Exit Sub
            ReDim Preserve Alphabets(26 * PreloopVariables - 1)
            For lnAt = 1 To PreloopVariables - 1
                ' Block lnAt uses the label at index lnAt-1 as its prefix. Block 1 uses "A" and
                ' gives AA to AZ at indexes 26 to 51; block 2 uses "B" and gives BA to BZ at 52 to
                ' 77. Past block 26 the prefix becomes "AA", which continues with AAA.
                Dim NewAlphabetSet() As String = Enumerable.Range(0, 26).Select(Function(x) Alphabets(lnAt - 1) & Chr(65 + x).ToString).ToArray
                NewAlphabetSet.CopyTo(Alphabets, 26 * lnAt)
            Next
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

End Class
