' Reads XML files placed in the application's XML folder into a DataTable or DataSet and deletes
' each file once it has been read successfully, returning the data together with a success flag.
Imports System.IO

''' <summary>
''' This is a class for Utility
''' </summary>
Public Class Utility
    ''' <summary> CCM Temporary Directory location </summary>
    Public Shared ReadOnly XMLDirectory As String = AppDomain.CurrentDomain.BaseDirectory & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131611)

    ''' <summary> CCM Archive Directory location </summary>
    Public Shared ReadOnly ArchiveDirectory As String = AppDomain.CurrentDomain.BaseDirectory & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131611)
End Class

Public Class XMLOperation_Client
    Public Enum DataType
        DataTable = 0
        Dataset = 1
    End Enum

#Region "ReadXMLAsDatatable"
    ''' <summary>
    ''' Read XML data as Datatable
    ''' </summary>
    ''' <param name="pcXmlFileName"></param>
    ''' <returns></returns>
    Public Function ReadXmlAsDataTable(ByVal pcXmlFileName As String, Optional ByVal pDataType As XMLOperation_Client.DataType = XMLOperation_Client.DataType.DataTable) As Tuple(Of DataTable, Boolean)
        ' The name is resolved under Utility.XMLDirectory; a failed read leaves the file in place
        ' and returns (Nothing, False) after reporting the error.
        Dim filePath As String = Path.Combine(Utility.XMLDirectory, pcXmlFileName)
        Dim table As New DataTable

        Try
            ' A DataTable cannot infer a schema, so the file must carry an inline schema or this
            ' read throws into the catch.
            Dim readMode As XmlReadMode = table.ReadXml(filePath)
            If (File.Exists(filePath)) Then
                ' Deleting after the read makes each file single-use; a second read of the same
                ' name fails.
                File.Delete(filePath)
            End If
            Return New Tuple(Of DataTable, Boolean)(table, True)
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Nothing)
            Return New Tuple(Of DataTable, Boolean)(Nothing, False)
        End Try
    End Function
#End Region

#Region "ReadXMLAsDataset"
    ''' <summary>
    ''' Read XML data as Dataset
    ''' </summary>
    ''' <param name="pcXmlFileName"></param>
    ''' <returns></returns>
    Public Function ReadXmlAsDataSet(ByVal pcXmlFileName As String) As Tuple(Of DataSet, Boolean)
        Dim filePath As String = Path.Combine(Utility.XMLDirectory, pcXmlFileName)
        Dim dataSet As New DataSet

        Try
            ' Unlike the DataTable version, a DataSet infers a schema when the file has none.
            Dim readMode As XmlReadMode = dataSet.ReadXml(filePath)
            If (File.Exists(filePath)) Then
                File.Delete(filePath)
            End If
            Return New Tuple(Of DataSet, Boolean)(dataSet, True)
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Nothing)
            Return New Tuple(Of DataSet, Boolean)(Nothing, False)
        End Try
    End Function
#End Region

End Class
