' Warns the user whenever the sort-order lookup's button is clicked and its list has no rows,
' passing any failure to the shared exception handler.
Imports TORVEDOR.BLL.CCMBaseClass
Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub leSortOrder_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leSortOrder.ButtonClick
        Try
            ' If the data source is not a DataView, TryCast yields Nothing and reading Count
            ' throws, which the Catch below handles.
            Dim intSortOrderRows As Integer = TryCast(leSortOrder.Properties.DataSource, DataView).Count
            If intSortOrderRows <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ERROR_METADATA_MISSING, "Can not find Sort Order for " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

End Class
