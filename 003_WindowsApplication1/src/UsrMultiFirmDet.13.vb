' Event handlers for a DevExpress user control that check and fill in mutual fund details on the
' client master form. The grid handler runs when focus leaves a column. After SecurityName, it can
' copy the reference down to later rows. After MFEffectDt, it checks the date through
' frmClientMaster.chkMonth and, for dates before 1 Jan 2018, appends a copy row starting on that
' date. The text box validators check depository code and ID lengths, push the bank branch into
' the bank details grid, and move focus to the next field in entry order. Most handlers stop early
' when frmClientMaster.msMode is empty, and Option Compare Text makes all string comparisons here
' case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after focus has moved, so e.PrevFocusedColumn names the cell just edited, and every
    ''' check below applies to that column in the focused row.
    ''' </summary>
    Private Sub grVwMFExtra_FocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs) Handles grVwMFExtra.FocusedColumnChanged
        Dim lsSeg As Integer = 0
        Dim liInd As Integer = 0
        Dim liInd1 As Integer = 0
        Dim lsMF As String = ""
        Dim lRes As DialogResult

        Try
            ' An empty mode on the master form means no record is being edited, so nothing is
            ' checked.
            If frmClientMaster.msMode = "" Then Exit Sub
            If grVwMFExtra.DataSource Is Nothing Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            Dim tgrid As GridView = grVwMFExtra
            If frmClientMaster.msClientCode.ToString.Trim <> "" Then
                lsSeg = tgrid.FocusedRowHandle
                ' A negative handle, such as the new item row, is clamped to row 0 so the cell
                ' reads still address a data row.
                If lsSeg < 0 Then lsSeg = 0
                If tgrid.GetRowCellValue(lsSeg, "ClientCode").ToString.Trim <> "" Then
                    If e.PrevFocusedColumn.FieldName = "SecurityName" Then
                        ' mbCopyMFRef switches the copy prompt off; answering Cancel clears it, so
                        ' the question is not asked again while it stays False.
                        If frmClientMaster.mbCopyMFRef = False Then Exit Sub
                        If RTrim(tgrid.GetRowCellValue(lsSeg, "SecurityName").ToString) <> "" Then
                            lsMF = tgrid.GetRowCellValue(lsSeg, "SecurityName").ToString
                            lRes = XtraMessageBox.Show("Copy this MF Reference to all Securities Cell", " Copy ?", MessageBoxButtons.YesNoCancel)
                            If lRes = DialogResult.Yes Then
                                ' Only rows below the edited one are overwritten, and rows with a
                                ' blank ClientCode are skipped; for example, editing row 2 of 6
                                ' updates rows 3 to 5.
                                For liInd = lsSeg + 1 To tgrid.RowCount - 1
                                    If tgrid.GetRowCellValue(liInd, "ClientCode").ToString.Trim <> "" Then
                                        CType(tgrid, GridView).SetRowCellValue(liInd, "SecurityName", lsMF)
                                    End If
                                Next
                            ElseIf lRes = DialogResult.Cancel Then
                                frmClientMaster.mbCopyMFRef = False
                            End If
                        Else
                            lRes = XtraMessageBox.Show("MF reference is empty", " Not Allowed")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "MFEffectDt" Then
                        ' Without an effective date, neither chkMonth nor the date split below can
                        ' run, so the user is told and processing stops.
                        If IsDBNull(tgrid.GetRowCellValue(lsSeg, "MFEffectDt")) Then
                            lRes = XtraMessageBox.Show("Effective Date is Empty", "Not Allowed")
                            Exit Sub
                        End If
                        Dim clientcode As String = tgrid.GetRowCellValue(lsSeg, "ClientCode")
                        Dim excg As String = tgrid.GetRowCellValue(lsSeg, "Exchange")
                        ' If chkMonth returns True for the entered date, the date is reset to
                        ' 2018-01-01 and no split row is made.
                        If frmClientMaster.chkMonth(clientcode, excg, grVwMFExtra, lsSeg, tgrid.GetRowCellValue(lsSeg, "MFEffectDt"), tgrid.GetRowCellValue(lsSeg, "MFSlno"), grVwMFExtra.GetRowCellValue(lsSeg, "SecurityName"), "SecurityName", grVwMFExtra.GetRowCellValue(lsSeg, "SClientCode")) Then
                            CType(tgrid, GridView).SetRowCellValue(lsSeg, "MFEffectDt", "2018-01-01")
                            Exit Sub
                        End If

                        ' A second chkMonth call with the fixed 2018-01-01 date; True here also
                        ' stops before a row is appended.
                        If frmClientMaster.chkMonth(clientcode, excg, grVwMFExtra, lsSeg, "2018-01-01", tgrid.GetRowCellValue(lsSeg, "MFSlno"), grVwMFExtra.GetRowCellValue(lsSeg, "SecurityName"), "SecurityName", grVwMFExtra.GetRowCellValue(lsSeg, "SClientCode")) Then
                            Exit Sub
                        End If

                        ' An entered date before 1 Jan 2018, e.g. 2017-06-15, produces a new row
                        ' that repeats this row's values but starts on 2018-01-01.
                        If CDate(tgrid.GetRowCellValue(lsSeg, "MFEffectDt")) < New Date(2018, 1, 1) Then
                            lsMF = tgrid.GetRowCellValue(lsSeg, "SecurityName").ToString
                            ' AddNewRow moves focus to the new row, so the source row's handle is
                            ' saved and restored afterwards.
                            liInd1 = tgrid.FocusedRowHandle
                            tgrid.AddNewRow()
                            tgrid.UpdateCurrentRow()
                            ' The appended row is addressed as the last row, RowCount - 1, while
                            ' values are still read from the source row lsSeg.
                            liInd = tgrid.RowCount - 1
                            tgrid.FocusedRowHandle = liInd1
                            CType(tgrid, GridView).SetRowCellValue(liInd, "ClientCode", tgrid.GetRowCellValue(lsSeg, "ClientCode"))
                            CType(tgrid, GridView).SetRowCellValue(liInd, "Exchange", tgrid.GetRowCellValue(lsSeg, "Exchange"))
                            CType(tgrid, GridView).SetRowCellValue(liInd, "SecurityName", lsMF)
                            CType(tgrid, GridView).SetRowCellValue(liInd, "MFEffectDt", "2018-01-01")
                            CType(tgrid, GridView).SetRowCellValue(liInd, "MFEffectStat", tgrid.GetRowCellValue(lsSeg, "MFEffectStat"))
                            CType(tgrid, GridView).SetRowCellValue(liInd, "MFRefer", tgrid.GetRowCellValue(lsSeg, "MFRefer"))
                            CType(tgrid, GridView).SetRowCellValue(liInd, "MFSlno", tgrid.GetRowCellValue(lsSeg, "MFSlno"))
                            CType(tgrid, GridView).SetRowCellValue(liInd, "SClientCode", tgrid.GetRowCellValue(lsSeg, "SClientCode"))
                        End If
                    End If
                End If
            End If
            tgrid = Nothing
        Catch ex As Exception
            ' Errors are logged through CatchExceptionLog instead of propagating to the grid.
            Call CatchExceptionLog(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtMFbankbrcode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtMFbankbrcode.Validating
        If frmClientMaster.msMode = "" Then Exit Sub

        Try
            ' The branch code is written only once a bank name is chosen; it goes to row 0 of the
            ' bank details grid, and focus then moves to the bank product field.
            If leMFbankname.EditValue Is Nothing OrElse leMFbankname.EditValue.ToString.Trim = "" Then
                Exit Sub
            End If
            grVwMFBankDetails.SetRowCellValue(0, "BankBranch", ctxtMFbankbrcode.Text)
            leMFbankproduct.Focus()
        Catch ex As Exception
            Call CatchExceptionLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtMFDPCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtMFDPCode.Validating
        Dim lRes As DialogResult
        If sender.EditValue Is Nothing OrElse sender.EditValue.ToString = "" Then Exit Sub
        ' Codes shorter than 8 trimmed characters only raise a warning; e.Cancel stays False, so
        ' focus may still leave this box.
        If Len(ctxtMFDPCode.Text.Trim) < 8 Then
            lRes = XtraMessageBox.Show("Depository Code length is invalid. Check Entered code", "Alert!!")
            Exit Sub

        End If
        ctxtMFDPID.Focus()
    End Sub

    Private Sub ctxtMFDPID_Validating(sender As Object, e As CancelEventArgs) Handles ctxtMFDPID.Validating
        Dim lRes As DialogResult
        If frmClientMaster.msMode = "" Then Exit Sub
        If CType(sender, Object).EditValue = "" Then Exit Sub
        Try
            ' Unlike the DP code box, a short ID sets e.Cancel, which holds focus here.
            If Len(ctxtMFDPID.Text.Trim) < 8 Then
                lRes = XtraMessageBox.Show("Depository ID length is invalid. Check Entered Number", "Alert!!")
                e.Cancel = True
            Else
                ' ValidateEntry with "dpid" and the master's mcdpfirmcode decides whether the ID
                ' is accepted; False also keeps focus in this box.
                If frmClientMaster.ValidateEntry("dpid", ctxtMFDPID.Text, frmClientMaster.mcdpfirmcode, "", "") = False Then e.Cancel = True
            End If
            ' When MFLevel2Array(16) is "True", the beneficiary account is filled with the client
            ' name padded to 30 characters; this runs whether or not e.Cancel was set above.
            If MFLevel2Array(16) = "True" Or MFLevel2Array(16) = "True" Then ctxtMFBenaccount.Text = frmClientMaster.ctxtclientname.Text.ToString.PadRight(30)
            ctxtMFBenaccount.Focus()
        Catch ex As Exception
            Call CatchExceptionLog(ex, Nothing)
        End Try
    End Sub

End Class
