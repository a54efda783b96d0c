' Stand-in for Chilkat.Zip (Chilkat's library is not served): the members the program calls, handing on to
' System.IO.Compression. Entries are added from files on disk and written with WriteZip/WriteZipAndClose;
' OpenZip/Unzip/UnzipInto extract an existing archive.
Imports System.IO.Compression

Namespace Chilkat

    Public Class Zip
        Inherits ChilkatObject
        Implements IDisposable

        Private ReadOnly _entries As New List(Of KeyValuePair(Of String, String))

        Public Property FileName As String = ""
        Public Property TempDir As String = ""
        Public Property PathPrefix As String = ""
        Public Property AppendFromDir As String = ""

        Public Function NewZip(zipPath As String) As Boolean
            _entries.Clear()
            FileName = zipPath
            Return True
        End Function

        Public Function OpenZip(zipPath As String) As Boolean
            _entries.Clear()
            FileName = zipPath
            Return Attempt(Sub() ZipFile.OpenRead(zipPath).Dispose())
        End Function

        Public Sub CloseZip()
            _entries.Clear()
        End Sub

        ' A file goes in under its own name, a directory with its tree, both after PathPrefix;
        ' a relative path is taken from AppendFromDir.
        Public Function AppendOneFileOrDir(fileOrDirPath As String, saveExtraPath As Boolean) As Boolean
            Dim fullPath As String = FromAppendDir(fileOrDirPath)
            If File.Exists(fullPath) Then
                _entries.Add(New KeyValuePair(Of String, String)(PathPrefix & If(saveExtraPath, fileOrDirPath, Path.GetFileName(fullPath)), fullPath))
                Return True
            End If
            If Not Directory.Exists(fullPath) Then
                LastErrorText = "Not found: " & fullPath
                Return False
            End If
            AddTree(fullPath, "*", True, Path.GetFileName(fullPath.TrimEnd("/"c, "\"c)) & "/")
            Return True
        End Function

        Public Function AppendFiles(filePattern As String, recurse As Boolean) As Boolean
            AddTree(FromAppendDir(""), filePattern, recurse, "")
            Return True
        End Function

        Public Function WriteZip() As Boolean
            Return Attempt(Sub()
                               Using archive As ZipArchive = ZipFile.Open(FileName, ZipArchiveMode.Create)
                                   For Each entry In _entries
                                       archive.CreateEntryFromFile(entry.Value, entry.Key.Replace("\"c, "/"c))
                                   Next
                               End Using
                           End Sub)
        End Function

        Public Function WriteZipAndClose() As Boolean
            Dim written As Boolean = WriteZip()
            CloseZip()
            Return written
        End Function

        ' Extracts every entry under dirPath with its path; gives the number of files, -1 on failure.
        Public Function Unzip(dirPath As String) As Integer
            Return Extract(dirPath, True)
        End Function

        ' Extracts every file straight into dirPath, dropping the entries' own folders.
        Public Function UnzipInto(dirPath As String) As Integer
            Return Extract(dirPath, False)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseZip()
        End Sub

        Private Function FromAppendDir(relativePath As String) As String
            If Path.IsPathRooted(relativePath) OrElse Not Directory.Exists(AppendFromDir) Then
                Return If(relativePath = "", Directory.GetCurrentDirectory(), relativePath)
            End If
            Return Path.Combine(AppendFromDir, relativePath)
        End Function

        Private Sub AddTree(dirPath As String, filePattern As String, recurse As Boolean, namePrefix As String)
            For Each filePath As String In Directory.GetFiles(dirPath, filePattern, If(recurse, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly))
                Dim relative As String = filePath.Substring(dirPath.TrimEnd("/"c, "\"c).Length + 1)
                _entries.Add(New KeyValuePair(Of String, String)(PathPrefix & namePrefix & relative, filePath))
            Next
        End Sub

        Private Function Extract(dirPath As String, keepPaths As Boolean) As Integer
            Dim count As Integer = 0
            If Not Attempt(Sub()
                               Using archive As ZipArchive = ZipFile.OpenRead(FileName)
                                   For Each entry As ZipArchiveEntry In archive.Entries
                                       If entry.Name = "" Then Continue For
                                       Dim target As String = Path.Combine(dirPath, If(keepPaths, entry.FullName, entry.Name))
                                       Directory.CreateDirectory(Path.GetDirectoryName(target))
                                       entry.ExtractToFile(target, True)
                                       count += 1
                                   Next
                               End Using
                           End Sub) Then Return -1
            Return count
        End Function

    End Class

End Namespace
