' Part of the tracker form: it writes the courier grid to a pipe-delimited text file, builds Excel
' macro text for formatting an export, and reads the next tracker sequence and copy numbers from
' the `getformTrackerReceived` query. The mode string in `getSelectedCourier` decides how the grid
' events behave. In "Send" or "Receive" mode they steer editing toward error entry. In any other
' mode they load the clicked tracker into the other grids. `readTrackerNo` must run before
' `getTrackerCopyNo`, because the copy-number query is keyed on the sequence number it stores.
Imports System.IO
Imports System.Text

Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only its row and column counts are read here, to size the ranges in the Excel macro text.
    ''' </summary>
    Dim dtsDETAILS As DataTable
    ''' <summary>
    ''' Mode string compared against "Send" and "Receive"; any other value is treated as view mode
    ''' by the grid events.
    ''' </summary>
    Dim getSelectedCourier As String
    ''' <summary>
    ''' Next tracker sequence number, set by `readTrackerNo` and used as the key in
    ''' `getTrackerCopyNo`.
    ''' </summary>
    Dim strtrackerIdseqNo As Integer
    ''' <summary>
    ''' Next copy number for the current sequence; in Send mode `WriteTrackerFile` stores one less
    ''' than this in each row.
    ''' </summary>
    Dim strTrackerCopynumber As Integer
    Dim TrackerPath As String
    ''' <summary>
    ''' Path relative to the application folder, kept alongside the full `TrackerPath` for the same
    ''' file.
    ''' </summary>
    Dim TrackerFile As String
    Dim Trackerfilename As String
    Dim strrowData As String
    Dim objclsModules As TORVEDOR.clsMasterother

    Private Sub WriteTrackerFile()
        Dim swTracker As StreamWriter = Nothing
        Try
            Dim intRow, intCount As Integer
            Dim strLastTracker As String = 0

            ' Counts leading rows until the first blank TrackerNumber. With three rows and the
            ' third blank, `intCount` ends at 2. With no blank rows, the loop finishes with
            ' `intCount` equal to RowCount, so every row is written.
            For intCount = 0 To grvwSelectedCourier.RowCount - 1
                If grvwSelectedCourier.GetRowCellValue(intCount, "TrackerNumber").ToString.Trim = "" Then
                    Exit For
                End If
                strLastTracker = grvwSelectedCourier.GetRowCellValue(intCount, "TrackerNumber").ToString & "|"
            Next

            ' A timestamp name such as 05032024143015.txt, so two writes in the same second target
            ' the same file.
            Trackerfilename = Format(Now, "ddMMyyyyHHmmss") & ".txt"
            TrackerPath = glbAppPath & "\Tracker\" & Trackerfilename

            ' Deleting first means the writer below always starts from an empty file.
            If File.Exists(TrackerPath) Then Kill(TrackerPath)

            TrackerFile = "Tracker\" & Trackerfilename

            swTracker = New StreamWriter(TrackerPath, False, Encoding.Default)

            For intRow = 0 To intCount - 1
                ' The row is updated before its fields are read, so the written line carries the
                ' new copy number. For example, a stored maximum of 2 gives a copy number of 3,
                ' and 2 is written.
                If getSelectedCourier = "Send" Then grvwSelectedCourier.SetRowCellValue(intRow, "TrackerCopyNo", strTrackerCopynumber - 1)

                strrowData = ""
                ' Each line holds 17 fields, and each field is followed by a pipe, so lines end
                ' with "|".
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "CourierName").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "TrackerNumber").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "FormFrom").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "FormTo").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "FormCount") & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "ReceivedCount") & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "Remarks").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "ERp Error").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "PodNumber").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "SenderName").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "TrackerSeqNo").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "BranchCode").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "TrackerCopyNo").ToString.Trim & "|"
                strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "Status").ToString.Trim & "|"
                ' Any value other than 1 is written as N.
                strrowData &= IIf(grvwSelectedCourier.GetRowCellValue(intRow, "IsReceived") = 1, "Y", "N") + "|"
                strrowData &= IIf(grvwSelectedCourier.GetRowCellValue(intRow, "IsVerified") = 1, "Y", "N") + "|"

                If grvwSelectedCourier.GetRowCellValue(intRow, "ReceivedDate").ToString.Trim = "" Then
                    strrowData &= "|"
                Else
                    ' Keeps only the first 10 characters of the date's string form, so the result
                    ' depends on the current culture's date format.
                    strrowData &= grvwSelectedCourier.GetRowCellValue(intRow, "ReceivedDate").ToString.Substring(0, 10) & "|"
                End If

                swTracker.WriteLine(strrowData)
            Next

            ' A closing END line marks the end of the row list for whoever reads the file.
            swTracker.WriteLine("END")
            swTracker.Close()
            swTracker.Dispose()

        Catch ex As Exception
            CatchMessage(ex, Me)
        Finally
            ' Covers the failure path, where an exception before Close would otherwise leave the
            ' file open.
            If swTracker IsNot Nothing Then swTracker.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns VBA statements as text, one tab-indented line per statement. On an exception the
    ''' message is shown and the function returns Nothing.
    ''' </summary>
    Function GetExcelCode() As String
        Try

            Dim sCode As String = ""
            sCode = sCode & vbTab & "Sheets(""Sheet1"").Activate" & vbCrLf
            ' The range is padded 15 rows past the data; 20 data rows select A1:Z35.
            sCode = sCode & vbTab & "Range(""A1:Z" & dtsDETAILS.Rows.Count + 15 & """).Select" & vbCrLf
            ' Treats row 1 as the header row, spanning as many cells as the table has columns.
            sCode = sCode & vbTab & "Range(Cells(1, 1), Cells(1, " & dtsDETAILS.Columns.Count & ")).Select" & vbCrLf
            sCode = sCode & vbTab & "Range(Cells(1, 1), Cells(1, " & dtsDETAILS.Columns.Count & ")).Font.Bold = True" & vbCrLf
            sCode = sCode & vbTab & "Range(Cells(1, 1), Cells(1, " & dtsDETAILS.Columns.Count & ")).Interior.ColorIndex = 15" & vbCrLf
            ' Autofits the columns of the header-row selection just made, then puts the cursor
            ' back on A1.
            sCode = sCode & vbTab & "Selection.EntireColumn.AutoFit" & vbCrLf
            sCode = sCode & vbTab & "Range(""A1"").Select" & vbCrLf
            'return the result
            Return sCode


        Catch ex As Exception
            CatchMessage(ex, Me)
        End Try
    End Function
    Private Sub readTrackerNo()
        Dim dts As New DataTable
        Dim sXML As String = ""
        Dim sWhere As String = ""
        Dim stottxtchk As String = ""
        Dim Str_Count As Integer
        Dim trackerNo As String = ""

        Try
            ' The query uses selector 8 with a sequence of 0 and returns the current maximum in
            ' column tbmax.
            sXML = objclsModules.getformTrackerReceived(glbCC_Code, 8, "", 0, "", "", "", "", glbSchema)

            dts = gDsRecord.XMLtoDatatable(sXML, glbXmlTable, glbXmlRow, glbXmlFilter(0), stottxtchk, glbSchema)

            If dts.Rows.Count > 0 Then

                trackerNo = dts.Rows(0).Item("tbmax").ToString.Trim

                ' A blank maximum means no trackers yet, so numbering starts at 1.
                If trackerNo = "" Then
                    Str_Count = 0

                Else
                    Str_Count = Val(dts.Rows(0).Item("tbmax"))


                End If

                ' `Str` adds a leading space, and the value is converted back when assigned to the
                ' Integer field. A tbmax of 41 yields 42. If the query returns no rows, the field
                ' keeps its previous value.
                strtrackerIdseqNo = Str(Str_Count + 1)


            End If

        Catch ex As Exception
            CatchMessage(ex, Me)
        End Try
    End Sub
    Private Sub getTrackerCopyNo()
        Dim dts As New DataTable
        Dim sXML As String = ""
        Dim sWhere As String = ""
        Dim stottxtchk As String = ""

        Dim Str_Count As Integer
        Dim trackerNo As String = ""

        Try
            ' The same query as in `readTrackerNo`, keyed on the sequence number so tbmax is the
            ' highest copy number for that tracker.
            sXML = objclsModules.getformTrackerReceived(glbCC_Code, 8, "", strtrackerIdseqNo, "", "", "", "", glbSchema)

            dts = gDsRecord.XMLtoDatatable(sXML, glbXmlTable, glbXmlRow, glbXmlFilter(0), stottxtchk, glbSchema)

            If dts.Rows.Count > 0 Then

                trackerNo = dts.Rows(0).Item("tbmax").ToString.Trim

                If trackerNo = "" Then
                    Str_Count = 0

                Else
                    Str_Count = Val(dts.Rows(0).Item("tbmax"))


                End If

                strTrackerCopynumber = Str(Str_Count + 1)

            End If

        Catch ex As Exception
            CatchMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwcourierDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwcourierDetails.CellValueChanged
        Try

            ' Reads the focused row rather than the handle in the event arguments.
            Dim intRowHandle As Integer = grvwcourierDetails.FocusedRowHandle
            If getSelectedCourier = "Send" Or getSelectedCourier = "Receive" Then

                ' Rows flagged with ISError = 1 move the cursor to the "ERp Error" column so the
                ' error text can be entered.
                If (grvwcourierDetails.GetRowCellValue(intRowHandle, "ISError") = 1) Then

                    grvwcourierDetails.FocusedColumn = grvwcourierDetails.Columns("ERp Error")

                End If
            End If
        Catch ex As Exception
            CatchMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwcourierDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcourierDetails.KeyDown
        Try
            ' Tab hands focus to the selected-courier grid in every mode.
            If e.KeyCode = Keys.Tab Then

                grvwSelectedCourier.Focus()

            Else
                If getSelectedCourier <> "Send" And getSelectedCourier <> "Receive" Then

                    Dim intRowHandle As Integer = grvwcourierDetails.FocusedRowHandle


                    If grvwcourierDetails.GetRowCellValue(intRowHandle, "TrackerNumber").ToString.Trim <> "" Then

                        ' Loads the tracker's details, then shows it through `ViewGrid` with "0"
                        ' as the second argument.
                        setGrid(grvwcourierDetails.GetRowCellValue(intRowHandle, "TrackerNumber"))

                        ViewGrid(grvwcourierDetails.GetRowCellValue(intRowHandle, "TrackerNumber"), "0")


                    Else
                        ' A blank tracker number leaves the other grids unchanged.
                        Exit Sub
                    End If

                End If
            End If

        Catch ex As Exception
            CatchMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwcourierDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwcourierDetails.RowCellClick
        Try
            If getSelectedCourier <> "Send" And getSelectedCourier <> "Receive" Then

                Dim intRowHandle As Integer = grvwcourierDetails.FocusedRowHandle

                If grvwcourierDetails.GetRowCellValue(intRowHandle, "TrackerNumber").ToString.Trim <> "" Then

                    setGrid(grvwcourierDetails.GetRowCellValue(intRowHandle, "TrackerNumber"))
                    ' Matches the key handler, so clicking or pressing a key on a row loads it the
                    ' same way.
                    ViewGrid(grvwcourierDetails.GetRowCellValue(intRowHandle, "TrackerNumber"), "0")
                Else
                    Exit Sub
                End If

                ' Runs only after a tracker has loaded, because a blank tracker exits the sub
                ' earlier. It re-selects whichever row has focus in the date grid.
                intRowHandle = grvwDate.FocusedRowHandle


                grvwDate.SelectRow(intRowHandle)

            End If

        Catch ex As Exception
            CatchMessage(ex, Me)
        End Try

    End Sub
End Class
