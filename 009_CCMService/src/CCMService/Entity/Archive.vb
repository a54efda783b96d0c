' Wraps System.IO.Compression to build zip archives from files or whole folders, to extract
' archives from a path or a stream onto disk, and to read entries back as bytes or entry lists.
' Adding files goes from AddToArchive through GetZipArchiveMode, which turns the requested
' ArchiveAction into a ZipArchiveMode and may delete or refuse an existing archive on the way,
' into CreateToArchive, which applies the OverWrite rule to each file. Extraction from a path or a
' stream sends each entry through the entry-level UnZipToFile, which keeps writes inside the
' destination folder and compares file timestamps under the same OverWrite rule. GetArchiveFile
' combines these steps: it zips one file into AppPaths.ArchiveFolder, returns the bytes in a
' ZipFileDetail, and can delete both files afterward. The class keeps no state of its own between
' calls.
Imports System.IO.Compression
Imports System.IO
Imports System.Collections.ObjectModel

Namespace CCMService.Entity
Public Class Archive
    ''' <summary>絞りたたみコピーオプション</summary>
    Public Enum OverWrite
        ''' <summary>必ず上書きコピー</summary>
        Always
        ''' <summary>新しいもののみ</summary>
        IfNewer
        ''' <summary>上書きしない</summary>
        Never
        ''' <summary>
        ''' Yes and [TRUE] share Always's value and No shares Never's, so a Case OverWrite.Always
        ''' branch also catches Yes and TRUE.
        ''' </summary>
        Yes = Always
        [TRUE] = Always
        No = Never
    End Enum
    ''' <summary>圧縮されたファイルに加えて、実行するアクション　</summary>
    Public Enum ArchiveAction As Integer
        ''' <summary>アーカイブにあるファイルとマージする</summary>
        Merge
        ''' <summary>既存アーカイブと置き換え</summary>
        Replace
        ''' <summary>上書き禁止　コピー処理をエラーとする</summary>
        [Error]
        ''' <summary>上書きリクエストは無視する</summary>
        Ignore
        ''' <summary>
        ''' Add and Create share the values of Merge and Replace, so GetZipArchiveMode treats them
        ''' exactly the same.
        ''' </summary>
        Add = Merge
        Create = Replace
    End Enum

    ''' <summary>返送用形式　ファイル名称とバイトとに分けて返却</summary>
    ''' <remarks></remarks>
    Public Function GetArchiveFile(ByVal pcFileToArchivePath As String, _
                                   Optional ByVal pArchiveName As String = "", _
                                   Optional deleteXmlFile As Boolean = True, _
                                   Optional deleteZipFile As Boolean = True) As ZipFileDetail

        ' Only fi.Name is used, and the zip file name is built from it.
        Dim fi As New FileInfo(pcFileToArchivePath)
        Dim fs As FileStream = Nothing
        Dim br As BinaryReader = Nothing

        ' An empty name is replaced by a new GUID string; this name only labels the returned
        ' ZipFileDetail and never becomes part of the zip path.
        If pArchiveName.Equals(String.Empty) Then
            pArchiveName = Guid.NewGuid.ToString
        End If
        ' The zip path comes from the source file name cut at its first dot, not from
        ' pArchiveName; for example, "order.2.xml" gives ArchiveFolder & "order.zip", so sources
        ' sharing that prefix map to the same zip.
        Dim ArchivePath As String = _
            [Shared].AppPaths.ArchiveFolder & FileNameWithoutExten(fi.Name) & _
            ".zip"
        Try
            Dim FileList As New List(Of String)
            FileList.Add(pcFileToArchivePath)
            ' Replace deletes any zip already at that path, so the new archive holds only this one
            ' file, stored under its bare file name.
            If AddToArchive(ArchivePath, FileList, Archive.ArchiveAction.Replace) = False Then
                ' On a False result the detail carries only the name, and ZipFileStream stays
                ' Nothing.
                Return New ZipFileDetail(pArchiveName)
            Else
                fs = New FileStream(ArchivePath, FileMode.Open, FileAccess.Read)
                br = New BinaryReader(fs)

                Dim zfd As New ZipFileDetail(pArchiveName)
                ' The whole zip is read in one call; a length beyond Integer range makes CInt
                ' throw, which ends in the Catch below.
                zfd.ZipFileStream = br.ReadBytes(CInt(fs.Length))
                Return zfd
            End If

        Catch ex As Exception
            'エラー訂正は呼び出し元の責任とする
            Return New ZipFileDetail(pArchiveName) With _
                {.ZipFileStream = Nothing}
        Finally
            ' The streams are closed before the deletes so that the zip is not locked when
            ' File.Delete runs; the returned bytes were already copied out.
            If fs IsNot Nothing Then fs.Dispose()
            If br IsNot Nothing Then br.Dispose()
            ' Because the deletes sit in Finally, they run on success and on failure alike; with
            ' the defaults, the source file and the zip are both gone once the call returns.
            If deleteXmlFile Then
                If File.Exists(pcFileToArchivePath) Then
                    File.Delete(pcFileToArchivePath)
                End If
            End If
            If deleteZipFile Then
                If File.Exists(ArchivePath) Then
                    File.Delete(ArchivePath)
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' 圧縮されたアーカイブを引数のDestinationDirectoryに解凍する
    ''' </summary>
    ''' <param name="pArchiveFullName">アーカイブ名称</param>
    ''' <param name="DestinationDirectory">解凍先フルパス</param>
    ''' <param name="OverWriteMethod">絞りたたみコピー方法</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function UnZipToDirectory(ByVal pArchiveFullName As String, _
                                     ByVal DestinationDirectory As String, _
                                      Optional OverWriteMethod As OverWrite = OverWrite.IfNewer) As Boolean

        ' Both the archive file and the destination folder must already exist; this method does
        ' not create the folder.
        If Not ExistFileDirectory(pArchiveFullName, DestinationDirectory) Then Return False

        Try
            Using Z = ZipFile.OpenRead(pArchiveFullName)
                ' Each entry's own result is discarded, so skipped or refused entries still leave
                ' the overall result True; only an exception while opening or reading the archive
                ' gives False.
                For Each ZipFileEntry As ZipArchiveEntry In Z.Entries
                    Dim ret As Boolean = _
                        UnZipToFile(ZipFileEntry, DestinationDirectory, OverWriteMethod)
                Next
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 圧縮されたアーカイブ内のファイルを解凍し、引数DestinationDirectoryに格納する
    ''' </summary>
    ''' <param name="ZipFileEntry">アーカイブ内のファイル</param>
    ''' <param name="DestinationDirectory">格納先フォルダ</param>
    ''' <param name="OverWriteMethod">上書き後処</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function UnZipToFile(ByVal ZipFileEntry As ZipArchiveEntry, _
                                ByVal DestinationDirectory As String, _
                                Optional OverWriteMethod As OverWrite = OverWrite.IfNewer) As Boolean
        Try
            If Not ExistFileDirectory(DestinationDirectory) Then
                Return False
            End If
            ' FullName can contain folder parts such as "sub/a.txt", so the combined path can
            ' point below DestinationDirectory or, through "..", outside it.
            Dim DestinationFile As String = Path.Combine(DestinationDirectory, ZipFileEntry.FullName)

            '上書きエントリーの脆弱性0006
            Dim DestinationFullPath As String = Path.GetFullPath(DestinationFile)
            ' Trimming the full path means "C:\out" and "C:\out\" both become "C:\out\" with exactly one
            ' separator, also where the full path turns a given "\" into the separator.
            Dim DestinationDirFullPath As String = Path.GetFullPath(DestinationDirectory).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            ' An entry like "..\x.txt" under C:\out resolves to C:\x.txt, fails this prefix test
            ' against "C:\out\", and is skipped with False; the trailing separator stops
            ' "C:\outside\x" from passing as a child of "C:\out".
            If Not DestinationFullPath.StartsWith(DestinationDirFullPath, StringComparison.OrdinalIgnoreCase) Then
                Return False
            End If

            ' Creates any intermediate folders the entry path names; it does nothing when they
            ' already exist.
            Dim dirInfo As DirectoryInfo = Directory.CreateDirectory(Path.GetDirectoryName(DestinationFullPath))
            Dim createFile As Boolean = False
            Select Case OverWriteMethod
                Case OverWrite.Always
                    createFile = True
                Case OverWrite.IfNewer
                    ' A file is written when it is missing or when its local write time is
                    ' strictly earlier than the entry's; equal times leave the file as it is.
                    If Not File.Exists(DestinationFullPath) OrElse _
                        File.GetLastWriteTime(DestinationFullPath) < ZipFileEntry.LastWriteTime Then
                        createFile = True
                    End If
                Case OverWrite.Never
                    If Not File.Exists(DestinationFullPath) Then
                        createFile = True
                    End If
            End Select

            ' A skipped file still returns True, so True means the entry was handled, not that it
            ' was written.
            If Not createFile Then
                Return True
            End If

            Using s As Stream = ZipFileEntry.Open
                ' FileMode.Create truncates an existing file, so no tail of a longer old file
                ' survives, and FileShare.None keeps other openers out during the copy.
                Using fs As New FileStream(DestinationFullPath, FileMode.Create, FileAccess.Write, FileShare.None)
                    s.CopyTo(fs)
                End Using
            End Using

        Catch ex As Exception
            ' Any I/O failure, such as a locked target, is reported as False rather than thrown.
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' 圧縮されたアーカイブを解凍する
    ''' </summary>
    ''' <param name="pArchiveFullName">アーカイブ名称</param>
    ''' <param name="DestinationDirectory">解凍先フルパス</param>
    ''' <param name="OverWriteMethod">絞りたたみコピー方法</param>
    ''' <returns></returns>
    ''' <remarks>廃止予定</remarks>
    Public Function UnZipToFile(ByVal pArchiveFullName As String, _
                                ByVal DestinationDirectory As String, _
                                Optional OverWriteMethod As OverWrite = OverWrite.IfNewer) As Boolean
        ' Forwards to UnZipToDirectory with the same arguments and returns its result.
        Return UnZipToDirectory(pArchiveFullName, DestinationDirectory, OverWriteMethod)
    End Function
    ''' <summary>
    ''' 圧縮されたアーカイブをバイナリで与えられた時に解凍して保存する
    ''' </summary>
    ''' <param name="fileStream">バイナリデータ</param>
    ''' <param name="DestinationDirectory">解凍先フルパス</param>
    ''' <param name="OverWriteMethod">絞りたたみコピー方法</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UnZipToFile(ByVal fileStream As Stream, _
                                ByVal DestinationDirectory As String, _
                                Optional OverWriteMethod As OverWrite = OverWrite.IfNewer) As Boolean
        ' This overload has no Try, so a stream that is not a valid zip throws to the caller;
        ' disposing the archive also closes the caller's stream, since it is opened without
        ' leaveOpen.
        Using Z As New ZipArchive(fileStream)
            For Each ZipFileEntry As ZipArchiveEntry In Z.Entries
                Dim ret = UnZipToFile(ZipFileEntry, DestinationDirectory, OverWriteMethod)
            Next
        End Using
        ' The result is True whatever the per-entry results were.
        Return True
    End Function

    ''' <summary>
    ''' 圧縮されたアーカイブを解凍し返す
    ''' </summary>
    ''' <param name="fileStream">圧縮されたバイナリデータ</param>
    ''' <param name="unzipBytes">解凍データ</param>
    ''' <param name="OverWriteMethod">絞りたたみコピー方法</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function UnZipToFile(ByVal fileStream As Stream, _
                                ByRef unzipBytes As Byte()(), _
                                Optional OverWriteMethod As OverWrite = OverWrite.IfNewer) As Boolean
        ' The list follows the order of the entries and keeps no names, so callers can match bytes
        ' to entries only by position.
        Dim dataList As New List(Of Byte())

        Try
            Using Z As New ZipArchive(fileStream)
                For Each ZipFileEntry As ZipArchiveEntry In Z.Entries

                    Using ss As Stream = ZipFileEntry.Open
                        Using sm As New MemoryStream
                            ss.CopyTo(sm)
                            dataList.Add(sm.ToArray)
                        End Using
                    End Using
                Next
            End Using
            ' unzipBytes is assigned only when every entry was read; after an exception it keeps
            ' whatever the caller passed in.
            unzipBytes = dataList.ToArray

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 既存アーカイブを解凍してみる
    ''' </summary>
    ''' <param name="pArchiveFullName">アーカイブ名称</param>
    ''' <returns>ZipArchiveEntry一覧</returns>
    ''' <remarks></remarks>
    Public Function GetZipEntries(ByVal pArchiveFullName As String) _
        As ReadOnlyCollection(Of ZipArchiveEntry)
        ' The archive is read into memory and left open so the returned entries stay usable.
        Dim ar As New ZipArchive(New MemoryStream(File.ReadAllBytes(pArchiveFullName)), ZipArchiveMode.Read)
        Return ar.Entries

    End Function
    ''' <summary>
    ''' 既存アーカイブを解凍してみる
    ''' </summary>
    ''' <param name="fileStream">格納データ</param>
    ''' <returns>ZipArchiveEntry一覧</returns>
    ''' <remarks></remarks>
    Public Function GetZipEntries(ByVal fileStream As Stream) _
       As ReadOnlyCollection(Of ZipArchiveEntry)
        Using ar As New ZipArchive(fileStream)
            Return ar.Entries
        End Using

    End Function

    ''' <summary>
    ''' アーカイブ拡張
    ''' </summary>
    ''' <param name="pArchiveFullName">アーカイブパス</param>
    ''' <param name="FileList">追加するアーカイブリスト</param>
    ''' <param name="action">対象ファイル検出時動作</param>
    ''' <param name="OverWriteMethod">絞りたたみコピー方法</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Public Function AddToArchive(ByVal pArchiveFullName As String, _
                                 ByVal FileList As List(Of String), _
                                 Optional ByVal action As ArchiveAction = Archive.ArchiveAction.Replace, _
                                  Optional ByVal OverWriteMethod As OverWrite = OverWrite.IfNewer, _
                                    Optional CompressLevel As CompressionLevel = CompressionLevel.Optimal) As Boolean
        ' This must run before CreateToArchive because it may delete the old archive or throw;
        ' with the Error action and an existing archive, the exception reaches the caller, since
        ' nothing on this path catches it.
        Dim zipMode As ZipArchiveMode = GetZipArchiveMode(pArchiveFullName, action)
        Return CreateToArchive(pArchiveFullName, FileList, zipMode, OverWriteMethod, CompressLevel)

    End Function

    ''' <summary>
    ''' フォルダをすべてアーカイブする
    ''' </summary>
    ''' <param name="pArchiveFullName">アーカイブ名称</param>
    ''' <param name="srcDirectoryFullName">対象フォルダ</param>
    ''' <param name="compressLevel">圧縮レベル</param>
    ''' <param name="includeTopDirectory">ファイル内トップディレクトリを含む</param>
    ''' <returns>True:成功 False:エラー</returns>
    ''' <remarks></remarks>
    Public Function AddToArchive(ByVal pArchiveFullName As String, _
                                  ByVal srcDirectoryFullName As String, _
                                  Optional ByVal CompressLevel As CompressionLevel = CompressionLevel.Fastest, _
                                    Optional ByVal includeTopDirectory As Boolean = True) As Boolean
        Try
            ' CreateFromDirectory fails when the zip path already exists, which makes this
            ' overload return False rather than overwrite; with includeTopDirectory set, each
            ' entry is prefixed with the folder's own name.
            System.IO.Compression.ZipFile.CreateFromDirectory( _
                                    srcDirectoryFullName, _
                                    pArchiveFullName, _
                                    CompressLevel, _
                                        includeTopDirectory)

        Catch ex As Exception
            Return False

        End Try

        Return True
    End Function

    ''' <summary>
    ''' 拡張子を含まない物をファイル名称とし返す
    ''' </summary>
    ''' <param name="pcOnlyFileName">ディレクトリを除いたファイル名</param>
    ''' <returns>拡張子を含まない物</returns>
    ''' <remarks></remarks>
    Public Shared Function FileNameWithoutExten(ByVal pcOnlyFileName As String) As String
        ' Cuts at the first dot, so "a.b.xml" gives "a"; a name with no dot is returned as it is.
        If pcOnlyFileName.IndexOf(".") < 0 Then Return pcOnlyFileName
        Return pcOnlyFileName.Substring _
            (0, pcOnlyFileName.IndexOf("."))
    End Function

    ' ##########################################################################################################################
    ' Private Methods 
    ' ##########################################################################################################################

    ''' <summary>
    ''' 引数のフルパスのディレクトリが存在するか
    ''' </summary>
    ''' <param name="DirectoryFullPath">フルパスのディレクトリ</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Private Function ExistFileDirectory(ByVal DirectoryFullPath As String) As Boolean
        If Not Directory.Exists(DirectoryFullPath) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' 引数のフルパスを含むファイルとフォルダのそれぞれの有無を確認する
    ''' </summary>
    ''' <param name="DestinationFileFullPath">ファイルのフルパス</param>
    ''' <param name="DirectoryFullPath">ファイルを含むフォルダのフルパス</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Private Function ExistFileDirectory(ByVal DestinationFileFullPath As String, _
                                        ByVal DirectoryFullPath As String) As Boolean
        ' Callers pass the archive path as the file, so both the archive and the target folder
        ' must exist.
        If Not File.Exists(DestinationFileFullPath) Then
            Return False
        End If
        If Not ExistFileDirectory(DirectoryFullPath) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 圧縮アーカイブにファイルを追加する手段を返す
    ''' </summary>
    ''' <param name="pArchiveFullName">アーカイブに追加するパス</param>
    ''' <param name="action">実行するアクション</param>
    ''' <returns>圧縮アーカイブの実行モード</returns>
    ''' <remarks></remarks>
    Private Function GetZipArchiveMode(ByVal pArchiveFullName As String, _
                                       ByVal action As ArchiveAction) As ZipArchiveMode
        ' Create is used whenever the archive is missing, whatever the action, and also after
        ' Replace has deleted it.
        Dim rMod As ZipArchiveMode = ZipArchiveMode.Create

        Dim ExistFile As Boolean = File.Exists(pArchiveFullName)

        Select Case action
            ' For an existing archive, Merge opens it in Update mode so that entries can be added
            ' or removed in place.
            Case ArchiveAction.Merge
                If ExistFile = True Then
                    rMod = ZipArchiveMode.Update
                End If

            Case ArchiveAction.Replace
                If ExistFile = True Then
                    ' Deleting first is what makes Create mode usable here, because ZipFile.Open
                    ' in Create mode fails on a file that already exists.
                    File.Delete(pArchiveFullName)
                End If

            Case ArchiveAction.Error
                ' This throws only when the archive already exists.
                If ExistFile = True Then
                    Throw New System.Exception("既存ファイルがあり、[Re:格納]が選択されました。")
                End If

            Case ArchiveAction.Ignore
                If ExistFile = True Then
                    ' Read acts only as a signal: CreateToArchive sees it and returns True without
                    ' opening the file.
                    rMod = ZipArchiveMode.Read
                End If

        End Select
        Return rMod

    End Function

    ''' <summary>
    ''' In Create mode every listed file is added without conditions; in Update mode each file is
    ''' compared with an existing entry of the same bare name, and OverWriteMethod decides what
    ''' happens.
    ''' </summary>
    Private Function CreateToArchive(ByVal pArchiveFullName As String, _
                             ByVal FileList As List(Of String), _
                             ByVal zipMode As ZipArchiveMode, _
                             ByVal OverWriteMethod As OverWrite, _
                             ByVal compress As CompressionLevel) As Boolean

        ' Read mode means the existing archive is left untouched.
        If zipMode = ZipArchiveMode.Read Then Return True
        Using ar As ZipArchive = ZipFile.Open(pArchiveFullName, zipMode)
            If zipMode = ZipArchiveMode.Create Then
                ' A fresh archive has no entries to compare against, so OverWriteMethod is not
                ' consulted here, and folder parts are dropped from the entry names.
                For Each fName In FileList

                    ' アーカイブにファイルを追加
                    ar.CreateEntryFromFile( _
                        fName, _
                        Path.GetFileName(fName), _
                        compress)
                Next

                Return True
            End If

            '------------------------------------------------------------------------------------

            'アーカイブに格納済みのファイルリストを取得する

            For Each fName In FileList
                ' The match uses the entry's Name, its last path segment, so an entry "sub/a.txt"
                ' also matches a source "a.txt"; FirstOrDefault takes only the first match.
                Dim exFile = _
                    From ArchiveFile In ar.Entries _
                    Where ArchiveFile.Name = Path.GetFileName(fName)

                Dim AFile As ZipArchiveEntry = _
                        (From c In exFile).FirstOrDefault

                Select Case OverWriteMethod
                    Case OverWrite.Always
                        ' Always replaces by deleting and re-adding, which moves the new entry to
                        ' the end of the archive.
                        If AFile IsNot Nothing Then AFile.Delete()
                        ar.CreateEntryFromFile(fName, Path.GetFileName(fName), compress)
                    Case OverWrite.IfNewer
                        If AFile IsNot Nothing Then
                            ' For example, an entry dated 10:00 and a file written at 10:05 means
                            ' the entry is replaced, while a file written at 09:00 leaves the
                            ' entry as it is.
                            If AFile.LastWriteTime < File.GetLastWriteTime(fName) Then
                                AFile.Delete()
                                ar.CreateEntryFromFile( _
                                    fName, _
                                    Path.GetFileName(fName), _
                                    compress)
                            End If
                        Else
                            ' アーカイブにファイルを追加
                            ar.CreateEntryFromFile( _
                                fName, _
                                Path.GetFileName(fName), _
                                compress)
                        End If

                    Case OverWrite.Never
                        ' Never adds only names that are not already present and leaves existing
                        ' entries untouched.
                        If AFile Is Nothing Then
                            ar.CreateEntryFromFile( _
                                   fName, _
                                   Path.GetFileName(fName), _
                                   compress)
                        End If
                End Select
            Next
        End Using

        ' Update-mode changes are written to disk when the Using block disposes the archive,
        ' before this return runs.
        Return True
    End Function
End Class
End Namespace
