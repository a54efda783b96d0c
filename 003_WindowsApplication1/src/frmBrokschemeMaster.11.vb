' Validates and propagates edits in two brokerage grids on the firm's brokerage scheme form. When
' focus leaves CompanyCode in the extra-brokerage grid, the code can be copied down to every row
' below. When focus leaves Fromdate there, the date is checked through p__checkproperfromdate and
' either pushed to 31/dec/2099 or paired with a new open-ended row. The delivery grid runs the
' same date check when a row is left, keyed by TargetSlab, and a double-click on its Productgroup
' column opens frmDisplayDelbrok. Option Compare Text makes every string comparison below,
' including the field-name tests, case-insensitive.
Option Compare Text
Option Explicit On
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.Filtering
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gates the copy-down prompt for CompanyCode; choosing Cancel clears it, so the prompt stays
    ''' silent until it is set True again.
    ''' </summary>
    Dim Editing_Name As Boolean

    Private Sub grvwextrabrokerage_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged
        Dim RHandle As Integer = 0
        Dim CH_IND As Integer = 0
        Dim Disp_Msg As Integer = 0
        Dim OldValue As String = ""
        Try
            If IsNothing(grvwextrabrokerage.DataSource) Then
                Exit Sub
            End If

            ' Nothing is validated until a firm is chosen in leFirm.
            If leFirm.EditValue.ToString.Trim <> "" Then
                RHandle = grvwextrabrokerage.FocusedRowHandle
                ' A negative handle means no data row is focused, so row 0 is used instead.
                If RHandle < 0 Then
                    RHandle = 0
                End If
                ' Rows with a blank SerialNo are treated as empty and skipped, here and in the
                ' copy loop.
                If grvwextrabrokerage.GetRowCellValue(RHandle, "SerialNo").ToString.Trim = "" Then
                    Exit Sub
                End If
                ' PrevFocusedColumn is the column just left, so these checks run on leaving a
                ' cell, not on entering it.
                If e.PrevFocusedColumn.FieldName = "CompanyCode" Then
                    If Editing_Name = True Then
                        If RTrim(grvwextrabrokerage.GetRowCellValue(RHandle, "CompanyCode").ToString) <> "" Then
                            OldValue = grvwextrabrokerage.GetRowCellValue(RHandle, "CompanyCode").ToString
                            ' Yes copies the code downward, No leaves the rows and the flag as
                            ' they are, and Cancel clears the flag.
                            Disp_Msg = XtraMessageBox.Show("Do You Like To Update The CompanyCode For All Below Columns...", "NORVONIX", MessageBoxButtons.YesNoCancel)
                            If Disp_Msg = vbYes Then
                                ' Only rows after the current one change: with RHandle 2 and
                                ' RowCount 6, rows 3, 4 and 5 receive the code, and if the current
                                ' row is the last, the loop does nothing.
                                For CH_IND = RHandle + 1 To grvwextrabrokerage.RowCount - 1
                                    If grvwextrabrokerage.GetRowCellValue(CH_IND, "SerialNo").ToString.Trim = "" Then
                                        Continue For
                                    End If
                                    grvwextrabrokerage.SetRowCellValue(CH_IND, "CompanyCode", OldValue)
                                Next
                            ElseIf Disp_Msg = vbCancel Then
                                Editing_Name = False
                                Exit Sub
                            End If
                        Else
                            ' A blank code only gets this message; Editing_Name stays set, so the
                            ' prompt returns on the next exit from the column.
                            XtraMessageBox.Show("Enter CompanyCode", "NORVONIX")
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "Fromdate" Then
                    ' Only a DBNull date is rejected here, and the user may still move on
                    ' afterwards.
                    If IsDBNull(grvwextrabrokerage.GetRowCellValue(RHandle, "Fromdate")) Then
                        XtraMessageBox.Show("FromDate Should Not Be Empty", "ZENSATRO")
                        Exit Sub
                    Else
                        Dim SerialNo As String = CStr(grvwextrabrokerage.GetRowCellValue(RHandle, "SerialNo"))
                        Dim ProdGroup As String = CStr(grvwextrabrokerage.GetRowCellValue(RHandle, "Productgroup"))
                        ' A True result (an existing row) resets the entered date to 31/dec/2099.
                        ' Otherwise the check is repeated with 31/dec/2099 itself. Only if that
                        ' also returns False and the entered date is earlier is a new row
                        ' appended.
                        If p__checkproperfromdate(SerialNo, ProdGroup, grvwextrabrokerage, RHandle, CDate(grvwextrabrokerage.GetRowCellValue(RHandle, "Fromdate")), CInt(grvwextrabrokerage.GetRowCellValue(RHandle, "month")), CStr(grvwextrabrokerage.GetRowCellValue(RHandle, "CompanyCode")), "CompanyCode") Then
                            'Row Already Exists
                            grvwextrabrokerage.SetRowCellValue(RHandle, "Fromdate", "31/dec/2099")
                        ElseIf Not p__checkproperfromdate(SerialNo, ProdGroup, grvwextrabrokerage, RHandle, CDate("31/dec/2099"), CInt(grvwextrabrokerage.GetRowCellValue(RHandle, "month")), CStr(grvwextrabrokerage.GetRowCellValue(RHandle, "CompanyCode")), "CompanyCode") Then
                            ' CDate parses "31/dec/2099" using the current culture, so the month
                            ' name must be readable there.
                            If CDate(grvwextrabrokerage.GetRowCellValue(RHandle, "Fromdate")) < CDate("31/dec/2099") Then
                                OldValue = grvwextrabrokerage.GetRowCellValue(RHandle, "CompanyCode").ToString
                                ' The original row's handle is kept so that focus can be returned
                                ' to it after AddNewRow moves focus to the new row.
                                Dim FocusedHandle As Integer = grvwextrabrokerage.FocusedRowHandle
                                grvwextrabrokerage.AddNewRow()
                                ' Committing the new row gives it a regular handle, which CH_IND1
                                ' then captures.
                                grvwextrabrokerage.UpdateCurrentRow()
                                ' The new row keeps the focus, so its handle is the focused one.
                                Dim CH_IND1 As Integer = grvwextrabrokerage.FocusedRowHandle
                                With grvwextrabrokerage
                                    ' Focus goes back to the edited row before the new row's cells
                                    ' are filled.
                                    .FocusedRowHandle = FocusedHandle
                                    .SetRowCellValue(CH_IND1, "SerialNo", .GetRowCellValue(RHandle, "SerialNo"))
                                    .SetRowCellValue(CH_IND1, "Productgroup", .GetRowCellValue(RHandle, "Productgroup"))
                                    .SetRowCellValue(CH_IND1, "CompanyCode", OldValue)
                                    ' The copy becomes the open-ended entry: for example, a row X
                                    ' dated 01/apr/2024 gains a sibling row X dated 31/dec/2099
                                    ' with an empty bound.
                                    .SetRowCellValue(CH_IND1, "Fromdate", "31/dec/2099")
                                    .SetRowCellValue(CH_IND1, "berequal", .GetRowCellValue(RHandle, "berequal"))
                                    .SetRowCellValue(CH_IND1, "OG_RG", .GetRowCellValue(RHandle, "OG_RG"))
                                    .SetRowCellValue(CH_IND1, "month", .GetRowCellValue(RHandle, "month"))
                                    .SetRowCellValue(CH_IND1, "bound", "")
                                End With
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' All exceptions in the handler go to ErrorHandler with no second argument.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for the delivery brokerage grid, keyed by TargetSlab instead of CompanyCode. An empty
    ''' from-date keeps the focus on the row.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        Dim RHandle As Integer = grvwlddeliverybrokerage.FocusedRowHandle
        If RHandle < 0 Then
            Exit Sub
        End If

        Try
            ' The date check runs only if Fromdate is the focused column at the moment the row is
            ' left.
            If grvwlddeliverybrokerage.FocusedColumn.FieldName = "Fromdate" Then
                If IsDBNull(grvwlddeliverybrokerage.GetRowCellValue(RHandle, "Fromdate")) Then
                    Dim DispMsg As DialogResult
                    DispMsg = XtraMessageBox.Show("FromDate Should Not Be Empty", "ZENSATRO")
                    e.Allow = False
                    Exit Sub
                Else
                    ' A True result resets the date to 31/dec/2099 and still lets the row be left.
                    ' Unlike the extra-brokerage grid, no new row is added here.
                    If p__checkproperfromdate(CStr(grvwlddeliverybrokerage.GetRowCellValue(RHandle, "SerialNo")), CStr(grvwlddeliverybrokerage.GetRowCellValue(RHandle, "Productgroup")), grvwlddeliverybrokerage, RHandle, CDate(grvwlddeliverybrokerage.GetRowCellValue(RHandle, "Fromdate")), CInt(grvwlddeliverybrokerage.GetRowCellValue(RHandle, "month")), CStr(grvwlddeliverybrokerage.GetRowCellValue(RHandle, "TargetSlab")), "TargetSlab") Then
                        'Row Already Exists
                        grvwlddeliverybrokerage.SetRowCellValue(RHandle, "Fromdate", "31/dec/2099")
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwlddeliverybrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwlddeliverybrokerage.DoubleClick
        If grvwlddeliverybrokerage.FocusedColumn.FieldName = "Productgroup" Then
            ' The firm and the dialog flag are set before the dialog is created.
            CompanyCodes = leFirm.EditValue
            CallDlogbox = True
            ' The value handed to the dialog comes from the TargetSlab column of the focused row,
            ' despite the variable's name.
            Dim SerialNo As String = grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("TargetSlab")).ToString
            Try
                ' The dialog is modal and is disposed once closed; its result is not used, and any
                ' exception while showing it is discarded.
                Dim uobj As New frmDisplayDelbrok(SerialNo)
                Dim DR As DialogResult
                DR = uobj.ShowDialog(Me)
                uobj.Dispose()
                uobj = Nothing
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
