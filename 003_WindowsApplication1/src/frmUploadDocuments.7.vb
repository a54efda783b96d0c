' Opens the document attached to a grid row when the row is double-clicked. The file name comes
' from the row's document id and extension. The bytes come from the row's DocFile column when
' glParSU_CCM is "0", and otherwise from an FTP download; either way they are written to the
' UploadDocuments folder under gs_FullPath_Upload. Picture files are shown in frmVSign as a
' signature image instead. ZIP files are extracted into a folder of the same name, and the PDF
' found becomes cDocFilePath, which is opened by starting a process or, failing that, in
' FrmViewPDF.
Option Compare Text

Imports CCMService

Imports System.Net
Imports System
Imports System.IO
Imports CCMService.Entity.Archive
Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Path of the document chosen to open. It is kept in a field, so a ZIP that extracts no files
    ''' leaves it holding the path from the previous double-click.
    ''' </summary>
    Private cDocFilePath As String

    Private Sub grVwClientList_DoubleClick(sender As Object, e As System.EventArgs) Handles grVwClientList.DoubleClick
        Dim oArch As New CCMService.Entity.Archive
        Dim Sumber As String = ""
        ' A 2048-byte block reused as the FTP copy buffer; in the database branch it is replaced
        ' by the row's full DocFile bytes.
        Dim buffer As Byte() = New Byte(2047) {}

        Try
            Dim SourceFile As String = btnLoadDoc.Text
            If glParSU_CCM = "0" Then
                ' With a null DocFile, Sumber stays empty, so none of the later extension checks
                ' match and the handler does nothing.
                If Not IsDBNull(grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "DocFile")) Then
                    buffer = CType(grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "DocFile"), System.Byte())
                    ' For example, id 123 and ExtName zip give "123.zip".
                    Sumber = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "IDDocumentFileMv").ToString & "." & grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "ExtName").ToString

                    ' A substring test that only counts matches after the first character, so the
                    ' extension may appear anywhere in the name, not only at its end.
                    If (UCase(Sumber).IndexOf(".ZIP") > 0 Or UCase(Sumber).IndexOf(".PDF") > 0) Then
                        ' The old copy is deleted first so that OpenOrCreate cannot leave stale
                        ' trailing bytes from a longer earlier file.
                        If System.IO.File.Exists(gs_FullPath_Upload & "\UploadDocuments\" + Sumber) = True Then
                            System.IO.File.Delete(gs_FullPath_Upload & "\UploadDocuments\" + Sumber)
                        End If

                        Dim FsTemp As New FileStream(gs_FullPath_Upload & "\UploadDocuments\" + Sumber, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                        FsTemp.Write(buffer, 0, buffer.Length)
                        FsTemp.Close()
                        FsTemp = Nothing
                    Else 'File Pic
                        ' Pictures are shown from memory only; nothing is written to disk for
                        ' them.
                        buffer = CType(grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "DocFile"), System.Byte())
                        Dim mstream As New System.IO.MemoryStream(buffer)
                        With frmVSign
                            .PictureEdit1.Image = Image.FromStream(mstream)
                            .Text = "Signature"
                            .boolsignature = True
                            .Show()
                        End With
                    End If
                End If
            Else
                Sumber = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "IDDocumentFileMv").ToString & "." & grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "ExtName").ToString

                'Buat connection dan  Jika Ada Downloadkan File dari Server
                'Original Location
                Dim request As FtpWebRequest = CType(WebRequest.Create(gs_FullPath_Wui2 + "/DocumentHRD/" + Sumber), FtpWebRequest)

                ' The FTP user name and password come from global settings.
                request.Credentials = New NetworkCredential(gs_FptUserName, gs_FptPwd)
                request.Method = WebRequestMethods.Ftp.DownloadFile
                ' KeepAlive False together with a connection limit of one closes the connection
                ' after this single download instead of pooling it.
                request.KeepAlive = False
                request.ServicePoint.ConnectionLimit = 1

                Dim response As FtpWebResponse = CType(request.GetResponse, FtpWebResponse)
                Dim FtpFstream As Stream = response.GetResponseStream
                ' The Finally closes the FTP stream and response even when writing to disk fails.
                Try
                If UCase(Sumber).IndexOf(".ZIP") > 0 Or UCase(Sumber).IndexOf(".PDF") > 0 Then
                    Dim Fsstream As New FileStream(gs_FullPath_Upload & "\UploadDocuments\" + Sumber, FileMode.Create, FileAccess.ReadWrite)
                    Try
                    Dim readCount As Integer = 0
                    Do
                        ' Read returns 0 at the end of the stream, which ends the loop; the final
                        ' zero-length write has no effect.
                        readCount = FtpFstream.Read(buffer, 0, buffer.Length)
                        Fsstream.Write(buffer, 0, readCount)
                    Loop While readCount <> 0
                    Finally
                    Fsstream.Close()
                    End Try
                Else 'File Picture
                    ' For pictures the FTP response is opened but never read; the image comes from
                    ' the row's DocFile column, as in the local branch.
                    buffer = CType(grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "DocFile"), System.Byte())
                    Dim mstream As New System.IO.MemoryStream(buffer)
                    With frmVSign
                        .PictureEdit1.Image = Image.FromStream(mstream)
                        .Text = "Signature"
                        .boolsignature = True
                        .Show()
                    End With
                End If
                Finally
                FtpFstream.Close()
                response.Close()
                End Try
            End If

            gcDocFileName = Sumber

            If (UCase(Sumber).IndexOf(".ZIP") > 0 Or UCase(Sumber).IndexOf(".PDF") > 0) Then
                'UnZip File Name 
                Dim vFile As System.IO.FileInfo
                If UCase(Sumber).IndexOf(".ZIP") > 0 Then
                    ' Replace with count -1 and text comparison strips every ".zip" regardless of
                    ' case, so "123.ZIP" extracts to folder "123". The old folder is deleted
                    ' recursively so earlier extractions never mix with the new one.
                    If Directory.Exists(gs_FullPath_Upload & "\UploadDocuments\" + Replace(Sumber, ".zip", "", 1, -1, CompareMethod.Text)) = True Then
                        Directory.Delete(gs_FullPath_Upload & "\UploadDocuments\" + Replace(Sumber, ".zip", "", 1, -1, CompareMethod.Text), True)
                    End If
                    'Jika Directory Tidak Ada
                    If Not Directory.Exists(gs_FullPath_Upload & "\UploadDocuments\" + Replace(Sumber, ".zip", "", 1, -1, CompareMethod.Text)) = True Then
                        Dim vDirInfo As IO.DirectoryInfo = Directory.CreateDirectory(gs_FullPath_Upload & "\UploadDocuments\" + Replace(Sumber, ".zip", "", 1, -1, CompareMethod.Text))
                        Dim vRes As Boolean = oArch.UnZipToDirectory(gs_FullPath_Upload & "\UploadDocuments\" + Sumber, gs_FullPath_Upload & "\UploadDocuments\" + Replace(Sumber, ".zip", "", 1, -1, CompareMethod.Text), Entity.Archive.OverWrite.Always)
                    End If
                    Dim AllFiles As New DirectoryInfo(gs_FullPath_Upload & "\UploadDocuments\" + Replace(Sumber, ".zip", "", 1, -1, CompareMethod.Text))
                    ' Lists files in all subfolders of the extraction folder.
                    Dim vFileInfo() As FileInfo = AllFiles.GetFiles("*.*", SearchOption.AllDirectories)
                    'Search For File 
                    For Each vFile In vFileInfo
                        cDocFilePath = vFile.FullName
                        ' Stops at the first PDF. If there is none, cDocFilePath ends as the last
                        ' file listed, which fails the PDF check below, so nothing opens.
                        If UCase(cDocFilePath).IndexOf(".PDF") > 0 Then Exit For
                    Next
                Else
                    cDocFilePath = gs_FullPath_Upload & "\UploadDocuments\" + Sumber
                End If
                Dim vTmp As String = "[Info]"
                Dim MystrMsg As String = String.Format("{0}" & vbCrLf & "{1}", vTmp, cDocFilePath)

                ' In the FTP branch the buffer keeps its 2048-byte length, so this test only
                ' filters out empty DocFile data from the database branch.
                If buffer.Length > 0 Then
                    If UCase(cDocFilePath).IndexOf(".PDF") > 0 Then
                        If My.Computer.FileSystem.FileExists(cDocFilePath) Then
                            ' Two attempts to start an external process come first; the file's
                            ' bytes are loaded into FrmViewPDF only if both throw.
                            Try
                                'Try Process
                                Dim myProcess As Process = Process.Start(MystrMsg(0), MystrMsg(1))
                            Catch ex As Exception
                                Try
                                    vTmp = "[File Dokument]"
                                    Dim MystrMsg1 As String = String.Format("{0}" & vbCrLf & "{1}", vTmp, cDocFilePath)
                                    Dim myProcess As Process = Process.Start(MystrMsg1(0), MystrMsg1(1))
                                Catch ex1 As Exception
                                    'Show the Pdf
                                    Dim mstream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(cDocFilePath))
                                    With FrmViewPDF
                                        .PdfViewer1.LoadDocument(mstream)
                                        .Show()
                                    End With
                                End Try
                            End Try
                        Else
                            ' Reached when the chosen path is not on disk, for example after an
                            ' extraction that produced nothing there.
                            Dim vTmp1 As MsgBoxResult = MsgBox("File No Found.", 0 + 0, Nothing)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure in the handler ends here, including FTP errors and image bytes that
            ' cannot be read.
            HandleException(ex, Me)
        End Try

    End Sub

End Class
