' Connects the company master form's grids, firm-number checklist, analyst lookup and ratio boxes
' to the class's loading, search and calculation routines. On load, both grid views become
' read-only. Closing the firm checklist reloads the analyst names and then the firm grid for the
' checked firm numbers. Arrow keys and the mouse wheel on the analyst lookup are cancelled when
' LoadData returns False. Option Compare Text makes = comparisons of strings in this file
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.ServiceModel
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.BarCodes
Imports System.Drawing.Text
Imports DevExpress.XtraEditors

Partial Public Class FrmLDCompanyMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' After the form closes, this forces a collection, disposes the form and then the gcConn
    ''' connection, and finally calls the base Close.
    ''' </summary>
    Private Sub _OnFormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
        System.GC.Collect()
        System.GC.SuppressFinalize(Me)
        Me.Dispose(True)
        gcConn.Dispose()
        MyBase.Close()
    End Sub

    Private Sub _Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwSegmentDetail.OptionsBehavior.Editable = False
    End Sub

    Private Sub _Grid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows, so they have no SESSNO to search.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "STATUS").Equals("DELETE") Then Exit Sub
        If mCucat = cFrmMeAction Or mCucat = cFrmMeBACKDT Then
            Exit Sub
        Else
            Dim lVal As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "SESSNO")
            ' With "A12" typed as the search code, the filter becomes TRIM(FIRMNO) = 'A12'.
            Dim Fltr As String = String.Format("TRIM(FIRMNO) = '{0}'", ctxtSearchCode.Text)
            FindIndex(Fltr, CStr(lVal), False, True)
        End If
    End Sub

    Private Sub _chkCboEditFirmNo_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        Call LoadAnalystNames(Nothing)
        Call FillFirmGrid(Nothing, GetSelectedFirmNos())
    End Sub

    Private Sub _leAnalyst_Popup(sender As Object, e As EventArgs) Handles leAnalyst.Popup
        Dim lLoaded As Boolean = LoadData()
    End Sub

    Private Sub _leAnalyst_KeyDown(sender As Object, e As KeyEventArgs) Handles leAnalyst.KeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            ' Arrow keys would step the lookup's value, so the key press is cancelled when loading
            ' fails.
            If Not LoadData() Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub _leAnalyst_MouseWheel(sender As Object, e As MouseEventArgs) Handles leAnalyst.MouseWheel
        If leAnalyst.IsPopupOpen Then Exit Sub
        If Not LoadData() Then
            DXMouseEventArgs.GetMouseArgs(e).Handled = True
        End If
    End Sub

    Private Sub grVwSegmentDetail_FocusedRowChanged(sender As Object, e As EventArgs)
        ' Writes any pending cell edit to the row, then commits that row.
        Dim ret As Boolean = grVwSegmentDetail.PostEditor()
        grVwSegmentDetail.UpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' Both ratio boxes share this handler, and sender tells the calculation which box changed.
    ''' </summary>
    Private Sub ntxtRightRatio1_TextChanged(sender As Object, e As EventArgs) Handles ntxtRightRatio1.TextChanged, ntxtBonusRatio1.TextChanged
        CalculateRightBonusRatio(sender)
    End Sub

    Public Sub OnFormCleared() Handles Me.FormCleared
        ClearForm()
    End Sub
End Class
