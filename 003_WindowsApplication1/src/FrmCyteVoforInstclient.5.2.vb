' Validates the "valid upto" dates typed into two brokerage grids before the user leaves a row,
' and opens a delivery-brokerage detail dialog on double-click. Each BeforeLeaveRow handler reads
' the focused row's exchange, book type, product code and CLDOWNCODE values and passes them to
' Searchbrok, whose True result means the date was rejected. On rejection, the handler resets the
' cell to the open-ended date 31/12/2999. Searchbrok also has a second mode, chosen by a non-empty
' option argument, that writes a new date into matching rows that still hold that open-ended date.
' Option Compare Text makes every string "=" comparison here case-insensitive.
Option Compare Text
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when the date is rejected or an error occurs. Returns False when it is
    ''' accepted, when mcuact is empty, or always in the option mode.
    ''' </summary>
    Private Function Searchbrok(ByRef lcexch As String, ByRef lcBooktype As String, ByRef logrid As GridView, lncurrentrow As Integer,
                            ByRef ldvalidupto As Date, lnProductcode As Integer, ByRef lcldowncode As String, Optional lcCalledoption As String = "") As Boolean
        Dim lnmstr As Integer = 0
        Dim lcCmd As String = ""
        Dim lcFileName As String = ""
        Dim dt As DataTable
        Try
            If lcCalledoption Is Nothing Or lcCalledoption = "" Then
                Searchbrok = False
                If mcuact = "" Then Exit Function
                Dim lcday As String
                lcCmd = ""
                Dim lcDOB As String
                ' DayOfWeek numbers Sunday as 0 and Saturday as 6, so these two checks reject
                ' weekend dates before any database call.
                lcDOB = CInt(ldvalidupto.DayOfWeek)
                If lcDOB = 6 Then
                    XtraMessageBox.Show("Entered date has Saturday", "ZENSATRO:  Error")
                    Searchbrok = True
                    Exit Function
                End If

                If lcDOB = 0 Then
                    XtraMessageBox.Show("Entered date has Sunday", "ZENSATRO:  Error")
                    Searchbrok = True
                    Exit Function
                End If

                ' The lower bound comes from database sysdate, but the client's gcSystemdate
                ' chooses the offset. When that weekday is Saturday, Sunday or Monday the bound
                ' goes back three days, otherwise one. For example, a Monday gives the previous
                ' Friday, and a Wednesday gives Tuesday.
                lcday = CInt(gcSystemdate.DayOfWeek)
                If lcday <> 6 And lcday <> 0 And lcday <> 1 Then
                    lcCmd = "Select to_char(sysdate-1,'dd/mm/yyyy') as ""SYSDATE"", to_date('" & ldvalidupto.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' , 'dd/mm/yyyy') as ""DOB"" from dual "
                Else
                    lcCmd = "Select to_char(sysdate-3,'dd/mm/yyyy') as ""SYSDATE"", to_date('" & ldvalidupto.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' , 'dd/mm/yyyy') as ""DOB"" from dual "
                End If

                dt = LD_DataTable(lcCmd, gcUserId, gcUserPass, gcDataString(0), lcFileName)
                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        ' The entered date is compared with the bound returned as a dd/mm/yyyy
                        ' string, so any date earlier than the previous working day is refused.
                        If ldvalidupto < dt.Rows(0).Item("SYSDATE") Then
                            XtraMessageBox.Show("Entered date can not smaller than today's previous date", "ZENSATRO:  Error")
                            Searchbrok = True
                            Exit Function
                        End If
                    End If
                End If
                dt = Nothing

                Dim lccfirmnumber As String
                lccfirmnumber = Splitdata(ccboFirmnumber.Text)

                ' The last character of the Splitdata result is dropped before it becomes the IN
                ' list, so holidays of every listed firm are checked.
                lcCmd = "select DHOLIDAY from ldbo.tblholidaymaster@cmldlink where cfirmnumber in (" & lccfirmnumber.Substring(0, lccfirmnumber.Length - 1) & ") "
                dt = LD_DataTable(lcCmd, gcUserId, gcUserPass, gcDataString(0), lcFileName)
                If dt Is Nothing = False Then
                    For Each loHolidayRow As DataRow In dt.Rows
                        ' This is an exact Date equality, so a time part on either value stops a
                        ' match.
                        If ldvalidupto = loHolidayRow.Item("DHOLIDAY") Then
                            XtraMessageBox.Show("Entered date has holiday", "ZENSATRO:  Error")
                            Searchbrok = True
                            Exit Function
                        End If
                    Next
                End If
                ' 31/12/2999 marks an open-ended rate. Unlike the branch below, no row is skipped
                ' here, and a match only sets True without showing a message.
                If Format(ldvalidupto, "dd/MM/yyyy") = "31/12/2999" Then
                    For lnMstr = 0 To logrid.RowCount - 1
                        If logrid.GetRowCellValue(lnMstr, "CLDOWNCODE") = lcldowncode Then
                            If logrid.GetRowCellValue(lnMstr, "CEXCHCODE") = lcexch Then
                                If logrid.GetRowCellValue(lnMstr, "CBOOKTYPE") = lcBooktype Then
                                    If logrid.GetRowCellValue(lnMstr, "NPROUCTCODE") = lnProductcode Then
                                        If logrid.GetRowCellValue(lnMstr, "DVALIDUPTO") = "31/12/2999" Then
                                            Searchbrok = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Else
                    ' For every other row with the same four keys, an equal date counts as a
                    ' duplicate. An existing date later than the new one is also refused, so dates
                    ' must not go backwards. The loop keeps running after a hit, so several
                    ' messages can appear.
                    For lnMstr = 0 To logrid.RowCount - 1
                        If lnMstr <> lncurrentrow Then
                            If logrid.GetRowCellValue(lnMstr, "CLDOWNCODE") = lcldowncode Then
                                If logrid.GetRowCellValue(lnMstr, "CEXCHCODE") = lcexch Then
                                    If logrid.GetRowCellValue(lnMstr, "CBOOKTYPE") = lcBooktype Then
                                        If logrid.GetRowCellValue(lnMstr, "NPROUCTCODE") = lnProductcode Then
                                            If CDate(logrid.GetRowCellValue(lnMstr, "DVALIDUPTO")).Date = ldvalidupto Then
                                                XtraMessageBox.Show("Brokerage valid upto date is already assigned ", "ZENSATRO - " & Text)
                                                Searchbrok = True
                                            Else
                                                If CDate(logrid.GetRowCellValue(lnMstr, "DVALIDUPTO")).Date > ldvalidupto Then
                                                    XtraMessageBox.Show("Brokerage valid upto date can not smaller than previosuly assigned date", "ZENSATRO - " & Text)
                                                    Searchbrok = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Else
                ' Option mode does no date validation. Every other row with the same keys that
                ' still shows 31/12/2999 gets ldvalidupto, which closes its open-ended period. A
                ' row whose CLDOWNCODE is DBNull is skipped before Trim could fail on it.
                For lnMstr = 0 To logrid.RowCount - 1
                    If lnMstr <> lncurrentrow Then
                        If IsDBNull(logrid.GetRowCellValue(lnMstr, "CLDOWNCODE")) = True Then Continue For
                        If logrid.GetRowCellValue(lnMstr, "CLDOWNCODE").ToString.Trim = lcldowncode.Trim Then
                            If logrid.GetRowCellValue(lnMstr, "CEXCHCODE") = lcexch Then
                                If logrid.GetRowCellValue(lnMstr, "CBOOKTYPE") = lcBooktype Then
                                    If logrid.GetRowCellValue(lnMstr, "NPROUCTCODE") = lnProductcode Then
                                        If Format(logrid.GetRowCellValue(lnMstr, "DVALIDUPTO"), "dd/MM/yyyy") = "31/12/2999" Then
                                            logrid.SetRowCellValue(lnMstr, "DVALIDUPTO", ldvalidupto)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception is reported and then treated as a rejection, so the caller resets the
            ' cell.
            CatchOperations(ex, Me)
            Searchbrok = True
        End Try
    End Function

    Private Sub grvwldcarryforbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldcarryforbrokerage.BeforeLeaveRow
        Dim lnFocusRow As Integer
        Dim llSearchbrok As Boolean
        Dim lcexch As String
        Dim lcBooktype As String

        lnFocusRow = grvwldcarryforbrokerage.FocusedRowHandle
        ' A negative handle means no ordinary data row is focused, so there is nothing to
        ' validate.
        If lnFocusRow < 0 Then Exit Sub
        Try
            With grvwldcarryforbrokerage
                'Brokerage date validation
                If .FocusedColumn.FieldName = "DVALIDUPTO" Then
                    If IsDBNull(.GetRowCellValue(lnfocusrow, "DVALIDUPTO")) Then
                        XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO - " & Text)
                        ' Refusing the row change keeps the user on this row until a date is
                        ' entered.
                        e.Allow = False
                        Exit Sub
                    End If
                    lcexch = .GetRowCellValue(lnfocusrow, "CEXCHCODE")
                    lcBooktype = .GetRowCellValue(lnfocusrow, "CBOOKTYPE")
                    ' No option argument is passed, so Searchbrok runs its validation mode rather
                    ' than the update mode.
                    llSearchbrok = Searchbrok(lcexch, lcBooktype, grvwldcarryforbrokerage, lnfocusrow, .GetRowCellValue(lnfocusrow, "DVALIDUPTO"), .GetRowCellValue(lnfocusrow, "NPROUCTCODE"), .GetRowCellValue(lnfocusrow, "CLDOWNCODE"))
                    If llSearchbrok = True Then
                        ' On rejection the date is reset to the open-ended value instead of
                        ' blocking the row change, so the user may leave the row.
                        .SetRowCellValue(lnfocusrow, "DVALIDUPTO", "31/12/2999")
                        Exit Sub
                    End If
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same validation as the carry-forward grid, applied to the delivery brokerage grid. Here the
    ''' With block encloses the Try.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        Dim lnFocusRow As Integer
        Dim llSearchbrok As Boolean
        Dim lcexch As String
        Dim lcBooktype As String

        lnFocusRow = grvwlddeliverybrokerage.FocusedRowHandle
        If lnFocusRow < 0 Then Exit Sub
        With grvwlddeliverybrokerage
            'Brokerage date validation
            Try
                If grvwlddeliverybrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then
                    If IsDBNull(grvwlddeliverybrokerage.GetRowCellValue(lnfocusrow, "DVALIDUPTO")) Then
                        ' An empty date blocks leaving the row, the same as in the carry-forward
                        ' grid.
                        XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -" & Text)
                        e.Allow = False
                        Exit Sub
                    End If
                    lcexch = grvwlddeliverybrokerage.GetRowCellValue(lnfocusrow, "CEXCHCODE")
                    lcBooktype = grvwlddeliverybrokerage.GetRowCellValue(lnfocusrow, "CBOOKTYPE")
                    ' The third argument names this grid, so the duplicate and ordering checks
                    ' compare only against rows of the delivery grid.
                    llSearchbrok = Searchbrok(lcexch, lcBooktype, grvwlddeliverybrokerage, lnfocusrow, grvwlddeliverybrokerage.GetRowCellValue(lnfocusrow, "DVALIDUPTO"), .GetRowCellValue(lnfocusrow, "NPROUCTCODE"), .GetRowCellValue(lnfocusrow, "CLDOWNCODE"))
                    If llSearchbrok = True Then
                        ' A rejected date is replaced by the open-ended value, and the row change
                        ' still goes ahead.
                        grvwlddeliverybrokerage.SetRowCellValue(lnfocusrow, "DVALIDUPTO", "31/12/2999")
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End With
    End Sub

    Private Sub grvwlddeliverybrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwlddeliverybrokerage.DoubleClick
        ' Both mcuact and mcRole must be non-empty, and a valid row must be focused, before the
        ' dialog can open.
        If mcuact = "" Then Exit Sub
        If mcRole = "" Then Exit Sub
        If Not grvwlddeliverybrokerage.IsValidRowHandle(grvwlddeliverybrokerage.FocusedRowHandle) Then Exit Sub
        With grvwlddeliverybrokerage
            ' Only a double-click on the book type column opens the detail dialog.
            If .FocusedColumn.FieldName = "CBOOKTYPE" Then
                ' The firm text and the called-from-client flag are stored before the dialog
                ' opens. The focused row's BROKCODE is handed to the dialog as text.
                pcLDFirmcode = ccboFirmnumber.Text
                mbCalledFromClient = True
                frmDisplayDelbrok.pcDelBrok = (.GetRowCellValue(.FocusedRowHandle, .Columns("BROKCODE"))).ToString
                ' ShowDialog with Me as owner is modal, so this handler waits until the dialog
                ' closes.
                frmDisplayDelbrok.ShowDialog(Me)
            End If
        End With
    End Sub
End Class
