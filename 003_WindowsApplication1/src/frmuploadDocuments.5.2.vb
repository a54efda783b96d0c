' Uploads scanned client documents to an FTP or SFTP server, and lets the user open, view or
' delete the documents listed in the client grid. Ftp_Transfer_Doc takes its connection settings
' from its arguments or falls back to global settings, builds an ftp URL, or hands the transfer to
' the SFTP helper when the host starts with "sftp". Double-clicking a grid row gets the document
' bytes from the grid row or the FTP server, saves ZIP and PDF files under the local
' DOCUMENT\DOWNLOAD folder, unpacks ZIPs and opens the PDF. Other files are shown as images. The
' Delete key calls one of two stored procedures, chosen by the form's import/export option, and
' then reloads the matching grid. Option Compare Text makes every "=" string test here ignore
' case, so "SFTP" and "sftp" both match.
Option Compare Text

Imports WindowsApplication1.frmpicedit
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports LdSchil
Imports System.IO
Imports System.Math
Imports System.IO.Compression
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Office.Utils
Imports System.IO.StringReader
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports System.Net
Imports System.ComponentModel


''' <summary>
''' Form used for Doc. &amp; Signature upload.
''' </summary>

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when the upload finishes without an exception. Any failure, including a
    ''' host name shorter than four characters (Substring throws), goes through CatchOperations and
    ''' returns False. Nothing-valued arguments, and a port of -1, fall back to the global document
    ''' FTP settings.
    ''' </summary>
    Public Function Ftp_Transfer_Doc(ByVal pfilepath As String,
                                     Optional ByVal pftpHostName As String = Nothing,
                                     Optional ByVal pftpUserName As String = Nothing,
                                     Optional ByVal pftpPwd As String = Nothing,
                                     Optional ByVal pftpPortNo As Integer = -1,
                                     Optional ByVal pFtpExtraPath As String = Nothing) As Boolean
        Dim loFile As New FileInfo(pfilepath)
        Dim lcFtpAddress As String = String.Empty
        Dim llUploadImage As Boolean = False

        Dim lcHostName As String
        Dim lcPortNo As String
        Dim lcUserName As String
        Dim lcPassword As String
        Dim lcFtpPath As String = String.Empty

        If pftpHostName Is Nothing Then
            lcHostName = gcDocHostname
        Else
            lcHostName = pftpHostName
        End If

        lcUserName = String.Empty
        If pftpUserName Is Nothing Then
            lcUserName = gcDocFTPUserID
        Else
            lcUserName = pftpUserName
        End If

        lcPassword = String.Empty
        If pftpPwd Is Nothing Then
            lcPassword = gcDocFTPUserpassword
        Else
            lcPassword = pftpPwd
        End If

        ' An explicit port is used as given. Otherwise the global port string is passed through
        ' Val, so a non-numeric setting becomes 0, and the ftp branch below then leaves the port
        ' out of the URL.
        lcPortNo = IIf(Not pftpPortNo = -1, pftpPortNo.ToString, Val(gcDocFTPportnumber))
        lcFtpPath = String.Empty
        If Not pFtpExtraPath Is Nothing Then
            lcFtpPath = pFtpExtraPath.TrimEnd("/").TrimStart("/")
            lcHostName = lcHostName.TrimEnd("/")
        End If

        Try
            ' Trim runs before Substring, so leading spaces do not hide an "sftp" prefix. The SFTP
            ' helper gets the local path, the bare file name, the numeric port and the trimmed
            ' extra path.
            If Trim(lcHostName).Substring(0, 4) = "sftp" Then

                llUploadImage = CopyFileusingSFTP(pfilepath, Trim(loFile.Name), Val(lcPortNo.Trim), lcHostName, lcUserName, lcPassword, "N", lcFtpPath)
                Return llUploadImage

            Else
                ' The port goes into the URL only when the chosen port is set and not "0".
                ' Otherwise the ftp scheme's default port applies.
                If lcPortNo.Trim = "" Or lcPortNo = "0" Then
                    If Not pFtpExtraPath Is Nothing Then
                        lcFtpAddress = IIf(lcHostName.ToUpper.Contains("FTP:"),
                            String.Format("{0}/{1}/{2}", lcHostName, lcFtpPath, loFile.Name),
                            String.Format("ftp://{0}/{1}/{2}", lcHostName, lcFtpPath, loFile.Name))
                    Else
                        lcFtpAddress = IIf(lcHostName.ToUpper.Contains("FTP:"),
                            String.Format("{0}/{1}", lcHostName, loFile.Name),
                            String.Format("ftp://{0}/{1}", lcHostName, loFile.Name))
                    End If

                Else
                    If Not pFtpExtraPath Is Nothing Then
                        lcFtpAddress = IIf(lcHostName.ToUpper.Contains("FTP:"),
                            String.Format("{0}:{1}/{2}/{3}", lcHostName, lcPortNo, lcFtpPath, loFile.Name),
                            String.Format("ftp://{0}:{1}/{2}/{3}", lcHostName, lcPortNo, lcFtpPath, loFile.Name))
                    Else
                        lcFtpAddress = IIf(lcHostName.ToUpper.Contains("FTP:"),
                            String.Format("{0}:{1}/{2}", lcHostName, lcPortNo, loFile.Name),
                            String.Format("ftp://{0}:{1}/{2}", lcHostName, lcPortNo, loFile.Name))
                    End If
                End If

                Logger.WriteLog(LogCategory.msg, "Ftp_Transfer FtpAddress :- " & lcFtpAddress)

                ' Get the object used to communicate with the server.
                Dim request As FtpWebRequest = WebRequest.Create(lcFtpAddress)
                request.Credentials = New NetworkCredential(lcUserName, lcPassword)
                request.Method = WebRequestMethods.Ftp.UploadFile
                ' The upload uses passive mode, closes the connection afterwards, and reads the
                ' whole local file into memory before writing it to the request stream in one
                ' call.
                request.UsePassive = True
                request.KeepAlive = False
                'Load the file
                Dim fileData As Byte() = File.ReadAllBytes(pfilepath)

                Using strm As Stream = request.GetRequestStream()
                    strm.Write(fileData, 0, fileData.Length)
                End Using

                llUploadImage = True
            End If

        Catch loEx As Exception
            CatchOperations(loEx, Nothing)
            llUploadImage = False
        End Try

        Return llUploadImage

    End Function

    ''' <summary>
    ''' Opens the focused row's document. The local name is client code + "_" + file name, for
    ''' example "C01_scan.pdf". An extension test with IndexOf &gt; 0 accepts ".ZIP" or ".PDF"
    ''' anywhere after the first character. Names without either are decoded as images from the
    ''' row's PSCANNEDDOCUMENT bytes, even in FTP mode.
    ''' </summary>
    Private Sub grVwClientList_DoubleClick(sender As Object, e As EventArgs) Handles grVwClientList.DoubleClick
        Dim loArchive As New CCMService.Entity.Archive
        Dim lczipPasswordd As String = ""
        ' Starts as the 2 KB chunk buffer for the FTP download. In database mode it is replaced by
        ' the row's stored bytes.
        Dim buffer As Byte() = New Byte(2047) {}
        Dim lcFileUrl As String
        Try

            lcFileUrl = (btnLoadDoc).Text
            ' With the flag "N", the document bytes come from the grid. If that cell is DBNull,
            ' the name stays empty, so the ZIP/PDF handling further down is skipped as well.
            If gcDocftpServerFlag = "N" Then
                If Not IsDBNull(grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "PSCANNEDDOCUMENT")) Then
                    buffer = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "PSCANNEDDOCUMENT")
                    lczipPasswordd = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "CCLIENTCODE").trim & "_" & grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "CFILENAME").trim

                    If (UCase(lczipPasswordd).IndexOf(".ZIP") > 0) Or (UCase(lczipPasswordd).IndexOf(".PDF") > 0) Then
                        ' Any earlier download with the same name is deleted first, so the
                        ' OpenOrCreate stream below writes a fresh file of exactly the stored
                        ' length.
                        If File.Exists(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & lczipPasswordd) Then
                            File.Delete(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & lczipPasswordd)
                        End If

                        Dim fs As New FileStream(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & lczipPasswordd, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                        fs.Write(buffer, 0, buffer.Length)
                        fs.Close()
                        fs = Nothing
                    Else
                        buffer = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "PSCANNEDDOCUMENT")
                        Dim ms As New MemoryStream(buffer)
                        With frmVSign
                            .PictureEdit1.Image = System.Drawing.Image.FromStream(ms)
                            .Text = "View Document"
                            .boolsignature = True
                            .Show()
                        End With
                    End If
                End If
            Else
                lczipPasswordd = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "CCLIENTCODE").trim & "_" & grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "CFILENAME").trim
                Dim reqFTP As System.Net.FtpWebRequest

                ' In FTP mode the file is fetched from the DOCUMENT folder under the document
                ' host, using the global FTP credentials and a single non-kept-alive connection.
                reqFTP = System.Net.WebRequest.Create(gcDocHostname + "\DOCUMENT\" & lczipPasswordd)
                reqFTP.Credentials = New System.Net.NetworkCredential(gcDocFTPUserID, gcDocFTPUserpassword)
                reqFTP.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
                reqFTP.KeepAlive = False
                reqFTP.ServicePoint.ConnectionLimit = 1
                Dim response As System.Net.FtpWebResponse = reqFTP.GetResponse()
                Dim responseStream As IO.Stream = response.GetResponseStream
                ' The response stream and response are closed in Finally, even when writing the
                ' local file or decoding the image throws.
                Try
                If (UCase(lczipPasswordd).IndexOf(".ZIP") > 0) Or (UCase(lczipPasswordd).IndexOf(".PDF") > 0) Then
                    Dim fs1 As New FileStream(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & lczipPasswordd, FileMode.Create, FileAccess.ReadWrite)
                    Try

                    Dim actualRead As Integer = 0
                    ' The loop copies 2 KB at a time until Read returns 0. That last pass writes
                    ' zero bytes, so the file ends exactly at the stream's end.
                    Do
                        ' lets read chunks of 2k at a time
                        actualRead = responseStream.Read(buffer, 0, buffer.Length)
                        ' write this chunk into the new file
                        fs1.Write(buffer, 0, actualRead)
                    Loop While actualRead <> 0
                    Finally
                    fs1.Close()
                    End Try
                Else
                    buffer = grVwClientList.GetRowCellValue(grVwClientList.FocusedRowHandle, "PSCANNEDDOCUMENT")
                    Dim ms1 As New MemoryStream(buffer)
                    With frmVSign
                        .PictureEdit1.Image = System.Drawing.Image.FromStream(ms1)
                        .Text = "View Document"
                        .boolsignature = True
                        .Show()
                    End With
                End If
                Finally
                responseStream.Close()
                response.Close()
                End Try
            End If

            ' The chosen name is kept in the global document file name after the document has been
            ' fetched.
            gcDocFileName = lczipPasswordd
            If (UCase(lczipPasswordd).IndexOf(".ZIP") > 0) Or (UCase(lczipPasswordd).IndexOf(".PDF") > 0) Then

                If UCase(lczipPasswordd).IndexOf(".ZIP") > 0 Then
                    ' The extract folder is the zip name without ".zip" in any case. It is
                    ' removed first so files from an earlier extract do not mix with the new ones.
                    If Directory.Exists(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & Replace(lczipPasswordd, ".zip", "", 1, -1, CompareMethod.Text)) Then
                        Directory.Delete(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & Replace(lczipPasswordd, ".zip", "", 1, -1, CompareMethod.Text), True)
                    End If
                    If Not Directory.Exists(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & Replace(lczipPasswordd, ".zip", "", 1, -1, CompareMethod.Text)) Then
                        Directory.CreateDirectory(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & Replace(lczipPasswordd, ".zip", "", 1, -1, CompareMethod.Text))
                        loArchive.UnZipToDirectory(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & lczipPasswordd, gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & Replace(lczipPasswordd, ".zip", "", 1, -1, CompareMethod.Text), CCMService.Entity.Archive.OverWrite.TRUE)
                    End If

                    ' Every file under the extract folder, subfolders included, is enumerated so
                    ' that a PDF nested inside the archive can still be found.
                    Dim di As New IO.DirectoryInfo(gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & Replace(lczipPasswordd, ".zip", "", 1, -1, CompareMethod.Text))
                    ' lcfilepath keeps the first PDF enumerated, else the last file. If the
                    ' folder is empty, lcfilepath keeps whatever value the field held before.
                    Dim aryFi As IO.FileInfo() = di.GetFiles("*.*", SearchOption.AllDirectories)
                    Dim fi As System.IO.FileInfo
                    For Each fi In aryFi
                        lcfilepath = fi.FullName
                        If UCase(lcfilepath).IndexOf(".PDF") > 0 Then Exit For
                    Next

                Else
                    lcfilepath = gcLocalOutPutFolder + "\DOCUMENT\DOWNLOAD\" & lczipPasswordd
                End If

                ' Only PDF paths are opened. An unpacked archive that holds no PDF is left on disk
                ' and nothing is shown.
                If buffer.Length >= 0 Then
                    If UCase(lcfilepath).IndexOf(".PDF") > 0 Then
                        If My.Computer.FileSystem.FileExists(lcfilepath) Then
                            Try
                                ' Two external viewer programs are tried by name in turn. If both
                                ' fail to start, the file bytes are loaded into the in-app PDF
                                ' viewer through a MemoryStream, so that viewer does not keep the
                                ' file open.
                                System.Diagnostics.Process.Start("acrobat", lcfilepath)
                            Catch ex As Exception
                                Try

                                    System.Diagnostics.Process.Start("AcroRd32", lcfilepath)
                                Catch ex1 As Exception

                                    Dim memoryStream1 As System.IO.MemoryStream = New System.IO.MemoryStream(System.IO.File.ReadAllBytes(lcfilepath))
                                    With FrmViewPDF
                                        FrmViewPDF.PdfViewer1.LoadDocument(memoryStream1)
                                        FrmViewPDF.Show()
                                    End With
                                End Try
                            End Try
                        Else
                            MsgBox("File not found.")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' The Delete key removes the focused document after a Yes answer; No and Cancel do nothing.
    ''' The form's option picks the procedure: "Account Opening Document" calls SP_SCANDOCUMENT, and
    ''' any other value calls sp_modifyscandocument. Each path then reloads its own grid.
    ''' </summary>
    Private Sub grVwClientList_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwClientList.KeyDown
        Dim lediadeletedocument As clsValidate
        Dim lcDelete As String
        Dim laClientlist As ArrayList
        Dim lnrowindex As Integer
        Dim lcClientcode As String
        Dim lcDocType As String
        Dim lcReturn As String

        Dim light2 As clsValidate
        Dim lcDelete1 As String
        Dim laClientlist1 As ArrayList
        Dim lnrowindex1 As Integer
        Dim lcClientCode1 As String
        Dim lcDocId1 As String
        Dim lchoder As String
        Dim lcTranNumber As String
        Dim lcReturn1, lcCmclno1, lcCmclno As String
        Try

            If mcImpexpOption = "Account Opening Document" Then
                lediadeletedocument = New clsValidate
                If e.KeyCode = Keys.Delete Then
                    lcDelete = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete this Document", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
                    If lcDelete = vbYes Then

                        lnrowindex = grVwClientList.FocusedRowHandle
                        ' A negative handle (no data row focused) skips the delete, but the grid
                        ' is still reloaded below.
                        If lnrowindex >= 0 Then

                            lcClientcode = grVwClientList.GetRowCellValue(lnrowindex, "CCLIENTCODE").trim
                            lcDocType = grVwClientList.GetRowCellValue(lnrowindex, "NDOCUMENTID").ToString.Trim
                            ' Val turns the holder cell into a number, which is stored back as
                            ' text, so " 2 " is passed as "2".
                            lchoder = Val(grVwClientList.GetRowCellValue(lnrowindex, "NHOLDER").ToString.Trim)


                            ' The common client number is looked up from the client code text box,
                            ' with single quotes doubled for the SQL literal. An empty result
                            ' means the client is unknown and no procedure is called.
                            Dim loresult2 = "select tblclmast.ncommonclientnumber from tblclmast where tblclmast.cclientcode='" + Replace(ctxtClientCode.Text, "'", "''") + "' "
                            lcCmclno1 = lediadeletedocument.GetRecord(loresult2)
                            If (lcCmclno1 <> "") Then
                                laClientlist = New ArrayList
                                With laClientlist
                                    ' Each entry puts a parameter name and its value in one
                                    ' string, separated by ¥ markers. Here the client code sent
                                    ' comes from the grid row, while the lookup above used the
                                    ' text box.
                                    .Add("oresult¥O¥C¥")
                                    .Add("iuact¥I¥C¥D")
                                    .Add("incommonclientnumber¥I¥N¥" + lcCmclno1)
                                    .Add("icclientcode¥I¥C¥" + Trim(lcClientcode))
                                    .Add("icdocfolder¥I¥C¥DOCUMENT")
                                    .Add("indocumentid¥I¥C¥" + lcDocType)
                                    .Add("icfilename¥I¥C¥")
                                    .Add("icthedirectory¥I¥C¥")
                                    .Add("icDocftpServerFlag¥I¥C¥N")
                                    ' The export type is "C" when the CKYC box is ticked, else
                                    ' "N".
                                    .Add("icExportType¥I¥C¥" & IIf(chkCKYCDocument.Checked, "C", "N"))
                                    .Add("inholder¥I¥N¥" + lchoder)
                                    .Add("icPoaPanNumber¥I¥C¥" + "")

                                End With

                                lcReturn = LD_ExecProcedure("ZENSATRO.SP_SCANDOCUMENT", laClientlist, gcUserId, gcUserPass, gcDataString(0), 1)


                                ' A reply starting with "99" counts as success. Either way the
                                ' text after the first two characters is shown. On any other code
                                ' the method exits before the grid is reloaded.
                                If Not lcReturn.Substring(0, 2) = "99" Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                                    Exit Sub
                                Else
                                    DevExpress.XtraEditors.XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                                End If

                            Else
                                DevExpress.XtraEditors.XtraMessageBox.Show("Client Not Found", Me.Text)
                            End If
                        End If
                        FillGridDetails()

                    End If
                End If
            Else
                ' Modification mode sends the text box client code, the form's current file name
                ' and output folder, a transaction number of 0, and the text box transaction
                ' number as the modified one.
                light2 = New clsValidate
                If e.KeyCode = Keys.Delete Then
                    lcDelete1 = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete this Document", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
                    If lcDelete1 = vbYes Then

                        lnrowindex1 = grVwClientList.FocusedRowHandle
                        If lnrowindex1 >= 0 Then

                            lcClientCode1 = grVwClientList.GetRowCellValue(lnrowindex1, "CCLIENTCODE").trim
                            lcDocId1 = grVwClientList.GetRowCellValue(lnrowindex1, "NDOCUMENTID").ToString.Trim
                            lchoder = Val(grVwClientList.GetRowCellValue(lnrowindex1, "NHOLDER").ToString.Trim)
                            lcTranNumber = Val(ctxtTranNumber.Text)

                            Dim loresult1 = "select tblclmast.ncommonclientnumber from tblclmast where tblclmast.cclientcode='" + Replace(ctxtClientCode.Text, "'", "''") + "' "
                            lcCmclno = light2.GetRecord(loresult1)
                            If (lcCmclno <> "") Then
                                laClientlist1 = New ArrayList
                                With laClientlist1
                                    .Add("oresult¥O¥C¥")
                                    .Add("iuact¥I¥C¥D")
                                    .Add("incommonclientnumber¥I¥N¥" + lcCmclno)
                                    .Add("icclientcode¥I¥C¥" + Trim(ctxtClientCode.Text))
                                    .Add("icdocfolder¥I¥C¥DOCUMENT")
                                    .Add("indocumentid¥I¥C¥" + lcDocId1)
                                    .Add("icfilename¥I¥C¥" + mcfilename)
                                    .Add("icthedirectory¥I¥C¥" + gcOutputfolder)
                                    .Add("icDocftpServerFlag¥I¥C¥N")
                                    .Add("inTranNumber¥I¥N¥" & 0)
                                    .Add("icExportType¥I¥C¥" & IIf(chkCKYCDocument.Checked, "C", "N"))

                                    .Add("inholder¥I¥N¥" + lchoder)
                                    .Add("inModTranNo¥I¥N¥" + ctxtTranNumber.Text)
                                End With
                                lcReturn1 = LD_ExecProcedure("ZENSATRO.sp_modifyscandocument", laClientlist1, gcUserId, gcUserPass, gcDataString(0), 1)

                                ' Same reply handling as above: the grid is refreshed only after a
                                ' "99" reply, or when no row or client was found.
                                If Not lcReturn1.Substring(0, 2) = "99" Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show(lcReturn1.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                                    Exit Sub
                                Else
                                    DevExpress.XtraEditors.XtraMessageBox.Show(lcReturn1.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                                End If
                            Else
                                DevExpress.XtraEditors.XtraMessageBox.Show("Client Not Found", Me.Text)
                            End If
                        End If
                        FillModifyGridDetails()

                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The holder number combo can be used only while the CKYC box is ticked; unticking disables it
    ''' again.
    ''' </summary>
    Private Sub chkCKYCDocument_CheckStateChanged(sender As Object, e As EventArgs) Handles chkCKYCDocument.CheckStateChanged
        If chkCKYCDocument.CheckState = CheckState.Checked Then
            cboHolderNo.Enabled = True
        Else
            cboHolderNo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the image editor modally on the loaded file's path. When the shared edited flag is set
    ''' afterwards, the preview panel's viewers are removed and the picture is reloaded from disk.
    ''' The previous image is disposed only after the new one has been assigned, so the control
    ''' never points at a disposed image.
    ''' </summary>
    Private Sub cmdImageEdit_Click(sender As Object, e As EventArgs) Handles cmdImageEdit.Click
        With frmpicedit
            .mcsourcefile = btnLoadDoc.Text
            .ShowDialog(Me)
        End With
        If mbpicedited Then
            loPcLoadDoc.Controls.Remove(loPdfViewerLoadDoc)
            loPcLoadDoc.Controls.Remove(lopicedit)
            Dim loOldImage As System.Drawing.Image = lopicedit.Image
            lopicedit.Image = System.Drawing.Image.FromFile((btnLoadDoc).Text)
            If loOldImage IsNot Nothing Then loOldImage.Dispose()
            loPcLoadDoc.Controls.Add(lopicedit)
        End If
    End Sub

    ''' <summary>
    ''' Image editing is switched on for photograph and signature documents outside modification
    ''' mode. Nothing here switches it off again when a different document type is chosen later.
    ''' </summary>
    Private Sub leDocId_Validating(sender As Object, e As CancelEventArgs) Handles leDocId.Validating
        If Not (mcImpexpOption = "Modification Document") Then
            If (leDocId.Text.ToString.Trim = "Photograph" Or leDocId.Text.ToString.Trim = "PHOTOGRAPH" Or leDocId.Text.ToString.Trim = "Signature") Then
                cmdImageEdit.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The POA PAN number field and its label are shown only when the holder is "4th-POA", and
    ''' hidden for any other choice.
    ''' </summary>
    Private Sub cboHolderNo_Validating(sender As Object, e As CancelEventArgs) Handles cboHolderNo.Validating
        If cboHolderNo.Text.Trim = "4th-POA" Then
            lePoaPanNumber.Visible = True
            lblPoaPanNumber.Visible = True
        Else
            lePoaPanNumber.Visible = False
            lblPoaPanNumber.Visible = False
        End If
    End Sub

End Class
