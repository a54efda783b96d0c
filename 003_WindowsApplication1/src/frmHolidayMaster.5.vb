' Keeps the holiday grid and the navigator control on the same record. Clicking a grid row loads
' that holiday's details and moves the navigator to the row, and moving the navigator refocuses
' the matching grid row. Option Compare Text makes the string tests on strMode case-insensitive.
Option Compare Text

Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Row clicks are ignored while this holds "Save" or "Delete" in any letter case.
    ''' </summary>
    Private strMode As String

    Private Sub grvwHoliday_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwHoliday.RowCellClick

        Try
            If strMode <> "Save" And strMode <> "Delete" Then
                Dim nRow As Integer = grvwHoliday.FocusedRowHandle
                ' A negative handle means no data row is focused, either none at all or a group
                ' row, so nothing is loaded.
                If nRow < 0 Then
                    Exit Sub
                End If
                ' Rows with a blank HOLIDAY_ID are skipped.
                If grvwHoliday.GetRowCellValue(nRow, "HOLIDAY_ID").ToString.Trim <> "" Then

                    ' When nHolidayindex is 1, HOLIDAY_DAY is passed as the second argument;
                    ' otherwise HOLIDAY_DATE is passed.
                    If nHolidayindex = 1 Then
                        DisplayHolidayDetails(CStr(grvwHoliday.GetRowCellValue(nRow, "HOLIDAY_ID")), CStr(grvwHoliday.GetRowCellValue(nRow, "HOLIDAY_DAY")))
                    Else

                        DisplayHolidayDetails(CStr(grvwHoliday.GetRowCellValue(nRow, "HOLIDAY_ID")), CStr(grvwHoliday.GetRowCellValue(nRow, "HOLIDAY_DATE")))


                    End If
                    ' The navigator's position is set to the grid row handle, so both controls
                    ' point at the same record.
                    dnFillDisplay.Position = nRow

                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CommonUI.HandleException(ex, Me)
        End Try
    End Sub
    Private Sub dnFillDisplay_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dnFillDisplay.PositionChanged
        Try

            ' A negative position, such as when there are no records, leaves the grid focus
            ' unchanged.
            If Not dnFillDisplay.Position < 0 Then
                grvwHoliday.FocusedRowHandle = dnFillDisplay.Position
            End If
        Catch ex As Exception
            CommonUI.HandleException(ex, Me)
        End Try
    End Sub
    Private Sub cCboFirmnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ccboFirmnumber.KeyDown
        ' Pressing Space opens the dropdown without using the mouse.
        If e.KeyCode = Keys.Space Then
            ccboFirmnumber.ShowPopup()
        End If
    End Sub
    Private Sub ccboFirmnumber_EditValueChanged(sender As Object, e As EventArgs) Handles ccboFirmnumber.EditValueChanged

    End Sub

    Private Delegate Sub ThreadCallback1()
    Private Delegate Sub ThreadCallback2()
    Private Delegate Sub ThreadCallback3()
    Private Delegate Sub ThreadCallback4()
    Private Delegate Sub ThreadCallback5()
    Private Delegate Sub ThreadCallback6()
    Private Delegate Sub ThreadCallback7()
    Private Delegate Sub ThreadCallback8()
End Class
