' Runs queries and saves the result as an XML file with an embedded schema in AppPaths.TempFolder,
' returning the full path and a success flag. Each writer first resolves a file name, a new GUID
' when none is given. It then fetches data through the shared AppPaths.Connection set up by login
' and copies that connection's gcMessage into the ByRef error text. Finally it clears the DateTime
' mode of date columns and writes. No extension is added to the name, and an existing file with
' the same name is overwritten.
Imports System.IO
Imports CCMService.DAL
Imports System.Data
Imports CCMService.Common.Utility
Imports [Shared]
Namespace CCMService.Entity
Public Class XMLOperation

    Public Function WriteDataTableAsXml(ByVal pcQuery As String, ByRef pcErrorMsg As String, Optional ByVal pcXmlFileName As String = "", Optional pDataType As DataType = DataType.DataTable) As Tuple(Of String, Boolean)
        ' An empty name becomes a fresh 36-character GUID string, so each unnamed call gets its
        ' own file. A given name is used as it is.
        pcXmlFileName = IIf(pcXmlFileName.Equals(String.Empty), Guid.NewGuid().ToString(), pcXmlFileName)
        Dim lcXmlFileName As String = Path.Combine(AppPaths.TempFolder, pcXmlFileName)
        Dim objResult As Object = Nothing
        If pDataType = DataType.DataTable Then
            objResult = AppPaths.Connection.LD_DataTable(pcQuery)
        ElseIf pDataType = DataType.Dataset Then
            objResult = AppPaths.Connection.LD_DataSet(pcQuery)
        End If
        ' Read after the query so the message belongs to this call. It is copied whether or not
        ' the query succeeded.
        pcErrorMsg = AppPaths.Connection.gcMessage
        Dim loTable As DataTable = ctToDataTable(objResult)

        ' The name comes from Archive.FileNameWithoutExten on the file name and becomes the
        ' element name of each row in the XML.
        loTable.TableName = Archive.FileNameWithoutExten(pcXmlFileName)
        ChangeDateTimeFormat(loTable)
        loTable.WriteXml(lcXmlFileName, XmlWriteMode.WriteSchema)

        ' The flag comes from ctSuccess on the raw query result, not from whether the file was
        ' written.
        Return New Tuple(Of String, Boolean)(lcXmlFileName, ctSuccess(objResult))
    End Function
    Public Function WriteDataTableAsXml_Async(ByVal p_oracleconnection As Oracle.ManagedDataAccess.Client.OracleConnection, ByVal pcQuery As String, ByRef pcErrorMsg As String, Optional ByVal pcXmlFileName As String = "", Optional pDataType As DataType = DataType.DataTable) As Tuple(Of String, Boolean)
        pcXmlFileName = IIf(pcXmlFileName.Equals(String.Empty), Guid.NewGuid().ToString(), pcXmlFileName)
        Dim lcXmlFileName As String = Path.Combine(AppPaths.TempFolder, pcXmlFileName)
        Dim objResult As Object = Nothing
        If pDataType = DataType.DataTable Then
            ' Only the DataTable branch uses the passed Oracle connection. The Dataset branch goes
            ' through the shared connection's LD_DataSet, as in the writer above.
            objResult = AppPaths.Connection.LD_DataTable_Async(pcQuery, p_oracleconnection)
        ElseIf pDataType = DataType.Dataset Then
            objResult = AppPaths.Connection.LD_DataSet(pcQuery)
        End If
        pcErrorMsg = AppPaths.Connection.gcMessage
        Dim loTable As DataTable = ctToDataTable(objResult)

        loTable.TableName = Archive.FileNameWithoutExten(pcXmlFileName)
        ChangeDateTimeFormat(loTable)
        loTable.WriteXml(lcXmlFileName, XmlWriteMode.WriteSchema)

        Return New Tuple(Of String, Boolean)(lcXmlFileName, ctSuccess(objResult))
    End Function
    Public Function DirectDataTable_WriteDataTableAsXml(ByVal pcQuery As String, ByVal username As String,
                                        ByVal password As String, ByVal datastring As String, ByRef pcErrorMsg As String, Optional ByVal pcXmlFileName As String = "", Optional pDataType As DataType = DataType.DataTable) As Tuple(Of String, Boolean)
        pcXmlFileName = IIf(pcXmlFileName.Equals(String.Empty), Guid.NewGuid().ToString(), pcXmlFileName)
        Dim lcXmlFileName As String = Path.Combine(AppPaths.TempFolder, pcXmlFileName)
        ' Starts as an empty table, so a Dataset request, which has no branch here, still writes a
        ' file holding an empty table.
        Dim loTable As DataTable = New DataTable
        If pDataType = DataType.DataTable Then
            loTable = AppPaths.Connection.LD_DirectDataTable(pcQuery, username, password, datastring)
        End If
        pcErrorMsg = AppPaths.Connection.gcMessage

        loTable.TableName = Archive.FileNameWithoutExten(pcXmlFileName)
        ChangeDateTimeFormat(loTable)
        loTable.WriteXml(lcXmlFileName, XmlWriteMode.WriteSchema)

        ' The flag is always True here, so a failed query shows only through pcErrorMsg.
        Return New Tuple(Of String, Boolean)(lcXmlFileName, True)
    End Function
    Public Function WriteDataSetAsXml(ByVal pMultipleSql As ArrayList, ByRef pcErrorMsg As String, Optional ByVal pcXmlFileName As String = "") As Tuple(Of String, Boolean)
        pcXmlFileName = IIf(pcXmlFileName.Equals(String.Empty), Guid.NewGuid().ToString(), pcXmlFileName)
        Dim lcXmlFileName As String = Path.Combine(AppPaths.TempFolder, pcXmlFileName)

        ' The Boolean in lcResult is passed on. On failure no file is written.
        Dim lcResult As Tuple(Of DataSet, Boolean) = AppPaths.Connection.LD_DataSet(pMultipleSql)
        pcErrorMsg = AppPaths.Connection.gcMessage
        If Not lcResult.Item2 Then Return New Tuple(Of String, Boolean)(lcXmlFileName, False)

        ' Passes the already resolved name, so the nested call keeps it instead of drawing a
        ' second GUID and returns the same path.
        Return WriteDataSetAsXml(lcResult.Item1, pcXmlFileName)
    End Function

    ''' <summary>
    ''' dst is late-bound, so WriteXml and the ChangeDateTimeFormat overload are picked at run time
    ''' from its actual type. Either a DataSet or a DataTable works. Returns True whenever the write
    ''' does not throw.
    ''' </summary>
    Public Function WriteDataSetAsXml(ByRef dst As Object, Optional ByVal pcXmlFileName As String = "") As Tuple(Of String, Boolean)
        pcXmlFileName = IIf(pcXmlFileName.Equals(String.Empty), Guid.NewGuid().ToString(), pcXmlFileName)
        Dim lcXmlFileName As String = Path.Combine(AppPaths.TempFolder, pcXmlFileName)

        ChangeDateTimeFormat(dst)
        dst.WriteXml(lcXmlFileName, XmlWriteMode.WriteSchema)

        Return New Tuple(Of String, Boolean)(lcXmlFileName, True)
    End Function
    ''' <summary>
    ''' DataSetDateTime.Unspecified makes WriteXml write dates without a time-zone offset, so
    ''' readers get the stored clock time unshifted. Columns in the default UnspecifiedLocal mode
    ''' may switch even when rows exist.
    ''' </summary>
    Public Sub ChangeDateTimeFormat(ByRef dtData As DataTable)
        Dim lcColumns = (From column As DataColumn In dtData.Columns
                         Where column.DataType.Equals(GetType(DateTime))
                         Select column)

        For Each column As DataColumn In lcColumns
            column.DateTimeMode = DataSetDateTime.Unspecified
        Next
    End Sub
    ''' <summary>
    ''' Applies the per-table change to each table, so every DateTime column in the set is covered.
    ''' </summary>
    Public Sub ChangeDateTimeFormat(ByRef dtDst As DataSet)
        For Each dtData As DataTable In dtDst.Tables
            ChangeDateTimeFormat(dtData)
        Next
    End Sub

    ''' <summary>
    ''' Chooses between the single-table and dataset query calls in the writers.
    ''' </summary>
    Public Enum DataType
        DataTable
        Dataset
    End Enum
End Class
End Namespace
