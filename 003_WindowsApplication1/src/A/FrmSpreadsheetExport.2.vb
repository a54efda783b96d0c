Option Compare Text
Imports WindowsApplication1
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.Services
Imports System.Math
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Spreadsheet.Implementation
Imports DevExpress.Spreadsheet.Commands
Imports TORVEDOR.clsRDGUtil
Namespace Global.A
Partial Friend Class FrmSpreadsheetExport
    Inherits DevExpress.XtraEditors.XtraForm
    Friend WithEvents SpreadsheetCtrl As DevExpress.XtraSpreadsheet.SpreadsheetControl

    ''' <summary>
    ''' Shows one table in the preview. A null or empty table returns at once, with no wait form and
    ''' no window. The last flag skips the preview, and with it every wait-form call.
    ''' </summary>
    Public Shared Sub ShowSpreadsheetDocument(ByRef poSourceTable As DataTable, ByVal poOwnerForm As XtraForm, Optional ByVal pbApplyCompanyHeader As Boolean = True, Optional ByVal pcSaveFileName As String = Nothing, Optional ByVal pcFormCaption As String = Nothing, Optional ByVal ShowPdfExport As Boolean = False, Optional ByVal pbAddColumnHeader As Boolean = True, Optional ByVal pbSkipPreview As Boolean = False)
        If poSourceTable Is Nothing Then
            Return
        Else
            If poSourceTable.Rows.Count = 0 Then Exit Sub
        End If
        If pbSkipPreview = False Then WindowsApplication1.WaitForm.Instance.Item("Loading...", poOwnerForm) = True
        Try
            Using frm As New FrmSpreadsheetExport
                frm.ShowPdfExport = ShowPdfExport
                frm.moCurrentSheet = frm.SpreadsheetCtrl.Document.Worksheets(0)
                Dim tblColOffset As Integer = 0
                If pbApplyCompanyHeader = True Then
                    tblColOffset = 9
                End If
                ' Undo history is off during the bulk import, so the import can't be undone. It is
                ' turned back on straight after EndUpdate.
                frm.SpreadsheetCtrl.Document.History.IsEnabled = False
                frm.SpreadsheetCtrl.Document.BeginUpdate()
                frm.SpreadsheetCtrl.ActiveWorksheet.Import(poSourceTable, pbAddColumnHeader, tblColOffset, 0)
                frm.SpreadsheetCtrl.Document.EndUpdate()
                frm.SpreadsheetCtrl.Document.History.IsEnabled = True
                ' With no title given, the calling form's caption is used as the title.
                frm.mcFormCaption = IIf(pcFormCaption Is Nothing, poOwnerForm.Text, pcFormCaption)
                frm.mcSaveFileName = frm.MakeSaveFileName(frm.mcFormCaption, pcSaveFileName)
                ' A caller's temp name is matched by its pattern with a 14-digit timestamp. It is
                ' then kept as given, and only then is it saved when the preview is skipped.
                If pcSaveFileName Like "TempExcel_##############.xlsx" Then
                    frm.mcSaveFileName = pcSaveFileName
                Else
                    frm.mcSaveFileName = frm.MakeSaveFileName(frm.mcFormCaption, pcSaveFileName)
                End If
                ' The default save name is always placed under the application's base directory.
                frm.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frm.mcSaveFileName
                If pbSkipPreview = False Then WindowsApplication1.WaitForm.Instance.SetLoadingMsg = "Proses rekening koran ... "
                If pbApplyCompanyHeader = True Then frm.ApplySheetFormatting(False, poSourceTable)
                ' The wait form must close before ShowDialog, because the dialog blocks until the
                ' user closes it.
                If pbSkipPreview = False Then
                    WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False
                End If
                Dim ccc As New WindowsApplication1.ClsMemoryRelease
                ccc = Nothing

                ' Without the preview, nothing is saved unless the name matched the temp pattern
                ' above.
                If pbSkipPreview = False Then frm.ShowDialog() Else If pcSaveFileName Like "TempExcel_##############.xlsx" Then frm.SpreadsheetCtrl.SaveDocument(AppDomain.CurrentDomain.BaseDirectory & frm.mcSaveFileName)
            End Using
        Catch ex As System.Exception
            ' Closes the wait form first, so it does not stay open after a failure, then passes
            ' the error and the calling form on.
            If pbSkipPreview = False Then WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, poOwnerForm)
        End Try
    End Sub
    ''' <summary>
    ''' Shows each table of the set on its own worksheet, named after the table. This overload
    ''' always shows the wait form and the preview. A null set or a set with no tables returns at
    ''' once.
    ''' </summary>
    Public Shared Sub ShowSpreadsheetDocument(ByRef poSourceSet As DataSet, ByVal poOwnerForm As XtraForm, Optional ByVal pbApplyCompanyHeader As Boolean = True, Optional ByVal pcSaveFileName As String = Nothing, Optional ByVal pcFormCaption() As String = Nothing, Optional ByVal ShowPdfExport As Boolean = False, Optional ByVal pbAddColumnHeader As Boolean = True)
        If poSourceSet Is Nothing Then
            Return
        Else
            If poSourceSet.Tables.Count = 0 Then Exit Sub
        End If
        WindowsApplication1.WaitForm.Instance.Item("Loading...", poOwnerForm) = True
        Try
            Using frm As New FrmSpreadsheetExport
                frm.ShowPdfExport = ShowPdfExport
                frm.SpreadsheetCtrl.Document.History.IsEnabled = False
                frm.SpreadsheetCtrl.Document.BeginUpdate()
                For i As Integer = 0 To poSourceSet.Tables.Count - 1
                    ' Sheet 0 already exists in a new document, so it is renamed rather than
                    ' added.
                    If i > 0 Then
                        Dim nws As Worksheet = frm.SpreadsheetCtrl.Document.Worksheets.Add(poSourceSet.Tables(i).TableName)
                    Else
                        frm.SpreadsheetCtrl.Document.Worksheets(i).Name = poSourceSet.Tables(i).TableName
                    End If
                    ' Points the worksheet field at the sheet being filled before the import and
                    ' the per-table call.
                    frm.moCurrentSheet = frm.SpreadsheetCtrl.Document.Worksheets(i)
                    Dim tblColOffset As Integer = 0
                    If pbApplyCompanyHeader = True Then
                        tblColOffset = 9
                    End If
                    frm.moCurrentSheet.Import(poSourceSet.Tables(i), pbAddColumnHeader, tblColOffset, 0)
                    If pcFormCaption IsNot Nothing Then
                        ' Titles match tables by position. A null entry falls back to the caller's
                        ' caption. A shorter array throws here and ends in the Catch.
                        frm.mcFormCaption = IIf(pcFormCaption(i) Is Nothing, poOwnerForm.Text, pcFormCaption(i))
                    Else
                        frm.mcFormCaption = poOwnerForm.Text
                    End If
                    If pbApplyCompanyHeader = True Then frm.ApplySheetFormatting(False, poSourceSet.Tables(i))
                Next
                frm.SpreadsheetCtrl.Document.EndUpdate()
                frm.SpreadsheetCtrl.Document.History.IsEnabled = True

                ' The title is overwritten on every pass, so the file name comes from the last
                ' table's title.
                frm.mcSaveFileName = frm.MakeSaveFileName(frm.mcFormCaption, pcSaveFileName)
                frm.SpreadsheetCtrl.Options.Save.DefaultFileName = AppDomain.CurrentDomain.BaseDirectory & frm.mcSaveFileName
                WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False

                Dim ccc As New WindowsApplication1.ClsMemoryRelease
                ccc = Nothing
                frm.ShowDialog()
            End Using
        Catch ex As System.Exception
            WindowsApplication1.WaitForm.Instance.Item("Loading...", Nothing) = False
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, poOwnerForm)
        End Try
    End Sub

    Protected Sub ReleaseFormMemory()
        Dim ccc As New WindowsApplication1.ClsMemoryRelease
        ccc = Nothing
    End Sub
End Class
End Namespace
