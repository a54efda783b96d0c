' Gives the registration form an FTP file-delete helper and a count of the clients ticked in the
' client grid.
Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Function DeleteFTPFile(ByVal pcFileName As String) As Boolean
        Return LdWinClientUccRegistration.DeleteFTPFile(pcFileName)
    End Function

    Private Function SelectedClientCount() As Integer
        Dim Count As Integer = 0
        Dim Client As DataTable
        ' With no data source or no visible rows, the count stays 0.
        If Me.grconClientList.DataSource IsNot Nothing And Me.grvwClientList.RowCount > 0 Then
            Client = TryCast(Me.grconClientList.DataSource, DataTable)
            ' A row counts only when CLIENT_CHECK holds the Decimal 1, because Equals(1D) does not
            ' match an Integer 1.
            Count = (
                From row As DataRow In Client.Rows
                Where row.Item("CLIENT_CHECK").Equals(1D)
                Select row
            ).Count
        End If
        Return Count
    End Function
End Class
