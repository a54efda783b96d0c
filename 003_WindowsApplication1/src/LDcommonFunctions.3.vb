' The two shared members that frmCommonSearch calls through commonFunctions (the project's LDcommonFunctions): the
' search's return text, which the search clears when it closes, and its error handler.
Partial Public Class LDcommonFunctions
    Public Shared pcSearchRetString As String = ""

    Public Shared Sub fHandelException(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Class
