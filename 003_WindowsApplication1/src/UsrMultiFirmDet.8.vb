' Handles grid events for a multi-firm client detail control covering the bank account, product,
' segment and jobbing grids. Option Compare Text makes every string comparison here
' case-insensitive. Most handlers do nothing while ERPObj.ClientMasterForm.LDFirmName is empty, so
' that shared form state gates editing. Errors inside the Try blocks are reported through
' ERPObj.ShowErrorMessage instead of being raised to the grid.
Option Compare Text

Imports DevExpress.Utils.DragDrop
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports System.Security.Cryptography
Imports DevExpress.Office.Utils
Imports DevExpress.XtraDataLayout.DesignSurface
Imports DevExpress.Data
Imports TORVEDOR


Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl


#Region "  Bank Account Details Grid"

    ''' <summary>
    ''' Adds a row only when the row being validated is the last data row and its Perm cell is not
    ''' blank. For example, with 3 data rows, handle 2 qualifies and handle 1 does not.
    ''' </summary>
    Private Sub grVwMFBankDetails_ValidateRow(ByVal sender As Object, ByVal e As ValidateRowEventArgs) Handles grVwMFBankDetails.ValidateRow
        Try
            If ERPObj.ClientMasterForm.LDFirmName = "" Then Exit Sub
            Dim rowIndex As Integer
            If grVwMFBankDetails.DataRowCount - 1 = grVwMFBankDetails.FocusedRowHandle Then
                rowIndex = grVwMFBankDetails.FocusedRowHandle
                If grVwMFBankDetails.GetRowCellValue(rowIndex, ClsMFBankDet.Perm).ToString.Trim <> "" Then
                    sender.AddNewRow()
                    ' UpdateCurrentRow commits the newly added row before focus moves to the new
                    ' last data row.
                    Dim ee As Boolean = grVwMFBankDetails.UpdateCurrentRow()
                    grVwMFBankDetails.FocusedRowHandle = grVwMFBankDetails.DataRowCount - 1
                    ' Writes "Y" into IsDefault on the row that was just validated (rowIndex), not
                    ' on the new row.
                    grVwMFBankDetails.SetRowCellValue(rowIndex, ClsMFBankDet.IsDefault, "Y")

                End If
            End If

        Catch ex As Exception
            ERPObj.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Product Details Tab"

    ''' <summary>
    ''' Acts only on edits to the Changeinddate column of a row that has a product code. It then
    ''' offers to copy the new date down to the rows below.
    ''' </summary>
    Private Sub grVwMFProduct_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMFProduct.CellValueChanging
        If ERPObj.ClientMasterForm.LDFirmName = "" Then Exit Sub
        Dim rowindex As Integer = 0
        Dim i As Integer = 0
        Dim prdname As String = ""
        Try
            If ERPObj.ClientMasterForm.LDFirmName = "" Then Exit Sub
            If e.Column.FieldName <> ClsMFProduct.Changeinddate Then Exit Sub

            ' A firm must also be chosen in the lookup editor on the LD details control before any
            ' copying happens.
            If ERPObj.ClientMasterForm.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim <> "" Then
                rowindex = e.RowHandle
                ' A negative handle, such as the new-item row, is treated as data row 0.
                If rowindex < 0 Then rowindex = 0
                If grVwMFProduct.GetRowCellValue(rowindex, ClsMFProduct.Prodcode).ToString.Trim <> "" Then
                    prdname = Convert.ToString(e.Value)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Would You Like to Change Date for All Products", "Alert", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                        ' Copying starts at the row after the edited one, so rows above it keep
                        ' their dates. Rows with a blank Prodcode are skipped. For example,
                        ' editing row 2 of 6 rows updates rows 3 to 5.
                        For i = rowindex + 1 To grVwMFProduct.RowCount - 1
                            If grVwMFProduct.GetRowCellValue(i, ClsMFProduct.Prodcode).ToString.Trim <> "" Then
                                grVwMFProduct.SetRowCellValue(i, ClsMFProduct.Changeinddate, e.Value)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ERPObj.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


#End Region

