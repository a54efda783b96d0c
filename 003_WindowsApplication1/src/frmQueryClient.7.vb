' Exports each checked section of the client query form to its own Excel workbook. ExportToExcel
' walks the checked items of ChkDetailSelection and picks the matching grid for each. It writes
' that grid's column names and either all rows or only the selected rows (gathered by
' SelectedRowsTable) to a comma-separated text file. It then opens the file in Excel to add a
' title block, formatting and frozen panes, and saves it beside the chosen path. The field
' dtgrData carries the current item's table from the section switch to the row writer, and Option
' Compare Text makes the Select Case on item values ignore case.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.WebRequestMethods
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.DataAccess.Native.Web
Imports CCMService.Common.SQLQuerys
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports DevExpress.Utils
Imports System.Runtime.InteropServices


Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Table for the item being exported, set inside the section switch and read by the row writer
    ''' that follows it.
    ''' </summary>
    Dim dtgrData As DataTable
    ''' <summary>
    ''' These three flags gate the deleted-accounts, CDSL and NSDL sections; when one is False its
    ''' item's text file is deleted and the item is skipped even if checked.
    ''' </summary>
    Dim blnLDData As Boolean
    Dim CDSLdata As Boolean
    Dim NSDLdata As Boolean
    ''' <summary>
    ''' Must be True for anything to export; otherwise only a prompt to select an item is shown.
    ''' </summary>
    Dim blnDetailSelection As Boolean

    ''' <summary>
    ''' strPath supplies the folder, base name and extension from which every item derives its own
    ''' text file and workbook. Each exported item gets a separate Excel instance and its own
    ''' success message.
    ''' </summary>
    Private Sub ExportToExcel(ByVal strPath As String)
        WaitForm.Instance.Caption = Constants.MSG_EXPORT

        Dim xMyDrive As String = System.IO.Path.GetDirectoryName(strPath)
        Dim xMyFolder As String = System.IO.Path.GetFileNameWithoutExtension(strPath)
        Dim xMyExtension As String = System.IO.Path.GetExtension(strPath)

        Dim xPath As String
        Dim objWriter As System.IO.StreamWriter = Nothing
        Try
            _ADO.IP_Add()
            If blnDetailSelection Then
                For int1 As Integer = 0 To ChkDetailSelection.Properties.Items.Count - 1
                    If ChkDetailSelection.Properties.Items(int1).CheckState = CheckState.Checked Then
                        ' For Exports\Client.xls and an item valued X, the workbook is
                        ' Exports\Client_X.xls and the text file built next is
                        ' Exports\Client_X.txt.
                        xPath = xMyDrive & "\" & xMyFolder.Trim & "_" & ChkDetailSelection.Properties.Items(int1).Value.ToString.Trim & xMyExtension

                        'create dummy text file 
                        Dim strFileName As String = xMyDrive & "\" & xMyFolder.Trim & "_" & ChkDetailSelection.Properties.Items(int1).Value.ToString.Trim & ".txt"
                        ' False overwrites any earlier text file of that name; the first WriteLine
                        ' puts a blank line at the top, which ends up at row 3 once two rows are
                        ' inserted in Excel.
                        objWriter = New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.Default)
                        Dim strdata As String = ""
                        objWriter.WriteLine(strdata)
                        'take data and write to text file
                        Select Case ChkDetailSelection.Properties.Items(int1).Value.ToString.Trim
                            ' The header is built from the view's column FieldNames, each followed
                            ' by a comma, so it ends with a trailing comma. An empty view closes
                            ' and deletes the text file and moves on to the next item.
                            Case constModReportDetailsAllAccounts
                                If grvwAllDetails.RowCount > 0 Then
                                    For intR = 0 To grvwAllDetails.Columns.Count - 1
                                        strdata = strdata & grvwAllDetails.Columns(intR).FieldName.Trim & ","
                                    Next
                                Else
                                    objWriter.Close()
                                    IO.File.Delete(strFileName)
                                    Continue For
                                End If
                                ' After the header comes a blank line, so the text file reads:
                                ' blank line, header, blank line, then data rows.
                                objWriter.WriteLine(strdata)
                                objWriter.WriteLine("")
                                dtgrData = Nothing
                                ' The first branch needs DataSource to be a DataTable. A mismatch
                                ' throws, and the catch below then ends the whole export.
                                If grvwAllDetails.SelectedRowsCount = 0 Then
                                    dtgrData = grConAllDetails.DataSource
                                Else
                                    dtgrData = SelectedRowsTable(grvwAllDetails)
                                End If
                            Case constModReportDetailsDeletedAccounts
                                ' Same steps as the all-accounts case, but only when blnLDData is
                                ' set.
                                If blnLDData Then
                                    If grVwLDDetails.RowCount > 0 Then
                                        For intR = 0 To grVwLDDetails.Columns.Count - 1
                                            strdata = strdata & grVwLDDetails.Columns(intR).FieldName.Trim & ","
                                        Next
                                    Else
                                        objWriter.Close()
                                        IO.File.Delete(strFileName)
                                        Continue For
                                    End If
                                    objWriter.WriteLine(strdata)
                                    objWriter.WriteLine("")
                                    dtgrData = Nothing
                                    If grVwLDDetails.SelectedRowsCount = 0 Then
                                        dtgrData = grConLDDetails.DataSource
                                    Else
                                        dtgrData = SelectedRowsTable(grVwLDDetails)
                                    End If
                                Else
                                    objWriter.Close()
                                    IO.File.Delete(strFileName)
                                    Continue For
                                End If
                            Case constModReportDetailsCDSL
                                ' Same steps, gated by CDSLdata.
                                If CDSLdata Then
                                    If grVwCDSLDetails.RowCount > 0 Then
                                        For intR = 0 To grVwCDSLDetails.Columns.Count - 1
                                            strdata = strdata & grVwCDSLDetails.Columns(intR).FieldName.Trim & ","
                                        Next
                                    Else
                                        objWriter.Close()
                                        IO.File.Delete(strFileName)
                                        Continue For
                                    End If
                                    objWriter.WriteLine(strdata)
                                    objWriter.WriteLine("")
                                    dtgrData = Nothing
                                    dtgrData = Nothing
                                    If grVwCDSLDetails.SelectedRowsCount = 0 Then
                                        dtgrData = grConCDSLDetails.DataSource
                                    Else
                                        dtgrData = SelectedRowsTable(grVwCDSLDetails)
                                    End If
                                Else
                                    objWriter.Close()
                                    IO.File.Delete(strFileName)
                                    Continue For
                                End If
                            Case constModReportDetailsNSDL
                                ' Same steps, gated by NSDLdata.
                                If NSDLdata Then
                                    If grVwNSDLDetails.RowCount > 0 Then
                                        For intR = 0 To grVwNSDLDetails.Columns.Count - 1
                                            strdata = strdata & grVwNSDLDetails.Columns(intR).FieldName.Trim & ","
                                        Next
                                    Else
                                        objWriter.Close()
                                        IO.File.Delete(strFileName)
                                        Continue For
                                    End If
                                    objWriter.WriteLine(strdata)
                                    objWriter.WriteLine("")
                                    dtgrData = Nothing
                                    dtgrData = Nothing
                                    If grVwNSDLDetails.SelectedRowsCount = 0 Then
                                        dtgrData = grConNSDLDetails.DataSource
                                    Else
                                        dtgrData = SelectedRowsTable(grVwNSDLDetails)
                                    End If
                                Else
                                    objWriter.Close()
                                    IO.File.Delete(strFileName)
                                    Continue For
                                End If
                        End Select
                        ' strdata still holds the header, which has already been written, so it is
                        ' cleared before the first data line.
                        strdata = ""
                        ' Nothing here when SelectedRowsTable found no data rows or the grid's
                        ' DataSource was empty. The text file is then closed and no workbook is
                        ' made for this item.
                        If dtgrData Is Nothing Then
                            objWriter.Close()
                        Else
                            'write row one after another
                            For int2 As Integer = 0 To dtgrData.Rows.Count - 1
                                For int3 As Integer = 0 To (dtgrData.Columns.Count - 1)
                                    ' Each value is trimmed and stripped of commas so it stays in
                                    ' one field when Excel splits on commas. Every line ends with
                                    ' a comma, like the header, and the row values follow the
                                    ' DataTable's column order rather than the view's.
                                    strdata &= dtgrData.Rows(int2).Item(int3).ToString.Trim().Replace(",", "") & ","
                                Next
                                objWriter.WriteLine(strdata)
                                strdata = ""
                            Next int2
                            objWriter.Close()
                            'open txt file on excel
                            Dim x As New Excel.Application, xlWS As Worksheet = Nothing, strline As String = ""

                            ' Each item uses the Excel instance created on the line above, which
                            ' is quit once its workbook has been saved.
                            ' The opened text file becomes the active workbook that all the
                            ' following x.Range and x.Cells calls act on.
                            x.Workbooks.OpenText(strFileName, , , XlTextParsingType.xlDelimited, XlTextQualifier.xlTextQualifierDoubleQuote, Comma:=True)
                            ' Inserting two whole rows above row 1 shifts the file down: the blank
                            ' line moves to row 3, the header to row 4, the second blank line to
                            ' row 5, and the data starts at row 6.
                            Dim xlSourceRange As Range = x.Range(x.Cells(1, 1), x.Cells(2, dtgrData.Columns.Count)).EntireRow
                            'insert two rows in excel document on top
                            xlSourceRange.Insert(XlInsertShiftDirection.xlShiftDown, False)
                            'merge and set properties of 1st row - report name
                            x.Range(x.Cells(1, 1), x.Cells(1, dtgrData.Columns.Count)).Merge(True)
                            x.Range(x.Cells(1, 1), x.Cells(1, dtgrData.Columns.Count)).EntireRow.RowHeight = 15
                            x.Cells(1, 1) = _ADO.CompanyName
                            x.Cells(1, 1).Font.Bold = True
                            x.Cells(1, 1).Font.Size = 12
                            'merge and set properties of 2nd row - report header
                            x.Range(x.Cells(2, 1), x.Cells(2, dtgrData.Columns.Count)).Merge(True)
                            x.Range(x.Cells(2, 1), x.Cells(2, dtgrData.Columns.Count)).EntireRow.RowHeight = 15
                            ' The caption names the checked item and today's date, formatted with
                            ' the current culture's date separator.
                            x.Cells(2, 1) = "Report - " & ChkDetailSelection.Properties.Items(int1).Value.ToString.Trim & " Report Generated On - " & Now.ToString("dd/MMM/yyyy")
                            x.Cells(2, 1).Font.Bold = True
                            x.Cells(2, 1).Font.Size = 12
                            'highlight header
                            x.Range(x.Cells(4, 1), x.Cells(4, dtgrData.Columns.Count)).Interior.ColorIndex = 15
                            x.Range(x.Cells(4, 1), x.Cells(4, dtgrData.Columns.Count)).Interior.Pattern = 1
                            x.Range(x.Cells(4, 1), x.Cells(4, dtgrData.Columns.Count)).Borders.LineStyle = XlLineStyle.xlContinuous
                            x.Range(x.Cells(4, 1), x.Cells(4, dtgrData.Columns.Count)).Font.Name = "Arial"
                            x.Range(x.Cells(4, 1), x.Cells(4, dtgrData.Columns.Count)).Font.Size = 9
                            'highlight the second column
                            x.Range(x.Cells(5, 2), x.Cells(2 + dtgrData.Rows.Count + 3, 2)).Interior.ColorIndex = 8
                            x.Range(x.Cells(5, 2), x.Cells(2 + dtgrData.Rows.Count + 3, 2)).Interior.Pattern = 1
                            'set code to workbook
                            x.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.AddFromString(GetExcelCode)
                            'save as excel workbook, close it and open it again
                            If IO.File.Exists(xPath) Then

                                ' The old workbook is removed first so that SaveAs does not stop
                                ' on Excel's overwrite prompt.
                                IO.File.Delete(xPath)

                            End If
                            ' Converts the open text file into a workbook at xPath, so it can be
                            ' reopened below as a workbook.
                            x.ActiveWorkbook.SaveAs(xPath, XlFileFormat.xlWorkbookNormal)
                            x.ActiveWorkbook.Close()

                            ' Deleted only after Excel has closed the workbook it had opened from
                            ' this file.
                            If IO.File.Exists(strFileName) Then

                                IO.File.Delete(strFileName)

                            End If
                            ' The reopened workbook becomes the active one, which the Range,
                            ' ActiveWindow and ActiveWorkbook calls below act on.
                            Dim y As Workbook = x.Workbooks.Open(xPath)
                            'remove the code added to the workbook
                            y.VBProject.VBComponents.Item(1).CodeModule.DeleteLines(1, y.VBProject.VBComponents.Item(1).CodeModule.CountOfLines)
                            ' Selecting header row 4 sets the active cell where FreezePanes splits
                            ' the window.
                            Dim xlSourceRange1 As Object = x.Range(x.Cells(4, 1), x.Cells(4, dtgrData.Columns.Count + 1)).EntireRow.Select
                            'freeze top three rows in excel
                            x.ActiveWindow.FreezePanes = True
                            ' Saved after the module was emptied, so the final file keeps the
                            ' formatting and frozen panes but not the added code.
                            x.ActiveWorkbook.Save()
                            x.Visible = False
                            x.ActiveWorkbook.Close()
                            x.Quit()
                            ' The wait form is hidden after the first finished workbook, and a
                            ' success message follows each exported item.
                            WaitForm.Instance.Hide()
                            Dim dr As DialogResult =
                                        XtraMessageBox.Show("Excel Export Completed Successfully" & vbCrLf & xPath _
                                                            , Constants.MSG_SUCCESS + Me.Text, MessageBoxButtons.OK)

                        End If
                    End If
                Next
            Else
                Dim dr As DialogResult =
                                         XtraMessageBox.Show("Please Select Any One Item To Export", Constants.MSG_SUCCESS + Me.Text)
            End If
        Catch ex As Exception
            ' Any exception ends the loop, so items after the failing one are not exported. The
            ' text writer is closed first so its file is released.
            If objWriter IsNot Nothing Then objWriter.Close()
            CheckExceptions(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the view's selected rows into a new table with the source table's schema. Handles
    ''' with no DataRow, such as group rows, are skipped. If none remain, Nothing is returned, which
    ''' ExportToExcel treats as no data for the item.
    ''' </summary>
    Private Function SelectedRowsTable(ByVal view As GridView) As DataTable
        Dim dtSel As DataTable = Nothing
        For Each intH As Integer In view.GetSelectedRows()
            Dim drSel As DataRow = view.GetDataRow(intH)
            If drSel Is Nothing Then Continue For
            ' The schema is cloned from the first real row's table, and ImportRow then adds each
            ' selected row's values to it.
            If dtSel Is Nothing Then dtSel = drSel.Table.Clone()
            dtSel.ImportRow(drSel)
        Next
        Return dtSel
    End Function

End Class
