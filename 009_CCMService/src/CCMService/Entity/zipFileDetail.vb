' Carries a zip's bytes and archive name back to callers; ZipFileStream stays Nothing when
' GetArchiveFile fails, and the other members are plain settable properties.
Namespace CCMService.Entity
''' <summary>
''' 圧縮ファイル類返送用クラス
''' バイナリ・生成されたファイル名称・オリジナルファイル名称を含む
''' </summary>
''' <remarks></remarks>
Public Class ZipFileDetail
    Public Sub New()

    End Sub
    Public Sub New(ByVal pArchiveName As String)
        ArchiveName = pArchiveName
    End Sub
    Public Property ZipFileStream() As Byte()
    Public Property IsError As Boolean
    Public Property ErrorMessege As String
    Public Property ArchiveName As String

End Class
End Namespace
