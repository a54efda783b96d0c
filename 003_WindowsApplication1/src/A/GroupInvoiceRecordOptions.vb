' Holds a decoded caption, a record limit drawn from seven named Integer values that defaults to
' 15, and an initially unset data table.
Imports WindowsApplication1
Namespace Global.A
Friend Class GroupInvoiceRecordOptions
    Friend Caption As String = StringDecoder.Decode(1332681)
    Friend Enum RecordLimit As Integer
        Limit2 = 2
        Limit9 = 9
        Limit12 = 12
        Limit15 = 15
        Limit20 = 20
        Limit25 = 25
        Limit30 = 30
    End Enum
    Friend Limit As RecordLimit = RecordLimit.Limit15
    ''' <summary>
    ''' Stays Nothing until a caller assigns a table, so readers must check for Nothing first.
    ''' </summary>
    Friend Records As DataTable = Nothing
End Class
End Namespace
