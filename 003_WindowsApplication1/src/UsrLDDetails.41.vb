' The partial UsrLDDetails control handles events from two DevExpress grid views whose rows are
' keyed by client code (cliccode) and deal number (cldealno). On the carry-forward grid, leaving
' the brokcode column can copy that code to later rows. Leaving Delfrm there runs
' frmMain.CurrentMainForm.Searchbrok, which may reset the from date, or splits a row dated before
' 1 Jan 2008 by adding a second row that starts on that date. The delivery grid runs a lighter
' Delfrm check before a row is left, and a double-click on its cldealno column opens
' frmDisplayDelbrok. Option Compare Text makes every string = and <> test here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind its BeforeLeaveRow and DoubleClick
    ''' events.
    ''' </summary>
    Friend WithEvents grvwlddeliverybrokerage As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Acts on the column just left (e.PrevFocusedColumn), not the one entered. It does nothing
    ''' unless a data key is set, the grid has a data source and a firm name is chosen.
    ''' </summary>
    Private Sub FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldcarryforbrokerage.FocusedColumnChanged
        Dim index As Integer = 0
        Dim i As Integer = 0
        Dim chks As String = String.Empty
        Try
            If frmMain.CurrentMainForm.CurrentDataKey = "" Then Return
            If grvwldcarryforbrokerage.DataSource Is Nothing Then Return
            If Convert.ToString(leldfirmname.EditValue).Trim <> "" Then
                index = grvwldcarryforbrokerage.FocusedRowHandle
                ' A negative handle (no data row focused) is not checked.
                If index < 0 Then Return
                ' Rows with a blank client code are ignored. Any exception from these cell reads
                ' ends in the Catch at the bottom.
                If grvwldcarryforbrokerage.GetRowCellValue(index, "cliccode").ToString.Trim <> "" Then
                    If e.PrevFocusedColumn.FieldName = "brokcode" Then
                        If RTrim(grvwldcarryforbrokerage.GetRowCellValue(index, "brokcode").ToString) <> "" Then
                            chks = grvwldcarryforbrokerage.GetRowCellValue(index, "brokcode").ToString
                            If XtraMessageBox.Show("Do you want to Select Same Brokerage to all Record ?", "Broke", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                ' Only rows after the focused one change, and rows with a blank
                                ' client code are skipped. Example: focused handle 2 and RowCount
                                ' 5 give brokcode to rows 3 and 4.
                                For i = (index + 1) To (grvwldcarryforbrokerage.RowCount - 1)
                                    If grvwldcarryforbrokerage.GetRowCellValue(i, "cliccode").ToString.Trim <> "" Then
                                        grvwldcarryforbrokerage.SetRowCellValue(i, "brokcode", chks)
                                    End If
                                Next
                            End If
                        Else
                            XtraMessageBox.Show("Please click brokerage code.", "No Data")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "Delfrm" Then
                        If IsDBNull(grvwldcarryforbrokerage.GetRowCellValue(index, "Delfrm")) Then
                            XtraMessageBox.Show("Pleas enter value into the from date.", "invaliade Date")
                            Return
                        End If
                        Dim clientCode As String = grvwldcarryforbrokerage.GetRowCellValue(index, "cliccode")
                        Dim dealNo As String = grvwldcarryforbrokerage.GetRowCellValue(index, "cldealno")
                        ' The first search uses the row's own from date. If it returns True,
                        ' Delfrm is reset to 01/01/2008 and nothing else happens. If it returns
                        ' False, a second search with 01/01/2008 as the from date can also stop
                        ' the handler, leaving the row unchanged.
                        If frmMain.CurrentMainForm.Searchbrok(clientCode, dealNo, grvwldcarryforbrokerage, index, grvwldcarryforbrokerage.GetRowCellValue(index, "Delfrm"), grvwldcarryforbrokerage.GetRowCellValue(index, "Delto"), grvwldcarryforbrokerage.GetRowCellValue(index, "brokcode"), "brokcode") = True Then
                            grvwldcarryforbrokerage.SetRowCellValue(index, "Delfrm", "01/01/2008")
                            Return
                        Else
                            If frmMain.CurrentMainForm.Searchbrok(clientCode, dealNo, grvwldcarryforbrokerage, index, "01/01/2008", grvwldcarryforbrokerage.GetRowCellValue(index, "Delto"), grvwldcarryforbrokerage.GetRowCellValue(index, "brokcode"), "brokcode") = True Then
                                Return
                            End If
                        End If

                        ' Reached only when both searches return False. Example: a from date of
                        ' 15/06/2007 produces a new row with the same client, deal, brokerage and
                        ' remark, running from 01/01/2008 to 31/12/9999 with a blank clienttype.
                        ' The original row keeps its dates.
                        If CDate(grvwldcarryforbrokerage.GetRowCellValue(index, "Delfrm")) < New Date(2008, 1, 1) Then
                            chks = grvwldcarryforbrokerage.GetRowCellValue(index, "brokcode").ToString
                            ' The original handle is saved because AddNewRow moves focus to the
                            ' new row.
                            Dim indexremovebefore As Integer = grvwldcarryforbrokerage.FocusedRowHandle
                            grvwldcarryforbrokerage.AddNewRow()
                            Dim result As Boolean = grvwldcarryforbrokerage.UpdateCurrentRow()
                            ' The new row is the focused row once AddNewRow and UpdateCurrentRow have run.
                            Dim insertrowid As Integer = grvwldcarryforbrokerage.FocusedRowHandle
                            ' Focus goes back to the edited row. insertrowid still addresses the
                            ' new row for the copies below.
                            grvwldcarryforbrokerage.FocusedRowHandle = indexremovebefore
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "cliccode", grvwldcarryforbrokerage.GetRowCellValue(index, "cliccode"))
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "cldealno", grvwldcarryforbrokerage.GetRowCellValue(index, "cldealno"))
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "brokcode", chks)
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "Delfrm", "01/01/2008")
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "Delto", "31/12/9999")
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "remark", grvwldcarryforbrokerage.GetRowCellValue(index, "remark"))
                            grvwldcarryforbrokerage.SetRowCellValue(insertrowid, "clienttype", "")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are logged, not shown.
            frmMain.LogException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A blank Delfrm sets e.Allow to False, so the row can't be left. The check only runs when the
    ''' focused column is Delfrm.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        ' A negative handle means no data row is focused, so nothing is checked.
        Dim index As Integer = grvwlddeliverybrokerage.FocusedRowHandle
        If index < 0 Then Return
        Try
            If grvwlddeliverybrokerage.FocusedColumn.FieldName = "Delfrm" Then
                If IsDBNull(grvwlddeliverybrokerage.GetRowCellValue(index, "Delfrm")) Then
                    XtraMessageBox.Show("Pleas enter value into the from date.", "invaliade Date")
                    e.Allow = False
                    Return
                End If
                Dim clientCode As String = grvwlddeliverybrokerage.GetRowCellValue(index, "cliccode")
                Dim dealNo As String = grvwlddeliverybrokerage.GetRowCellValue(index, "cldealno")
                ' Unlike the carry-forward handler, this one compares against the mxusrid column.
                ' It runs no second search with 01/01/2008 and never splits a row. When the search
                ' returns True, Delfrm is reset and e.Allow stays True, so the row can still be
                ' left.
                If frmMain.CurrentMainForm.Searchbrok(clientCode, dealNo, grvwlddeliverybrokerage, index, grvwlddeliverybrokerage.GetRowCellValue(index, "Delfrm"), grvwlddeliverybrokerage.GetRowCellValue(index, "Delto"), grvwlddeliverybrokerage.GetRowCellValue(index, "mxusrid"), "mxusrid") = True Then
                    grvwlddeliverybrokerage.SetRowCellValue(index, "Delfrm", "01/01/2008")
                    Return
                End If
            End If
        Catch ex As Exception
            frmMain.LogException(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwlddeliverybrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwlddeliverybrokerage.DoubleClick
        ' An empty role blocks the dialog entirely.
        If frmMain.CurrentMainForm.mcRole = "" Then Return
        If grvwlddeliverybrokerage.FocusedColumn.FieldName = "cldealno" Then
            ' The firm name and a delivery flag are stored on frmMain before the dialog opens. The
            ' dialog itself receives the row's mxusrid value.
            frmMain.strClickBrokerAssignCode = leldfirmname.EditValue
            frmMain.isDeliveryBrokerage = True
            Dim mcbrok As String = grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("mxusrid")).ToString
            Try
                Dim x = New frmDisplayDelbrok(mcbrok)
                ' Modal, with this control as owner, and disposed once closed. Exceptions from
                ' creating or showing the dialog are swallowed without logging, unlike the other
                ' handlers.
                Dim i = x.ShowDialog(Me)
                x.Dispose()
                x = Nothing
            Catch ex As Exception
            End Try
        End If
    End Sub


End Class
