' Part of the courier tracker form: it exports the selected-courier grid to a timestamped CSV,
' builds an HTML and JavaScript snippet that downloads a hidden table as an .xls file, and reads
' the next mother-box and sequence numbers through objltb and sFnxread. GetMaxRowCount must run
' before GetMaxSequencecount, because the second query is keyed by the intMaxRowcount that the
' first one stores. Writeintoexcelfile then stamps intMaxSequencecount - 1 into each row when
' STRtrackno is Dispatched. The grid handlers move focus between grvwcourierDetails and
' grvwSelectedCourier on Tab and load the chosen courier through filltoselectdetails. Option
' Compare Text makes every string = and <> in the class case-insensitive, so "DISPATCHED" also
' matches "Dispatched".
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.ListView
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Layout
Imports TORVEDOR

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sizes the colspans in GetExcelCode, so it must be assigned before that call or the call ends
    ''' in CatchRoutine.
    ''' </summary>
    Dim dtfin As DataTable

    ''' <summary>
    ''' Next mother-box number (highest Motherboxes + 1), set by GetMaxRowCount and passed as text
    ''' to the sequence query.
    ''' </summary>
    Dim intMaxRowcount As Integer
    ''' <summary>
    ''' Next sequence number (MaxSequence + 1); Writeintoexcelfile subtracts 1 to get back the
    ''' stored maximum.
    ''' </summary>
    Dim intMaxSequencecount As Integer
    ''' <summary>
    ''' STRtrackno is the form mode tested against "Dispatched" and "Recieved" (spelled that way in
    ''' every check); StrSq is rebuilt as one CSV line per row.
    ''' </summary>
    Dim STRtrackno, StrSq As String
    Dim txtmessage As String
    Dim STRformtyp As String
    ''' <summary>
    ''' Builds the query text for the two lookups, chosen by the numeric codes 8 and 9.
    ''' </summary>
    Dim objltb As TORVEDOR.clsMasterother

    Private Sub Writeintoexcelfile()
        Try
            Dim intcount As Integer
            Dim filename As String
            Dim read1 As StreamWriter
            Dim i As Integer
            filename = 0
            ' Stops at the first row with a blank Courier_Number, leaving i at that row's index,
            ' or at RowCount if none is blank; i is the count of rows written below. With 5 rows
            ' and row 3 blank, i = 3 and rows 0 to 2 are exported.
            For i = 0 To grvwSelectedCourier.RowCount - 1
                If grvwSelectedCourier.GetRowCellValue(i, "Courier_Number").ToString.Trim = "" Then Exit For

                filename = grvwSelectedCourier.GetRowCellValue(i, "Courier_Number").ToString & ","
            Next

            ' The timestamp has one-second resolution, so two exports in the same second get the
            ' same name and the later one replaces the earlier.
            ltmstring = Format(Now, "ddMMyyyyHHmmss") & "sub.csv"

            txtmessage = sFnxPath.Appstartuppath & "\" & ltmstring

            If File.Exists(txtmessage) Then
                Kill(txtmessage)
            End If
            STRformtyp = _Msgfilepath & "\" & ltmstring
            ' False means overwrite; Encoding.Default writes in the system's ANSI code page.
            read1 = New StreamWriter(txtmessage, False, System.Text.Encoding.Default)
            Try
            For intcount = 0 To i - 1
                ' With MaxSequence 7, intMaxSequencecount is 8 and every exported row gets
                ' Motherboxno 7, which is then written as the second-last field.
                If STRtrackno = "Dispatched" Then
                    grvwSelectedCourier.SetRowCellValue(intcount, "Motherboxno", intMaxSequencecount - 1)
                End If
                StrSq = ""
                ' Fourteen fields per line in fixed order; Ackno is written twice, as the 3rd and
                ' the 8th field.
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Sequenceno").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Courier_Number").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Ackno").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Envelopeno").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Motherbox_number") + ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Weight") + ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Customer_Ref").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Ackno").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Column9").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Column10").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Column11").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Column12").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Motherboxno").ToString.Trim & ","
                StrSq = StrSq & grvwSelectedCourier.GetRowCellValue(intcount, "Reason").ToString.Trim
                read1.WriteLine(StrSq)
            Next intcount
            ' A closing "0" line follows the data rows and is written even when no rows were
            ' exported.
            read1.WriteLine("0")

            Finally
            ' The Finally closes the file even when reading a cell throws; the outer Catch then
            ' reports the error.
            read1.Close()
            read1.Dispose()
            End Try

        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns markup for a hidden table with id tableE plus a tableToExcel script; on any
    ''' exception it reports through CatchRoutine and returns Nothing.
    ''' </summary>
    Public Function GetExcelCode() As String
        Try
            Dim strcode As String = ""
            strcode = strcode & "<!--suppress JSUnresolvedLibraryURL -->" &
                "<script src=""https://cdn.rawgit.com/SheetJS/js-xlsx/master/dist/xlsx.full.min.js""></script>" &
                "<table id='tableE' style='display: none;' border='2' cellspacing='2' cellpadding='2'>" &
                "<tr>"
            ' The + binds tighter than &, so the count is added before concatenation: 10 rows give
            ' colspan='25'.
            strcode = strcode & "<td height='60' colspan='" & dtfin.Rows.Count + 15 & "' align='center' valign='middle' bgcolor='#CCFF66'>All pages DATA - SAR </td>" &
                "</tr>" &
                "<tr>"
            strcode = strcode & "<td height='20' colspan='" & dtfin.Columns.Count & "'> </td>" &
                "</tr>"
            strcode = strcode & "<td height='20' colspan='" & dtfin.Columns.Count & "' align='center' valign='middle' bgcolor='#F8F2F4'><strong>All pages DATA - SAR</strong> </td>" &
                "</tr>" &
                "<tr>"
            strcode = strcode & "<td height='20' colspan='" & dtfin.Columns.Count & "'> </td>" &
                "</tr></table>"
            strcode = strcode & "<script type=""text/javascript"">"
            ' The script base64-encodes the outerHTML of tableE into a data URI and clicks a
            ' temporary link, downloading excelFileName + '.xls'; it looks tableE up by id
            ' whatever table argument is passed.
            strcode = strcode & "function tableToExcel(table, name, excelFileName){" &
                "var  uri = 'data:application/vnd.ms-excel;base64,' , " &
                " base64 = function( s ) { return window.btoa( unescape( encodeURIComponent( s ) ) ) }, " &
                " format = function( s, c ) { return s.replace(/{(\w+)}/g, " &
                "  function( m, p ) { return c[p]; } ) }; " &
                "    var dataType='application/vnd.ms-excel';" &
                "    table = document.getElementById('tableE');" &
                "    var tableHTML = table.outerHTML;" &
                "    var base64data='data:'+dataType+';base64,'+base64(tableHTML);" &
                "    var a = document.createElement('a');" &
                "    a.download = excelFileName+'.xls';" &
                "    a.href = base64data; " &
                "    a.click();" &
                "        }" &
                "</script>   "
            GetExcelCode = strcode
        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Function

    Private Sub GetMaxRowCount()
        Try
            Dim dt As New DataTable
            Dim strMaxRows As String = ""
            Dim strAbbr As String = ""
            Dim strCode As String = ""
            Dim intMaxRow As Integer
            Dim txt As String = ""
            ' Code 8 selects the query returning the Motherboxes column.
            strMaxRows = objltb.getFormTrackerDispatched(sFnxPath.User_ID, 8, "", "", "", "", sFnxPath.Conn)

            dt = sFnxread(strMaxRows, sFnxPath.Creadential, sFnxPath.Project, sFnxPath.JobCode(0), strCode, sFnxPath.Conn)
            If dt.Rows.Count > 0 Then
                txt = dt.Rows(0)("Motherboxes").ToString.Trim
                ' A missing or blank value counts as 0; otherwise Val reads the leading number, so
                ' "12x" gives 12 and "abc" gives 0.
                If txt = "" Then
                    intMaxRow = 0
                Else
                    intMaxRow = Val(dt.Rows(0)("Motherboxes"))
                End If

                ' Str adds a leading space that the conversion back to Integer ignores:
                ' Motherboxes "4" stores 5. With no rows returned the field keeps its previous
                ' value.
                intMaxRowcount = Str(intMaxRow + 1)
            End If
        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Sub

    Private Sub GetMaxSequencecount()
        Try
            Dim dt As New DataTable
            Dim strMaxRows As String = ""
            Dim strAbbr As String = ""
            Dim strCode As String = ""
            Dim intMaxRow As Integer
            Dim txt As String = ""
            ' Passes the mother-box number from GetMaxRowCount as the key for the MaxSequence
            ' lookup (code 9).
            strMaxRows = objltb.getFormTrackerDispatched(sFnxPath.User_ID, 9, CStr(intMaxRowcount), "", "", "", sFnxPath.Conn)
            dt = sFnxread(strMaxRows, sFnxPath.Creadential, sFnxPath.Project, sFnxPath.JobCode(0), strCode, sFnxPath.Conn)
            If dt.Rows.Count > 0 Then
                txt = dt.Rows(0)("MaxSequence").ToString.Trim
                If txt = "" Then
                    intMaxRow = 0
                Else
                    intMaxRow = Val(dt.Rows(0)("MaxSequence"))
                End If

                ' Same rule as the mother-box count: MaxSequence "7" stores 8, and a blank value
                ' stores 1.
                intMaxSequencecount = Str(intMaxRow + 1)
            End If
        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Sub

    Private Sub grvwcourierDetails_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwcourierDetails.CellValueChanged
        Try

            Dim introwcout As Integer
            introwcout = grvwcourierDetails.FocusedRowHandle
            ' Only in the Dispatched and Recieved modes does a row whose Union is 1 send the
            ' cursor to the Ackno column; the focused row is used, not the changed cell's row.
            If STRtrackno = "Dispatched" Or STRtrackno = "Recieved" Then
                If grvwcourierDetails.GetRowCellValue(introwcout, "Union") = 1 Then
                    grvwcourierDetails.FocusedColumn = grvwcourierDetails.Columns("Ackno")
                End If
            End If

        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Sub


    Private Sub grvwcourierDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwcourierDetails.KeyDown
        Dim intfocuseridRow As Integer
        Try
            ' Tab switches to the other grid; any other key loads the focused courier, but only
            ' outside the Dispatched and Recieved modes.
            If e.KeyCode = Keys.Tab Then
                grvwSelectedCourier.Focus()
            Else

                If STRtrackno <> "Dispatched" And STRtrackno <> "Recieved" Then
                    intfocuseridRow = grvwcourierDetails.FocusedRowHandle
                    ' Negative handles do not address data rows, so they are skipped.
                    If intfocuseridRow >= 0 Then
                        If grvwcourierDetails.GetRowCellValue(intfocuseridRow, "Courier_Number").ToString.Trim <> "" Then
                            ' checkduplicate runs before the courier is loaded, and "0" is passed
                            ' as the acknowledgement number.
                            checkduplicate(grvwcourierDetails.GetRowCellValue(intfocuseridRow, "Courier_Number"))
                            filltoselectdetails(grvwcourierDetails.GetRowCellValue(intfocuseridRow, "Courier_Number"), "0")
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Sub
    Private Sub grvwcourierDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwcourierDetails.RowCellClick
        Dim intfocuseridRow As Integer

        Try
            If STRtrackno <> "Dispatched" And STRtrackno <> "Recieved" Then
                intfocuseridRow = grvwcourierDetails.FocusedRowHandle
                If grvwcourierDetails.GetRowCellValue(intfocuseridRow, "Courier_Number").ToString.Trim <> "" Then
                    checkduplicate(grvwcourierDetails.GetRowCellValue(intfocuseridRow, "Courier_Number"))
                    filltoselectdetails(grvwcourierDetails.GetRowCellValue(intfocuseridRow, "Courier_Number"), "0")
                Else
                    Exit Sub
                End If
                ' After loading the courier, the row focused in grvwDate is also selected.
                intfocuseridRow = grvwDate.FocusedRowHandle
                grvwDate.SelectRow(intfocuseridRow)
            End If
        Catch ex As Exception
            CatchRoutine(ex, Me)
        End Try
    End Sub

    Private Sub grvwSelectedCourier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwSelectedCourier.KeyDown
        Dim intfocuseridRow As Integer
        If e.KeyCode = Keys.Tab Then
            grvwcourierDetails.Focus()
        Else

            intfocuseridRow = grvwSelectedCourier.FocusedRowHandle
            ' Row 0 is never loaded from the keyboard; a click (grvwSelectedCourier_RowCellClick)
            ' still loads it.
            If intfocuseridRow = 0 Then
                Exit Sub
            Else
                ' Convert.ToString returns an empty string for Nothing or DBNull, so an empty cell
                ' exits here instead of throwing.
                If Convert.ToString(grvwSelectedCourier.GetRowCellValue(intfocuseridRow, "Courier_Number")).Trim = "" Then Exit Sub

                filltoselectdetails(grvwSelectedCourier.GetRowCellValue(intfocuseridRow, "Courier_Number"), grvwSelectedCourier.GetRowCellValue(intfocuseridRow, "Ackno"))
            End If
        End If

    End Sub

    Private Sub grvwSelectedCourier_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwSelectedCourier.RowCellClick
        Dim intfocuseridRow As Integer
        Dim STRDt As String
        intfocuseridRow = grvwSelectedCourier.FocusedRowHandle
        If grvwSelectedCourier.GetRowCellValue(intfocuseridRow, "Courier_Number").ToString.Trim = "" Then Exit Sub

        filltoselectdetails(grvwSelectedCourier.GetRowCellValue(intfocuseridRow, "Courier_Number"), grvwSelectedCourier.GetRowCellValue(intfocuseridRow, "Ackno"))
        ' The received date is converted to text in the current culture's format before it is
        ' shown in mnudate.
        STRDt = dtRecgivDate.DateTime
        mnudate.Text = STRDt

    End Sub
    Private Sub ctxtBranch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtBranch.GotFocus
        stbarHelp.Text = "Click in column header to sort the records"
    End Sub

    Private Sub ctxtBranch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtBranch.KeyPress
        Dim intAscii As Integer

        intAscii = Asc(e.KeyChar)

        ' Lets through ASCII digits, letters, backspace, Enter, space, period and hyphen; anything
        ' else, such as '#' (35), is zeroed and swallowed by setting Handled.
        Select Case intAscii
            Case 48 To 57, 65 To 90, 97 To 122, 8, 13, 32, 46
            Case 45
            Case Else
                intAscii = 0
        End Select

        If intAscii <> 0 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub


End Class
