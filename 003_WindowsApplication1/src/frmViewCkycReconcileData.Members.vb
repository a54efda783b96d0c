' frmViewCkycReconcileData's names of the other program that its code piece (.3.vb) was written in: its data call
' (this program's LD_DataTable), its error display (CatchOperations) and its login (the company's connection).
Partial Public Class frmViewCkycReconcileData
    Private NotInheritable Class modGeneral
        Public Shared ReadOnly Property LoginDetails As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
        Public Shared Function GetDataTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
            Dim lcError As String = ""
            Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
        End Function
        Public Shared Sub HandleError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
End Class
