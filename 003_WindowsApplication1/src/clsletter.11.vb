' Holds this partial class's private state: a DataSet created with the instance, an error message
' that starts empty, and a record-found flag.
Partial Public Class clsletter
    Private lodataset As New DataSet
    Private lcErrormsg As String = String.Empty
    Private lbRecordfound As Boolean
End Class
