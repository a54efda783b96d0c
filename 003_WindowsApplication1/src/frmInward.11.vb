' Exports rows of either the inward or outward details grid to a delimited text file, resets the
' form to its browse state, and fills the client and account codes from a search dialog on F2. The
' field intTabMode steers the first two paths: 1 picks the inward grid and page, 2 the outward
' ones, and other values skip the mode-specific steps. strMode acts as a gate: ResetControls
' empties it while working and sets it again at the end, and the key handler ignores keys while it
' is empty. Option Compare Text makes the string equality tests here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    Dim lddtInwardRecords As DataTable
    Dim lddtOutwardRecords As DataTable
    Dim objCommonFun As LDcommonFunctions
    ''' <summary>
    ''' Holds the name of the last export file, set before the file is opened, so it changes even if
    ''' writing then fails.
    ''' </summary>
    Dim strFileName As String
    ''' <summary>
    ''' Form-level buffer rebuilt from empty for each exported row.
    ''' </summary>
    Dim strLine As String
    Dim ldpopCntDocDetl As PopupContainerControl
    Dim grlookUpDocDetail As GridView
    ''' <summary>
    ''' 1 selects the inward grid and tab page, 2 the outward ones; read by WriteDetailsFile and
    ''' ResetControls.
    ''' </summary>
    Dim intTabMode As Integer
    Dim strOutwardNo As String

    Private Sub WriteDetailsFile()
        Dim a, e As Integer
        Dim swFile As StreamWriter = Nothing
        Try
            Dim strFilePath As String
            ' Finds e, the number of rows to export: the loop stops at the first row whose key
            ' column is blank, otherwise VB leaves e at RowCount. With 5 rows and row 3 blank, e
            ' is 3, so rows 0 to 2 are written.
            If intTabMode = 1 Then
                For e = 0 To grvwInwardDetails.RowCount - 1
                    If grvwInwardDetails.GetRowCellValue(e, StringTable.GetString(5136384)).ToString().Trim() = "" Then
                        Exit For
                    End If
                Next
            ElseIf intTabMode = 2 Then
                For e = 0 To grvwOutwardDetails.RowCount - 1
                    If grvwOutwardDetails.GetRowCellValue(e, StringTable.GetString(5136384)).ToString().Trim() = "" Then
                        Exit For
                    End If
                Next
            End If
            ' The name is a prefix, the current time and a suffix, so runs at different times
            ' produce different files.
            strFileName = StringTable.GetString(5137325) & Format(Now, StringTable.GetString(5136126)) & StringTable.GetString(1263243)
            strFilePath = modGlobal.strAppPath & StringTable.GetString(61106) & strFileName
            ' Any file already at this path is deleted before the writer opens it.
            If File.Exists(strFilePath) Then Kill(strFilePath)
            swFile = New StreamWriter(strFilePath, False, Encoding.Default)
            ' With no data rows (empty grid, blank first row or another mode), the file gets only
            ' the closing line.
            If e = 0 Then
                swFile.WriteLine(StringTable.GetString(2694503))
                swFile.Close()
                Exit Sub
            End If
            For a = 0 To e - 1
                If intTabMode = 1 Then
                    strLine = ""
                    ' The same separator string follows every field, including the last, so each
                    ' line ends with it. Inward rows carry eight fields; outward rows carry six
                    ' and leave out two of the inward columns.
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(5136384)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(5136409)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(1280099)).ToString().Trim() & StringTable.GetString(970285)
                    ' DirectCast needs the cell to hold a DateTime; a null or other value throws
                    ' and is reported through ShowError.
                    strLine &= DirectCast(grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(5137338)), DateTime).ToString(StringTable.GetString(136220)) & StringTable.GetString(970285)
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(5136428)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(1433303)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(1718761)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwInwardDetails.GetRowCellValue(a, StringTable.GetString(5136445)).ToString().Trim() & StringTable.GetString(970285)
                ElseIf intTabMode = 2 Then
                    strLine = ""
                    strLine &= grvwOutwardDetails.GetRowCellValue(a, StringTable.GetString(5136384)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwOutwardDetails.GetRowCellValue(a, StringTable.GetString(1280099)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= DirectCast(grvwOutwardDetails.GetRowCellValue(a, StringTable.GetString(5137338)), DateTime).ToString(StringTable.GetString(136220)) & StringTable.GetString(970285)
                    strLine &= grvwOutwardDetails.GetRowCellValue(a, StringTable.GetString(5136428)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwOutwardDetails.GetRowCellValue(a, StringTable.GetString(1433303)).ToString().Trim() & StringTable.GetString(970285)
                    strLine &= grvwOutwardDetails.GetRowCellValue(a, StringTable.GetString(1718761)).ToString().Trim() & StringTable.GetString(970285)
                End If
                swFile.WriteLine(strLine)
            Next
            ' The same closing line as in the empty case marks the end of the rows.
            swFile.WriteLine(StringTable.GetString(2694503))
            swFile.Close()
        Catch ex As Exception
            modGlobal.ShowError(ex, Me)
        Finally
            ' Closes the writer on the error path as well.
            If swFile IsNot Nothing Then swFile.Close()
        End Try
    End Sub

    Private Sub ResetControls()
        Try
            ' Empties strMode so handlers gated on it stay idle during the reset; if an exception
            ' occurs, it stays empty.
            strMode = ""
            If intTabMode = 1 Then
                objCommonFun.LD_ClearControls(tbpagInward)
            ElseIf intTabMode = 2 Then
                objCommonFun.LD_ClearControls(tbpagOutward)
            End If
            lblInBranchName.Text = String.Empty
            objCommonFun.LD_EnableChange(Me, False)
            For Each barItem As Object In brMainMenu.Items
                ' CallByName reads and writes a property late-bound on each menu item: items whose
                ' property matches the given value get False, all others True.
                If CallByName(barItem, StringTable.GetString(71271), CallType.Get) = StringTable.GetString(71280) Then
                    CallByName(barItem, StringTable.GetString(67266), CallType.Set, False)
                Else
                    CallByName(barItem, StringTable.GetString(67266), CallType.Set, True)
                End If
            Next
            DnFillDisplayIn.Enabled = True
            DnFillDisplayOut.Enabled = True
            btnInPANVerify.Enabled = False
            SetDefaultView()
            grvwDocDetail.OptionsBehavior.Editable = False
            grvwRejectionDetail.OptionsBehavior.Editable = False
            grvwInRejection.OptionsBehavior.Editable = False
            ldpopCntDocDetl.Enabled = True
            PopupAttemptRemark.Enabled = True
            grlookUpDocDetail.OptionsBehavior.Editable = False
            If intTabMode = 1 Then
                ' With no current record number, shows the first row's first column when the table
                ' has rows; with neither, nothing is displayed.
                If strInwardNo = "" And lddtInwardRecords.Rows.Count > 0 Then
                    DisplayInwardRecords(lddtInwardRecords.Rows(0)(0).ToString())
                ElseIf strInwardNo <> "" Then
                    DisplayInwardRecords(strInwardNo)
                End If
            ElseIf intTabMode = 2 Then
                If strOutwardNo = "" And lddtOutwardRecords.Rows.Count > 0 Then
                    DisplayOutwardRecords(lddtOutwardRecords.Rows(0)(0).ToString())
                ElseIf strOutwardNo <> "" Then
                    DisplayOutwardRecords(strOutwardNo)
                End If
            End If
            strMode = StringTable.GetString(68896)
        Catch ex As Exception
            modGlobal.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInAcSpecificCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtInAcSpecificCode.KeyDown
        Try
            ' Ends when the selected document type's column converts to 1; non-numeric text makes
            ' CDbl throw, which ShowError reports.
            If CDbl(leInDocumentType.GetColumnValue(StringTable.GetString(1432713)).ToString().Trim()) = 1 Then
                Exit Sub
            End If
            ' Using disposes the search form on every exit, including the early return below.
            Using frmSearch As New frmCommonSearch
            If strMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                frmSearch.pnAcType = CInt(leInAccountType.GetColumnValue(StringTable.GetString(1374546)))
                ' The global search key is set only while the dialog is open and cleared right
                ' after.
                modGlobal.strSearchKey = StringTable.GetString(1186792)
                frmSearch.ShowDialog(Me)
                modGlobal.strSearchKey = ""
                If frmSearch.pcSearchRetString <> "" Then
                    ' The result is split into parts; the first goes to the client code and the
                    ' second to the account code, so fewer than two parts throws and is reported.
                    Dim arrValues() As String = Split(frmSearch.pcSearchRetString, StringTable.GetString(5304), -1, CompareMethod.Text)
                    ctxtInClientCode.Text = arrValues(0).ToString()
                    ctxtInAcSpecificCode.Text = arrValues(1).ToString()
                End If
            End If
            End Using
        Catch ex As Exception
            modGlobal.ShowError(ex, Me)
        End Try
    End Sub

End Class
