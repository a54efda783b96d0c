' Turns a zipped payload into a DataTable or DataSet by unzipping its bytes into
' Utility.XMLDirectory and then reading the XML file named after the archive through
' XMLOperation_Client, which deletes the file after reading.
Imports CCMService.Entity

Public Class ZipFileOperation_Client
    Implements IDisposable

    Private archiveHandler As Archive = Nothing
    Private xmlOperation As XMLOperation_Client = Nothing
    Sub New()
        archiveHandler = New Archive
        xmlOperation = New XMLOperation_Client
    End Sub

    Public Function ZipFileAsDataTable(ByRef poZipDetail As ZipFileDetail) As DataTable
        Dim xmlFileName As String
        Dim result As Tuple(Of DataTable, Boolean)

        ' A Nothing ZipFileStream makes the MemoryStream constructor throw, and the exception is
        ' not caught here.
        Using memStream As New IO.MemoryStream(poZipDetail.ZipFileStream)
            Dim unzipped = archiveHandler.UnZipToFile(memStream, Utility.XMLDirectory, 0)
        End Using

        ' The name is formatted from the archive name without its extension plus a looked-up
        ' extension, so the zip must contain a file with that exact name.
        xmlFileName = String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63883), Archive.FileNameWithoutExten(poZipDetail.ZipFileName), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131033))
        result = xmlOperation.ReadXmlAsDataTable(xmlFileName)

        ' The success flag is dropped; a failed read returns Nothing.
        Return result.Item1

    End Function

    Public Function ZipFileAsDataSet(ByRef poZipDetail As ZipFileDetail) As DataSet
        Dim xmlFileName As String
        Dim result As Tuple(Of DataSet, Boolean)

        Using memStream As New IO.MemoryStream(poZipDetail.ZipFileStream)
            Dim unzipped = archiveHandler.UnZipToFile(memStream, Utility.XMLDirectory, 0)
        End Using

        xmlFileName = String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63883), Archive.FileNameWithoutExten(poZipDetail.ZipFileName), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131033))

        result = xmlOperation.ReadXmlAsDataSet(xmlFileName)

        Return result.Item1

    End Function

    'IDisposable
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the references are dropped, and disposedValue is set even when disposing is False.
        If Not Me.disposedValue Then
            If disposing Then
                archiveHandler = Nothing
                xmlOperation = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
