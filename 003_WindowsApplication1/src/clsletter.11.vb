Partial Public Class clsletter
    Private lodataset As New DataSet
    Private lcErrormsg As String = String.Empty
    Private lbRecordfound As Boolean
    ''' <summary>
    ''' Reads and writes lbRecordfound only, not lbrecfound; it stays False until a caller sets it.
    ''' </summary>
    Public Property p_bRecordfound() As Boolean
        Get
            Return lbRecordfound
        End Get
        Set(ByVal value As Boolean)
            lbRecordfound = value
        End Set
    End Property
End Class
