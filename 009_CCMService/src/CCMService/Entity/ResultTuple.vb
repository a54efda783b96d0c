Namespace CCMService.Entity
''' <summary>
''' Reads the (table or data set, success) tuple that CCMConnection's LD_DataTable / LD_DataSet
''' return, for XMLOperation, which holds either one in an Object.
''' </summary>
Friend Module ResultTuple
    ''' <summary>The table of the result: the DataTable itself, or the first table of the DataSet.</summary>
    Public Function ctToDataTable(ByVal poResult As Object) As DataTable
        Dim loData As Object = poResult.Item1
        If TypeOf loData Is DataSet Then
            Return If(loData.Tables.Count > 0, loData.Tables(0), New DataTable)
        End If
        Return If(loData, New DataTable)
    End Function

    Public Function ctSuccess(ByVal poResult As Object) As Boolean
        Return poResult.Item2
    End Function
End Module
End Namespace