#Region "Segment Details Tab"

    ''' <summary>
    ''' Follows the same copy-down pattern as the product grid. Rows are keyed on Seg_Group, and
    ''' values are written to the column named by ClsMFProduct.Changeinddate.
    ''' </summary>
    Private Sub grVwMFSegment_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMFSegment.CellValueChanging
        Try
            If ERPObj.ClientMasterForm.LDFirmName = "" Then Exit Sub
            Dim rowindex As Integer = 0
            Dim i As Integer = 0
            Dim prdname As String = ""
            If ERPObj.ClientMasterForm.LDFirmName = "" Then Exit Sub
            If e.Column.FieldName <> ClsMFProduct.Changeinddate Then Exit Sub

            If ERPObj.ClientMasterForm.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim <> "" Then
                rowindex = e.RowHandle
                If rowindex < 0 Then rowindex = 0
                If grVwMFSegment.GetRowCellValue(rowindex, ClsSeg.Seg_Group).ToString.Trim <> "" Then
                    prdname = Convert.ToString(e.Value)
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Would You Like to Change Date for All Products", "Alert", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                        ' Rows whose Seg_Group is blank are skipped. The row handles run from the
                        ' edited row plus one to RowCount - 1.
                        For i = rowindex + 1 To grVwMFSegment.RowCount - 1
                            If grVwMFSegment.GetRowCellValue(i, ClsSeg.Seg_Group).ToString.Trim <> "" Then
                                grVwMFSegment.SetRowCellValue(i, ClsMFProduct.Changeinddate, e.Value)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ERPObj.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Jobbing Tab"

    ''' <summary>
    ''' Runs only when the Effdate column is focused as the user leaves the row. e.Allow is not
    ''' changed, so the row change is never blocked here.
    ''' </summary>
    Private Sub grVwMFJobbing_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles grVwMFJobbing.BeforeLeaveRow
        Dim rowindex As Integer = grVwMFJobbing.FocusedRowHandle
        If rowindex < 0 Then
            Exit Sub
        End If
        Try
            If grVwMFJobbing.FocusedColumn.FieldName = ClsMFJobbing.Effdate Then
                ' A DBNull Effdate shows an alert and ends the handler before any validation call.
                If IsDBNull(grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.Effdate)) Then XtraMessageBox.Show("Effdate Should not be Blank", "Alert") : Exit Sub
                Dim custId As String = grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.CustID)
                Dim custFirm As String = grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.Firmid)
                ' Passes the row's customer, firm, date, serial numbers and Field1 value, plus the
                ' Field1 column name, to the client master form's check.
                Dim valid As Boolean = ERPObj.ClientMasterForm.ValidatePreviousMFRec(custId, custFirm, grVwMFJobbing, rowindex, grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.Effdate),
                                                                                   grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.Srno),
                                                                                   grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.Field1),
                                                                                   ClsMFJobbing.Field1,
                                                                                   grVwMFJobbing.GetRowCellValue(rowindex, ClsMFJobbing.OLDSRNO))
                ' When the check returns True, the entered date is replaced with _NullDate.
                If valid = True Then
                    grVwMFJobbing.SetRowCellValue(rowindex, ClsMFJobbing.Effdate, _NullDate)
                End If
            End If
        Catch ex As Exception
            ERPObj.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the job/brokerage display dialog only for a double-click on the Firmid column. A firm
    ''' name, a role and a valid focused row are all required.
    ''' </summary>
    Private Sub grVwMFJobbing_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwMFJobbing.DoubleClick
        If ERPObj.ClientMasterForm.LDFirmName = "" Then Exit Sub
        If ERPObj.ClientMasterForm.mcRole = "" Then Exit Sub
        If grVwMFJobbing.FocusedRowHandle < 0 Then Exit Sub
        If grVwMFJobbing.FocusedColumn.FieldName = ClsMFJobbing.Firmid Then
            ' These ERPObj settings are assigned before the modal dialog is shown, with the copy
            ' directory taken from the client master form.
            ERPObj.validate_upload_File = True
            ERPObj.FromValidateEvent = False
            ERPObj.copyFromDir = ERPObj.ClientMasterForm.DocCopyDir
            ' The Field1 cell of the focused row, not Firmid, supplies the id passed to the
            ' dialog.
            Dim custid As String = grVwMFJobbing.GetRowCellValue(grVwMFJobbing.FocusedRowHandle, grVwMFJobbing.Columns(ClsMFJobbing.Field1)).ToString()
            Dim location As New frmDisplayJobBrok(custid)
            location.ShowDialog(Me)
            location = Nothing
        End If
    End Sub
#End Region

End Class
