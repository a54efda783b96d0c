Imports System.IO
Public Class CCMFile
    Implements IDisposable
    Dim oFile As StreamWriter
    Public Sub New(ByVal lcFilepath As String)
        Me.FilePath = String.Empty
        Me.FileName = String.Empty
        Me.FilePath = lcFilepath
        mcFolderPath = lcFilepath
    End Sub
    ' The folder the files are written to; FilePath holds the last file's full path after a write.
    Private mcFolderPath As String
    Public Property FilePath As String
    Public Property FileName As String
    Private Sub DeleteFile(Optional pcFilePath As String = Nothing)
        If CheckFileExists(pcFilePath) Then
            File.Delete(pcFilePath)
        End If
    End Sub
    ''' <summary>
    ''' Any error is logged and reported as False rather than thrown. A path or name passed here
    ''' replaces the stored one.
    ''' </summary>
    Public Function WriteFile(ByVal pcData As String, Optional ByVal pcFilePath As String = Nothing, Optional ByVal pcFileName As String = Nothing) As Boolean

        If pcFilePath IsNot Nothing Then
            mcFolderPath = pcFilePath
        End If
        Try
            If pcFileName IsNot Nothing Then
                Me.FileName = GetFileName(pcFileName)
            Else
                Me.FileName = GetFileName("CCMLogs")
            End If

            ' From here FilePath holds the full path of the file (the callers transfer it); the
            ' folder stays in mcFolderPath for the next write.
            FilePath = mcFolderPath & "\" & FileName

            DeleteFile(FilePath)

            oFile = New StreamWriter(FilePath)
            oFile.Write(pcData)
            oFile.Flush()
            oFile.Dispose()

            Return True
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
    End Function

    Public Function CheckFileExists(ByVal pcFilePath As String) As Boolean
        If File.Exists(pcFilePath) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' The name is "CC", a GUID without hyphens (32 hex digits), then the option with "CCMLogs"
    ''' removed. "POA" gives CC&lt;32 digits&gt;POA.txt and "CCMLogs" gives CC&lt;32 digits&gt;.txt.
    ''' </summary>
    Public Function GetFileName(Optional pcOption As String = "*") As String
        Dim lcOption = System.Guid.NewGuid.ToString.Replace("-", "") & pcOption.Replace("CCMLogs", "")

        Return String.Format("CC{0}.txt", lcOption)
    End Function
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue makes repeated Dispose calls do nothing.
        If Not disposedValue Then
            If disposing Then
                If oFile IsNot Nothing Then
                    oFile.Dispose()
                End If
            End If
            disposedValue = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in 'Dispose(disposing As Boolean)' method
        Dispose(disposing:=True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
