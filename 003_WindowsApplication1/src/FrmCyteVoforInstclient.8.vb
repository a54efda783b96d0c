' Partial form code for the jobbing brokerage grid that checks each row's Effdate when the user
' leaves a row or leaves the Effdate column, using FilterNumberdate to decide whether the date is
' replaced with 12/31/2049. When a row's date is earlier than that, a copy of the row dated
' 12/31/2049 is appended, either for the row's own client or for every client listed in
' ccboclient. The fields xnojobbing and nojobbinginstclientvw gate the column handler, and
' xnojobbing and xnodelivery gate the double-click handler. With Option Compare Text, string
' comparisons here, including client matching, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraBars.Docking2010.Customization
Imports System.Web.Script.Serialization
Imports Deposition.ScanLibCtl
Imports DevExpress.Office.Utils
Imports CCMService.IClientLevelService

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' An unassigned String is Nothing, and Nothing = "" is True in VB, so the handlers that test
    ''' this field treat it as unset until it holds text.
    ''' </summary>
    Dim xnojobbing As String
    Dim xnodelivery As String
    ''' <summary>
    ''' When False, the column handler exits at once; it is cleared when the user cancels the
    ''' subject-name prompt, and that stays in effect until it is set True again.
    ''' </summary>
    Dim nojobbinginstclientvw As Boolean

    ''' <summary>
    ''' Leaving a row shows a message for an empty Effdate, and e.Allow is set False, so the row
    ''' change is cancelled.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        ' The row is taken from FocusedRowHandle rather than from e, so the check applies to the
        ' row being left while it is still focused.
        Dim rowindex As Integer = grvwldjobbingbrokerage.FocusedRowHandle
        If rowindex < 0 Then
            Exit Sub
        End If
        Try
            With grvwldjobbingbrokerage
                ' The date is checked only if the user is still in the Effdate column; leaving
                ' from any other column passes without a check.
                If grvwldjobbingbrokerage.FocusedColumn.FieldName = "Effdate" Then
                    If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(rowindex, "Effdate")) Then
                        Dim result As DialogResult = XtraMessageBox.Show("Effective date can not be empty", "Entry Error for " + Me.Text)
                        e.Allow = False
                    Else
                        Dim xFirmnumber As String = grvwldjobbingbrokerage.GetRowCellValue(rowindex, "Firmnumber")
                        Dim xDesignation As String = grvwldjobbingbrokerage.GetRowCellValue(rowindex, "DesignationOfProduct")
                        Dim xEffdate As Date = grvwldjobbingbrokerage.GetRowCellValue(rowindex, "Effdate")
                        Dim XRefno As Integer = .GetRowCellValue(rowindex, "Serialnum")
                        Dim xclient As String = .GetRowCellValue(rowindex, "ClientNumber")
                        If FilterNumberdate(xFirmnumber, xDesignation, grvwldjobbingbrokerage, rowindex, xEffdate, XRefno, xclient, "") = True Then
                            ' When FilterNumberdate returns True, the date the user typed is
                            ' overwritten with 12/31/2049 and the row change is still allowed.
                            grvwldjobbingbrokerage.SetRowCellValue(rowindex, "Effdate", "12/31/2049")
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any exception in the check goes to Function_NumberGrid with this form, and the row
            ' change is not cancelled.
            Function_NumberGrid(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Does nothing unless both xnojobbing and xnodelivery hold text, and acts only on the
    ''' DesignationOfProduct column.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        If xnojobbing = "" Then
            Exit Sub
        End If
        If xnodelivery = "" Then
            Exit Sub
        End If
        ' This reads the jobbing view's focused column and row, where the double-click happened.
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "DesignationOfProduct" Then
            ' These shared values are set before the dialog opens, so the code running inside
            ' frmDisplayDelbrok sees the current firm number and flags.
            FocusedFirmnumber = True
            ProductCalledFromclient = False
            Getfirmnumber = ccboFirmnumber.Text
            Dim temp As String = grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("SubjectName")).ToString
            Dim frmDisplay As New frmDisplayDelbrok(temp)
            Dim dialog As DialogResult = frmDisplay.ShowDialog(CType(Me, IWin32Window))
            ' Disposed explicitly because a form shown with ShowDialog is hidden, not disposed,
            ' when it closes.
            frmDisplay.Dispose()
        End If

    End Sub

    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim rowindex As Integer = 0
        Dim n As Integer = 0
        Dim i As Integer = 0
        Dim temp As String = ""
        ' Runs when focus moves between columns, and it acts on the column just left
        ' (e.PrevFocusedColumn), not on the new one.
        Try
            If xnojobbing = "" Then
                Exit Sub
            End If
            If nojobbinginstclientvw = False Then
                Exit Sub
            End If
            If grvwldjobbingbrokerage.DataSource Is Nothing Then
                Exit Sub
            End If

            With Me.grvwldjobbingbrokerage
                If ccboFirmnumber.Text = "" Then
                    Exit Sub
                End If
                rowindex = .FocusedRowHandle
                ' A negative handle, such as the new-item row or no focused row, is not checked.
                If rowindex < 0 Then
                    Exit Sub
                End If
                ' Rows with a blank firm number are skipped, so placeholder rows never get the
                ' date check or copies.
                If .GetRowCellValue(rowindex, "Firmnumber").ToString.Trim = "" Then
                    Exit Sub
                End If
                If e.PrevFocusedColumn.FieldName = "Effdate" Then
                    If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(rowindex, "Effdate")) Then
                        Dim result As DialogResult = XtraMessageBox.Show("Effective date can not be empty", "Entry Error for " + Me.Text)
                        ' Moving focus back to Effdate keeps the user in the empty cell until a
                        ' date is entered.
                        .FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                    Dim xFirmnumber As String = .GetRowCellValue(rowindex, "Firmnumber")
                    Dim xDesignation As String = .GetRowCellValue(rowindex, "DesignationOfProduct")
                    Dim XRefno As Integer = .GetRowCellValue(rowindex, "Serialnum")
                    ' A True result replaces the date with 12/31/2049 and ends the handler, so no
                    ' copy row is added.
                    If FilterNumberdate(xFirmnumber, xDesignation, grvwldjobbingbrokerage, rowindex, .GetRowCellValue(rowindex, "Effdate"), XRefno, .GetRowCellValue(rowindex, "ClientNumber"), "") = True Then
                        .SetRowCellValue(rowindex, "Effdate", "12/31/2049")
                        Exit Sub
                    End If
                    ' A second check runs with 12/31/2049 as the date; copies are added only when
                    ' that call does not return True.
                    If FilterNumberdate(xFirmnumber, xDesignation, grvwldjobbingbrokerage, rowindex, CDate("12/31/2049"), .GetRowCellValue(rowindex, "Serialnum"), .GetRowCellValue(rowindex, "ClientNumber"), "") <> True Then
                        ' Both dates are compared as yyyyMMdd strings, which sort in date order.
                        ' For example, "20240115" < "20491231", so a row dated 2024-01-15 gets a
                        ' copy, while a row already dated 12/31/2049 does not.
                        If Format(.GetRowCellValue(rowindex, "Effdate"), "yyyyMMdd").ToString < Format(CDate("12/31/2049"), "yyyyMMdd") Then
                            temp = .GetRowCellValue(rowindex, "SubjectName").ToString
                            Dim xRowClient As String = .GetRowCellValue(rowindex, "ClientNumber").ToString

                            ' The client box may hold several clients separated by commas. "A,B"
                            ' splits into 2 entries, so Length - 1 = 1 and the user is asked
                            ' whether to expand to the other clients.
                            Dim xCount() As Object = Split(ccboclient.Text, ",")

                            If xCount.Length - 1 >= 1 Then
                                If XtraMessageBox.Show("Would you like to expand other client(s)", "Entry Error for " + Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    Dim temp1 As String = .GetRowCellValue(rowindex, "Effdate")
                                    ' Every listed client gets a new row, including the row's own
                                    ' client. FilterNumberdate with "Cap" is called only for the
                                    ' others. With "A,B" and a row for A, two rows are added: one
                                    ' for A and one for B.
                                    For k As Integer = 0 To xCount.Length - 1
                                        Dim xProductClient As String = Trim(xCount(k))
                                        If xProductClient.ToString.Trim <> xRowClient.ToString.Trim Then
                                            FilterNumberdate(xFirmnumber, xDesignation, grvwldjobbingbrokerage, rowindex, temp1, .GetRowCellValue(rowindex, "Serialnum"), xProductClient.ToString.Trim, "Cap")
                                        End If
                                        .AddNewRow()
                                        Dim response As Boolean = .UpdateCurrentRow()
                                        ' The last row handle is taken as the row just added, and
                                        ' the values are copied from rowindex, which still points
                                        ' at the original row.
                                        Dim newrow As Integer = .RowCount - 1
                                        .FocusedRowHandle = newrow
                                        .SetRowCellValue(newrow, "ClientNumber", xProductClient)
                                        .SetRowCellValue(newrow, "Firmnumber", .GetRowCellValue(rowindex, "Firmnumber"))
                                        .SetRowCellValue(newrow, "DesignationOfProduct", .GetRowCellValue(rowindex, "DesignationOfProduct"))
                                        .SetRowCellValue(newrow, "SubjectName", temp)
                                        .SetRowCellValue(newrow, "Effdate", "12/31/2049")
                                        .SetRowCellValue(newrow, "C1", .GetRowCellValue(rowindex, "C1"))
                                        .SetRowCellValue(newrow, "C2", .GetRowCellValue(rowindex, "C2"))
                                        .SetRowCellValue(newrow, "Serialnum", .GetRowCellValue(rowindex, "Serialnum"))
                                        ' Only the multi-client loop refreshes the view, and it
                                        ' does so after each added row.
                                        grvwldjobbingbrokerage.RefreshData()
                                    Next
                                Else
                                    ' Answering No adds a single copy for the row's own client,
                                    ' the same as the single-client branch below.
                                    .AddNewRow()
                                    Dim response As Boolean = .UpdateCurrentRow()
                                    Dim newrow As Integer = .RowCount - 1
                                    .FocusedRowHandle = newrow
                                    .SetRowCellValue(newrow, "ClientNumber", .GetRowCellValue(rowindex, "ClientNumber"))
                                    .SetRowCellValue(newrow, "Firmnumber", .GetRowCellValue(rowindex, "Firmnumber"))
                                    .SetRowCellValue(newrow, "DesignationOfProduct", .GetRowCellValue(rowindex, "DesignationOfProduct"))
                                    .SetRowCellValue(newrow, "SubjectName", temp)
                                    .SetRowCellValue(newrow, "Effdate", "12/31/2049")
                                    .SetRowCellValue(newrow, "C1", .GetRowCellValue(rowindex, "C1"))
                                    .SetRowCellValue(newrow, "C2", .GetRowCellValue(rowindex, "C2"))
                                    .SetRowCellValue(newrow, "Serialnum", .GetRowCellValue(rowindex, "Serialnum"))

                                End If
                            Else
                                .AddNewRow()
                                Dim response As Boolean = .UpdateCurrentRow()
                                Dim newrow As Integer = .RowCount - 1
                                .FocusedRowHandle = newrow
                                .SetRowCellValue(newrow, "ClientNumber", .GetRowCellValue(rowindex, "ClientNumber"))
                                .SetRowCellValue(newrow, "Firmnumber", .GetRowCellValue(rowindex, "Firmnumber"))
                                .SetRowCellValue(newrow, "DesignationOfProduct", .GetRowCellValue(rowindex, "DesignationOfProduct"))
                                .SetRowCellValue(newrow, "SubjectName", temp)
                                .SetRowCellValue(newrow, "Effdate", "12/31/2049")
                                .SetRowCellValue(newrow, "C1", .GetRowCellValue(rowindex, "C1"))
                                .SetRowCellValue(newrow, "C2", .GetRowCellValue(rowindex, "C2"))
                                .SetRowCellValue(newrow, "Serialnum", .GetRowCellValue(rowindex, "Serialnum"))
                            End If
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "SubjectName" Then
                    ' RTrim removes trailing blanks, so a name made only of spaces counts as empty
                    ' and gets the message instead.
                    If RTrim(grvwldjobbingbrokerage.GetRowCellValue(rowindex, "SubjectName").ToString) <> "" Then
                        temp = grvwldjobbingbrokerage.GetRowCellValue(rowindex, "SubjectName").ToString
                        ' The DialogResult is held in an Integer. Yes copies the name to the other
                        ' rows, No leaves the other rows unchanged, and Cancel switches this
                        ' handler off by clearing nojobbinginstclientvw.
                        i = XtraMessageBox.Show("Do you want to change whole Table subject name", "Change for " + Text, MessageBoxButtons.YesNoCancel)
                        If i = DialogResult.Yes Then
                            ' Every row gets the new subject name.
                            ' Rows without a firm number keep theirs.
                            For n = 0 To grvwldjobbingbrokerage.RowCount - 1
                                If grvwldjobbingbrokerage.GetRowCellValue(n, "Firmnumber").ToString.Trim <> "" Then
                                    grvwldjobbingbrokerage.SetRowCellValue(n, "SubjectName", temp.ToString())
                                End If
                            Next
                        ElseIf i = DialogResult.Cancel Then
                            nojobbinginstclientvw = False
                        End If
                    Else
                        Dim message As DialogResult = XtraMessageBox.Show("Subject name can not be empty", "Change for " + Text)

                    End If
                End If
            End With
        Catch ex As Exception
            ' Exceptions from any branch, including failed cell conversions, are passed to
            ' Function_NumberGrid and the handler ends.
            Function_NumberGrid(ex, Me)
        End Try

    End Sub

End Class
