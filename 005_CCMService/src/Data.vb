Namespace Data
    ''' <summary>Names of the application-state entries the service reads (written from DataService.vb's callers).</summary>
    Public Module ApplicationKeys
        ''' <summary>The entry that holds the back-end connection string.</summary>
        Public Const vBackEndConnString As String = "vBackEndConnString"
    End Module
End Namespace
