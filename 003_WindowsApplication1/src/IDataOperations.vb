''' <summary>
''' Contract for loading request data, building display and document-image query strings, and
''' checking whether data can be saved.
''' </summary>
Public Interface IDataOperations
    Function LoadRequestData() As Boolean
    Function GetDisplayQuery(Optional ByVal queryType As Integer = -1) As String
    Function ValidForSave() As Boolean
    Function GetDocumentImageQuery() As String
End Interface
