' Exports the rows checked in the main grid to a timestamped CSV file under modGlobal.MainPath,
' then reports the result through a shared message dialog. The file is written and closed before
' any of the checks, so a file is produced even when no row is selected. When the dialog's reply
' starts with "0|", the form switches to the import-status tab, turns on checkbox multi-selection
' and rebinds that tab's grid to data fetched through ObjDBHelper and modCommon.fnGetMethDB.
Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars
Imports System.IO
Imports System.Text
Imports System.Net.Mail
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies the query text for the import-status grid; it must hold an instance before
    ''' ExportSelectedData reaches its success branch.
    ''' </summary>
    Dim ObjDBHelper As TORVEDOR.clsImportExport

#Region "User Define Methods"
    Private Sub ExportSelectedData()
        Dim selectcount As Integer = 0
        Dim filedata As StringBuilder = New StringBuilder
        Dim str_tab As String = ""
        Dim str As StringBuilder = New StringBuilder
        Dim strheaders As StringBuilder = New StringBuilder
        Dim contactname As String = ""
        Dim filepath As String = ""
        Dim filename As String = ""
        Dim rowdata As String
        Dim filedate As DateTime = Now
        ' filename and contactname are empty, so the name is only the timestamp, shaped like
        ' _MM_dd_yyyy_HHmmss.csv; a second export within the same second gets the same name.
        filepath = filename & filedate.ToString("_MM_dd_yyyy_HHmmss") & ".csv" & contactname
        ' Append is False, so an existing file of that name is overwritten rather than extended.
        Dim objWriter As New IO.StreamWriter(modGlobal.MainPath & "\" & filepath, False, System.Text.Encoding.Default)
        With grVwMain
            Dim focusrow As Integer = grVwMain.FocusedRowHandle
            ' Row handles 0 to RowCount - 1 follow the grid's displayed order, so the file lists
            ' rows as they appear on screen.
            For i As Integer = 0 To grVwMain.RowCount - 1
                If grVwMain.IsRowSelected(i) Then
                    rowdata = ""
                    ' str_tab is empty, so the eight column values are joined with no separator,
                    ' and each selected row becomes one line.
                    rowdata = rowdata & (.GetRowCellValue(i, "SNo") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "CircleName") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "Sub_Circle") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "Consstatus") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "ContractorName") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "ContractorCode") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "Projectcode") & str_tab)
                    rowdata = rowdata & (.GetRowCellValue(i, "Filesize") & str_tab)
                    objWriter.WriteLine(rowdata)
                    selectcount = selectcount + 1
                Else

                End If

            Next
        End With
        rowdata = ""
        objWriter.Close()
        ' This check only decides which message is shown; the written file is kept whatever the
        ' outcome.
        If Not modGlobal.IsFileExists(modGlobal.MainPath, filepath) Then
        Else

            ' RowCount is tested only after writing, so an empty grid still leaves an empty file
            ' behind.
            If grVwMain.RowCount = 0 Then
                XtraMessageBox.Show("No Data to Export.", "" & Me.Text, MessageBoxButtons.OK)
            Else
                If selectcount = 0 Then
                    Dim msgA As DialogResult = XtraMessageBox.Show("Please select atleast one row to Export..", "" & Me.Text, MessageBoxButtons.OK)
                Else
                    Dim Arrfile As New ArrayList
                    With Arrfile
                        .Add("The Scheme section data has been exported to file path")
                        .Add("\\...\" & filepath)
                        .Add("Do you want to open the file in " & modGlobal.UserEXL_Path)
                    End With
                    ' The three parts fill message "54"; the first two characters of the reply
                    ' decide the branch, and only "0|" leads to the import-status view.
                    Dim msgstr As String = CStr(modCommon.MessageDialogBox("54", Arrfile, modGlobal.UserCode, modGlobal.UserSessionId, modGlobal.RefIds(0), 1))
                    If msgstr.Substring(0, 2) <> "0|" Then
                        ' The text after the two-character prefix is the message shown in both
                        ' branches.
                        Dim msgE As DialogResult = XtraMessageBox.Show(msgstr.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Else
                        XtraMessageBox.Show(msgstr.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                        tabImportstatus.PageVisible = True
                        tabMaindetails.SelectedTabPage = tabImportstatus
                        grVwMain.OptionsSelection.MultiSelect = True
                        grVwMain.OptionsSelection.MultiSelectMode = -1
                        grVwMain.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
                        grVwMain.OptionsBehavior.Editable = True

                        Dim dtdata As New DataTable
                        Dim strErrCmnts As String = Nothing
                        ' 44 is passed together with the current import type to build the status
                        ' query, and its result replaces the import-status grid's data source.
                        Dim strdata As String = ObjDBHelper.setImportgriddata(modGlobal.Imptype, 44)
                        dtdata = modCommon.fnGetMethDB(strdata, modGlobal.UserCode, modGlobal.UserSessionId, modGlobal.RefIds(0), strErrCmnts, modGlobal.ConnString)
                        grconImportstatus.DataSource = dtdata
                        Arrfile.Clear()
                    End If
                End If

            End If
        End If
    End Sub
#End Region
End Class
