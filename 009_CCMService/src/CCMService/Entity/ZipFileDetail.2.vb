' Carries a zip file's name and its bytes as a WCF data contract, with both members serialized.
Imports System.IO
Imports System.Runtime.Serialization
Imports CCMService.Common.Utility
Namespace CCMService.Entity
<DataContract()>
Public Class ZipFileDetail

    'Store The Zip File Name 
    Private _zipFileName As String = String.Empty

    'Store The Zip File Stream.
    Private _zipFileStream As Byte() = Nothing
    ''' <summary>
    ''' A null or empty name is replaced by a new GUID, so every constructed instance has a name.
    ''' The ZipFileName setter has no such fallback.
    ''' </summary>
    Public Sub New(ByVal pcZipFileName As String)
        SetZipFileName(pcZipFileName)
    End Sub

    <DataMember()>
    Public Property ZipFileName As String
        Get
            Return _zipFileName
        End Get
        Set(ByVal value As String)
            _zipFileName = value
        End Set
    End Property

    <DataMember()>
    Public Property ZipFileStream As Byte()
        Get
            Return _zipFileStream
        End Get
        Set(ByVal value As Byte())
            ' Stores the array reference itself, so later changes to the caller's array show
            ' through.
            _zipFileStream = value
        End Set
    End Property

    Private Sub SetZipFileName(ByVal fileName As String)
        _zipFileName = IIf(String.IsNullOrEmpty(fileName), Guid.NewGuid().ToString(), fileName)
    End Sub
End Class
End Namespace
