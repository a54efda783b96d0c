' Handles grid events on a form that records turnover brokerage rows for a firm and its selected
' clients. Leaving the order date column of the turnover grid runs a duplicate check and, if the
' row passes, appends follow-up rows copied from it with blank order dates; leaving Description1
' can copy that value down to later rows. The extra brokerage grid repeats the order-date
' duplicate check before a row is left, and double-clicking its clientnumber column opens a client
' selection dialog. The fields strFirmnumber, strclient and blnOnLoad gate most of this work.
' Option Compare Text makes the = and <> string tests here case-insensitive, including the checks
' on column field names.
Option Compare Text
Imports CCMService.Authentication
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.Wizards3.Templates
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.Entity_WindowsApplication1
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Firm context: both the focus-change handler and the double-click handler return at once
    ''' while this is empty; an unassigned String compares equal to "" in VB, so Nothing also stops
    ''' them.
    ''' </summary>
    Dim strFirmnumber As String
    ''' <summary>
    ''' Client context: the double-click handler needs it to be non-empty as well.
    ''' </summary>
    Dim strclient As String
    ''' <summary>
    ''' The focus-change handler does nothing while this is False; choosing Cancel on the
    ''' Description1 prompt sets it to False, which switches that handler off.
    ''' </summary>
    Dim blnOnLoad As Boolean

    ''' <summary>
    ''' Acts on the column the user has just left, read from e.PrevFocusedColumn: either the order
    ''' date, which triggers duplicate checks and new rows, or Description1, which can be copied
    ''' down.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged
        Dim objvwgrid As Integer = 0
        Dim lngposition As Integer = 0
        Dim cntr As Integer = 0
        Dim strhserecid As String = ""
        Dim blnn As Boolean
        Dim cont As Integer = 0

        Try
            If strFirmnumber = "" Then Exit Sub
            If blnOnLoad = False Then Exit Sub
            If grvwldturnoverbrokerage.DataSource Is Nothing Then Exit Sub
            With grvwldturnoverbrokerage
                If ccboFirmnumber.Text = "" Then

                    Exit Sub
                End If
                objvwgrid = .FocusedRowHandle
                ' Negative handles, such as the new-item row, are clamped to 0, so the checks
                ' below then read the first data row instead.
                If objvwgrid < 0 Then objvwgrid = 0
                ' Rows with a blank firm number are skipped and get no checks or copies.
                If .GetRowCellValue(objvwgrid, "Firmnumber").ToString.Trim = "" Then

                    Exit Sub
                End If

                If e.PrevFocusedColumn.FieldName = "orderdate" Then
                    ' Only a DBNull date is rejected here; any other value goes on to the
                    ' duplicate checks.
                    If IsDBNull(.GetRowCellValue(objvwgrid, "orderdate")) Then
                        Dim iResult As DialogResult = XtraMessageBox.Show("Order date is required please! ", "Add Turnover Log " & Text)
                        Exit Sub
                    End If
                    'FIRM NUMBER IS NOT EMPTY

                    Dim strfirmnum As String = .GetRowCellValue(objvwgrid, "Firmnumber")
                    Dim strclientnum As String = .GetRowCellValue(objvwgrid, "clientnumber")
                    'FOUD DUPLICATED QUERY
                    If CheckDuplicatedldturnoverbrokerage(strfirmnum, strclientnum, grvwldturnoverbrokerage, objvwgrid, .GetRowCellValue(objvwgrid, "orderdate"), .GetRowCellValue(objvwgrid, "turnoverserviceid"), .GetRowCellValue(objvwgrid, "extrabrokerage"), "") = True Then
                        .SetRowCellValue(objvwgrid, "orderdate", "")
                        Exit Sub
                    Else
                        ' The second check passes Nothing instead of a date; a True result also
                        ' stops the handler before any rows are added.
                        If CheckDuplicatedldturnoverbrokerage(strfirmnum, strclientnum, grvwldturnoverbrokerage, objvwgrid, Nothing, .GetRowCellValue(objvwgrid, "turnoverserviceid"), .GetRowCellValue(objvwgrid, "extrabrokerage"), "") = True Then
                            Exit Sub
                        End If
                    End If
                    ' Only when the date formats to a non-empty MM/dd/yyyy string are follow-up
                    ' rows created.
                    If Format(.GetRowCellValue(objvwgrid, "orderdate"), "MM/dd/yyyy").ToString <> "" Then
                        strhserecid = .GetRowCellValue(objvwgrid, "Description1").ToString
                        Dim strdescription1 As String = .GetRowCellValue(objvwgrid, "extrabrokerage").ToString
                        ' The client combo text is split on ", ", so "A01, B02, C03" gives three
                        ' entries; Length - 1 = 2 ≥ 1 raises the prompt, while a single client
                        ' goes to the one-row branch at the end.
                        Dim strAddClients() As Object = Split(ccboclient.Text, ", ")
                        If strAddClients.Length - 1 >= 1 Then
                            If XtraMessageBox.Show("Do you want to add records for the rest of the clients selected? ", "Add Turnover Log " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                ' The date is read once from the source row and reused for every
                                ' client in the loop.
                                Dim dte As String = .GetRowCellValue(objvwgrid, "orderdate")
                                For cntr = 0 To strAddClients.Length - 1
                                    Dim pcClientnumber As String = Trim(strAddClients(cntr))
                                    ' A client equal to the source row's extrabrokerage
                                    ' (case-insensitive) skips the "create" check, but every
                                    ' listed client, including that one, still gets a new row
                                    ' below.
                                    If pcClientnumber.ToString.Trim <> strdescription1.ToString.Trim Then
                                        blnn = CheckDuplicatedldturnoverbrokerage(strfirmnum, strclientnum, grvwldturnoverbrokerage, objvwgrid, dte, .GetRowCellValue(objvwgrid, "turnoverserviceid"), pcClientnumber.ToString.Trim, "create")
                                    End If
                                    ' The new row is committed and then addressed as RowCount - 1,
                                    ' for example handle 4 once the grid holds 5 rows, and focus
                                    ' moves to it.
                                    .AddNewRow()
                                    blnn = .UpdateCurrentRow
                                    cont = .RowCount - 1
                                    .FocusedRowHandle = cont
                                    ' Each copy takes its extrabrokerage from the client list; the
                                    ' other fields come from the source row objvwgrid, and the
                                    ' order date is left blank for entry.
                                    .SetRowCellValue(cont, "extrabrokerage", pcClientnumber)
                                    .SetRowCellValue(cont, "Firmnumber", .GetRowCellValue(objvwgrid, "Firmnumber"))
                                    .SetRowCellValue(cont, "clientnumber", .GetRowCellValue(objvwgrid, "clientnumber"))
                                    .SetRowCellValue(cont, "Description1", strhserecid)
                                    .SetRowCellValue(cont, "orderdate", "")
                                    .SetRowCellValue(cont, "basecompensation", .GetRowCellValue(objvwgrid, "basecompensation"))
                                    .SetRowCellValue(cont, "monthofquarterto", .GetRowCellValue(objvwgrid, "monthofquarterto"))
                                    .SetRowCellValue(cont, "turnoverserviceid", .GetRowCellValue(objvwgrid, "turnoverserviceid"))
                                Next
                            Else
                                ' Answering No adds a single copy that keeps the source row's own
                                ' extrabrokerage.
                                .AddNewRow()
                                blnn = .UpdateCurrentRow
                                cont = .RowCount - 1
                                .FocusedRowHandle = cont
                                .SetRowCellValue(cont, "extrabrokerage", .GetRowCellValue(objvwgrid, "extrabrokerage"))
                                .SetRowCellValue(cont, "Firmnumber", .GetRowCellValue(objvwgrid, "Firmnumber"))
                                .SetRowCellValue(cont, "clientnumber", .GetRowCellValue(objvwgrid, "clientnumber"))
                                .SetRowCellValue(cont, "Description1", strhserecid)
                                .SetRowCellValue(cont, "orderdate", "")
                                .SetRowCellValue(cont, "basecompensation", .GetRowCellValue(objvwgrid, "basecompensation"))
                                .SetRowCellValue(cont, "monthofquarterto", .GetRowCellValue(objvwgrid, "monthofquarterto"))
                                .SetRowCellValue(cont, "turnoverserviceid", .GetRowCellValue(objvwgrid, "turnoverserviceid"))
                            End If
                        Else
                            ' With one client or none selected, the same single copy is added
                            ' without a prompt.
                            .AddNewRow()
                            blnn = .UpdateCurrentRow
                            cont = .RowCount - 1
                            .FocusedRowHandle = cont
                            .SetRowCellValue(cont, "extrabrokerage", .GetRowCellValue(objvwgrid, "extrabrokerage"))
                            .SetRowCellValue(cont, "Firmnumber", .GetRowCellValue(objvwgrid, "Firmnumber"))
                            .SetRowCellValue(cont, "clientnumber", .GetRowCellValue(objvwgrid, "clientnumber"))
                            .SetRowCellValue(cont, "Description1", strhserecid)
                            .SetRowCellValue(cont, "orderdate", "")
                            .SetRowCellValue(cont, "basecompensation", .GetRowCellValue(objvwgrid, "basecompensation"))
                            .SetRowCellValue(cont, "monthofquarterto", .GetRowCellValue(objvwgrid, "monthofquarterto"))
                            .SetRowCellValue(cont, "turnoverserviceid", .GetRowCellValue(objvwgrid, "turnoverserviceid"))
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "Description1" Then
                    If RTrim(grvwldturnoverbrokerage.GetRowCellValue(objvwgrid, "Description1").ToString) <> "" Then
                        strhserecid = grvwldturnoverbrokerage.GetRowCellValue(objvwgrid, "Description1").ToString
                        ' The YesNoCancel result is held in an Integer and compared with
                        ' DialogResult values.
                        lngposition = XtraMessageBox.Show("Do you want to apply to the rest of turnover services  for this client? ", "Add Turnover Log " & Text, MessageBoxButtons.YesNoCancel)
                        If lngposition = DialogResult.Yes Then
                            ' Yes copies the value only to rows below the focused one that have a
                            ' firm number; for focus on row 2 of 6, that means rows 3 to 5.
                            For cntr = objvwgrid + 1 To grvwldturnoverbrokerage.RowCount - 1
                                If (grvwldturnoverbrokerage.GetRowCellValue(cntr, "Firmnumber")).ToString.Trim <> "" Then
                                    Me.grvwldturnoverbrokerage.SetRowCellValue(cntr, "Description1", strhserecid)
                                End If
                            Next
                        ElseIf lngposition = DialogResult.Cancel Then
                            blnOnLoad = False
                        End If
                    Else
                        ' RTrim reduces an all-space value to "", so spaces alone count as
                        ' missing.
                        Dim iResult As DialogResult = XtraMessageBox.Show("Description1 is required please! ", "Add Turnover Log " & Text)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any exception in the handler is passed to ErrorFound together with this form.
            ErrorFound(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Before focus leaves a row in the extra brokerage grid, repeats the order-date duplicate
    ''' check when the focused column is orderdate; e.Allow is never set, so the row change still
    ''' goes ahead and only the date is cleared.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim objvwgrid As Integer = grvwextrabrokerage.FocusedRowHandle
        ' Exits before the Try when no data row is focused.
        If objvwgrid < 0 Then Exit Sub

        Try
            If grvwextrabrokerage.FocusedColumn.FieldName = "orderdate" Then
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(objvwgrid, "orderdate")) Then
                    Dim iResult As DialogResult = XtraMessageBox.Show("Order date is required please! ", "Enter Orderdate " & Text)
                    Exit Sub
                End If

                Dim strfirmnum As String = grvwextrabrokerage.GetRowCellValue(objvwgrid, "Firmnumber")
                Dim strclientnum As String = grvwextrabrokerage.GetRowCellValue(objvwgrid, "clientnumber")
                'FOUD DUPLICATED QUERY
                If CheckDuplicatedldturnoverbrokerage(strfirmnum, strclientnum, grvwextrabrokerage, objvwgrid, grvwextrabrokerage.GetRowCellValue(objvwgrid, "orderdate"), grvwextrabrokerage.GetRowCellValue(objvwgrid, "turnoverserviceid"), grvwextrabrokerage.GetRowCellValue(objvwgrid, "extrabrokerage"), "") = True Then
                    grvwextrabrokerage.SetRowCellValue(objvwgrid, "orderdate", "")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the client selection dialog for the focused row, but only after a firm and a client
    ''' are set and only on the clientnumber column.
    ''' </summary>
    Private Sub grvwextrabrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwextrabrokerage.DoubleClick
        If strFirmnumber = "" Then Exit Sub
        If strclient = "" Then Exit Sub
        If grvwextrabrokerage.FocusedColumn.FieldName = "clientnumber" Then
            ' These values and pcExtraBrok, taken from the row's Description1, are set before
            ' ShowDialog, so they hold for as long as the modal dialog stays open.
            flgeditclientnumber = True
            vgselectedFirmnumber = ccboFirmnumber.Text
            frmSelectclientnumber.pcExtraBrok = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("Description1")).ToString
            Dim result As DialogResult = frmSelectclientnumber.ShowDialog(Me)
        End If
    End Sub
End Class
