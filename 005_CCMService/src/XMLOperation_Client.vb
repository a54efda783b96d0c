Imports System.IO
Imports CCMService.Common
''' <summary>
''' Handle XML file(s).
''' </summary>
Public Class XMLOperation_Client

#Region " Declarations "
#End Region

#Region " Constructor "
#End Region

#Region " Methods "
    ''' <summary>
    ''' Provides ability to convert an XML file to a datatable
    ''' </summary>
    ''' <param name="pcXmlFileName">Incoming XML File</param>
    ''' <param name="pDataType">When the XML file is of specific datatype(s)</param>
    Public Function ReadXmlAsDataTable(ByVal pcXmlFileName As String, Optional ByVal pDataType As DataType = DataType.DataTable) As Tuple(Of DataTable, Boolean)

        Dim xmlFilePath As String = Path.Combine(Utility.DownloadPath, pcXmlFileName)
        Dim ds As New DataTable

        Try

            ds.ReadXml(xmlFilePath)

            'delete the xmlfile from DownloadtPath after reading the file
            If IO.File.Exists(xmlFilePath) Then
                IO.File.Delete(xmlFilePath)
            End If
            Return New Tuple(Of DataTable, Boolean)(ds, True)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Provide ability to convert an Xml file to a Dataset.
    ''' </summary>
    ''' <param name="pcXmlFileName">Incoming file containing XML data</param>
    Public Function ReadXmlAsDataSet(ByVal pcXmlFileName As String) As Tuple(Of DataSet, Boolean)

        Dim XmlFilePath As String = Path.Combine(Utility.DownloadPath, pcXmlFileName)
        Dim dsReturn As New DataSet

        Try
            dsReturn.ReadXml(XmlFilePath)

            'delete the xmlfile from DownloadtPath after reading the file
            If File.Exists(XmlFilePath) Then
                File.Delete(XmlFilePath)
            End If
            Return New Tuple(Of DataSet, Boolean)(dsReturn, True)
        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region " NotYetReview "

    ''' <summary>
    ''' DataType to read the xml file
    ''' </summary>
    Public Enum DataType
        DataTable
        Dataset
    End Enum

#End Region

End Class
