Imports System.IO
Imports CCMService.Common
''' <summary>
''' Handle the Zip file
''' </summary>
Public Class ZipFileOperation_Client
    Implements IDisposable

#Region " Declaration "

    ''' <summary>
    ''' An Archive object
    ''' </summary>
    Private mArchive As Entity.Archive = Nothing

    ''' <summary>
    ''' An XmlOperation Object
    ''' </summary>
    Private moXmlFileHandler As XMLOperation_Client = Nothing

    ''' <summary>
    ''' A flag to determine whether Dispose has been called
    ''' </summary>
    Private bDisposed As Boolean

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Initializes a new instance of the <see cref="ZipFileOperation_Client" /> class.
    ''' </summary>
    Public Sub New()
        mArchive = New Entity.Archive
        moXmlFileHandler = New XMLOperation_Client
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Zip to unzip and read the xml file as datatable
    ''' </summary>
    ''' <param name="poZipDetail">A ZipfileDetail entity object.</param>
    ''' <returns>DataTable.</returns>
    ''' <remarks>A Datatable object</remarks>
    Public Function ZipFileAsDataTable(ByRef poZipDetail As Entity.ZipFileDetail) As DataTable

        Dim xmlFile As String
        Dim oXmlReadReturn As Tuple(Of DataTable, Boolean)

        ' Load Zip into memory stream
        Dim ms = New MemoryStream(poZipDetail.ZipFileStream)
        Using (ms)
            Dim res As Boolean = mArchive.UnZipToFile(ms, Utility.DownloadPath, Entity.Archive.OverWrite.Yes)
        End Using

        xmlFile = String.Format(Constaints.gstrXmlFileName, CCMService.Entity.Archive.FileNameWithoutExten(poZipDetail.ZipFileName), Constaints.xmlExtension)
        oXmlReadReturn = moXmlFileHandler.ReadXmlAsDataTable(xmlFile, XMLOperation_Client.DataType.DataTable)

        Return oXmlReadReturn.Item1
    End Function

    ''' <summary>
    ''' Zip to unzip and return xml file as a dataset
    ''' </summary>
    ''' <param name="poZipDetail">A ZipfileDetail entity object.</param>
    ''' <returns>Dataset</returns>
    ''' <remarks>A Dataset object</remarks>
    Public Function ZipFileAsDataSet(ByRef poZipDetail As Entity.ZipFileDetail) As DataSet

        Dim xmlFile As String
        Dim oXmlReadReturn As Tuple(Of DataSet, Boolean)

        ' Load Zip into memory stream
        Dim ms = New MemoryStream(poZipDetail.ZipFileStream)
        Using (ms)
            Dim res As Boolean = mArchive.UnZipToFile(ms, Utility.DownloadPath, Entity.Archive.OverWrite.Yes)
        End Using
        ' Update filename extension to xml 
        xmlFile = String.Format(Constaints.gstrXmlFileName, CCMService.Entity.Archive.FileNameWithoutExten(poZipDetail.ZipFileName), Constaints.xmlExtension)
        oXmlReadReturn = moXmlFileHandler.ReadXmlAsDataSet(xmlFile)

        Return oXmlReadReturn.Item1
    End Function

#End Region

#Region " Dispose Methods "

    ''' <summary>
    ''' Provide Disposing of the ZipFileOperation_Client class
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        If (Not Me.bDisposed) Then
            If (disposing) Then
                mArchive = Nothing
                moXmlFileHandler = Nothing
            End If
        End If
        Me.bDisposed = True
    End Sub

    ''' <summary>
    ''' Dispose the extra resource that is been used by this class
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        ' Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

#End Region

End Class
