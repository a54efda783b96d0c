' Turns zipped bytes from a ZipFileDetail into a DataTable or DataSet. Each method unzips the
' bytes into Utility.XMLDirectory, overwriting existing files, then reads the XML file named from
' the zip name plus ".xml" through XMLOperation_Client, which deletes it after reading. Only the
' data part of the reader's tuple is returned, so a rejected or failed read yields Nothing.
' Dispose just drops the helper references.
Option Compare Text

Imports System.IO
Imports CCMService.Entity

Public Class ZipFileOperation_Client
    Implements IDisposable

    Dim moArchive As Archive = Nothing
    Dim moXmlOp As XMLOperation_Client = Nothing

    Sub New()
        moArchive = New Archive
        moXmlOp = New XMLOperation_Client
    End Sub

    Public Function ZipFileAsDataTable(ByRef poZipDetail As ZipFileDetail) As DataTable

        ' The stream wraps the received bytes only for the unzip call and is closed right after.
        Using lcMemoryStream As New MemoryStream(poZipDetail.ZipFileStream)
            moArchive.UnZipToFile(lcMemoryStream, Utility.XMLDirectory, Archive.OverWrite.Always)
        End Using

        ' The XML name must match the file inside the archive, or the read fails and Nothing is
        ' returned.
        Dim lcXmlFile As String = String.Format("{0}{1}", Archive.FileNameWithoutExten(poZipDetail.ZipFileName), ".xml")
        Dim loDtResult = moXmlOp.ReadXmlAsDataTable(lcXmlFile)

        Return loDtResult.Item1
    End Function

    Public Function ZipFileAsDataSet(ByRef poZipDetail As ZipFileDetail) As DataSet

        Using lcMemoryStream As New MemoryStream(poZipDetail.ZipFileStream)
            moArchive.UnZipToFile(lcMemoryStream, Utility.XMLDirectory, Archive.OverWrite.Always)
        End Using

        Dim lcXmlFile As String = String.Format("{0}{1}", Archive.FileNameWithoutExten(poZipDetail.ZipFileName), ".xml")
        Dim loDtResult = moXmlOp.ReadXmlAsDataSet(lcXmlFile)

        Return loDtResult.Item1
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only references are released; neither helper is disposed here.
                moArchive = Nothing
                moXmlOp = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' No finalizer work remains after an explicit Dispose.
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
