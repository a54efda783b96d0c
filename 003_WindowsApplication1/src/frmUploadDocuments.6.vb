' Uploads a client document file to remote storage and then records it through a tagged request
' list passed to WriteOptimus. SaveUploadedDocument validates the form, sends the file first, and
' stops if the transfer fails. After the user confirms, it looks up a FileManagementId and builds
' an add or modify request depending on sActionType. It then refreshes the matching grid and
' clears the inputs. Ftp_Transfer_Doc fills any unset host, user, password and port from the
' global FTP settings, and either hands off to the Google Cloud Storage upload or pushes the bytes
' with FtpWebRequest.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports System.IO
Imports System.Net
Imports DevExpress.XtraReports.UI
Imports CCMService.Common
Imports DevExpress.XtraBars

Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Storage path written into DOCSTORAGEPATH in both the add and modify requests.
    ''' </summary>
    Dim sDocPath As String
    ''' <summary>
    ''' "A" selects the add request (UCVS) and the FillGridDetails refresh. Any other value takes
    ''' the modify branch (UCVM). Option Compare Text makes the comparison ignore case, so "a" also
    ''' counts as add.
    ''' </summary>
    Dim sActionType As String
    Dim objcUtility As TORVEDOR.clsUtility

    ''' <summary>
    ''' pDocNumber is a single character, sent unchanged as the DOCNUMBER tag. Each validation
    ''' failure shows a message and returns before any upload happens.
    ''' </summary>
    Private Sub SaveUploadedDocument(ByVal pDocNumber As Char)
        Dim FileManagementID As String
        Dim messagedescn As String
        Dim mserialnumber As String = ""
        Dim merrormessage As String = ""
        Dim dtTemp As DataTable
        Dim strOutput As String
        Dim objStreamWriter As StreamWriter
        Dim docName As String
        Dim pObjReasonForm As Object
        Dim wdDocument As DevExpress.Utils.WaitDialogForm
        Dim keyvalues As String
        Dim arr As ArrayList
        Try
            If Trim(ctxtClientCode.Text) = "" Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please select a Client Code", "LDC BO System" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If leDocId.Text = "" Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please select a Document Type", "LDC BO System" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If btnLoadDoc.Text = "" Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please load the document", "LDC BO System" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If chkCKYCDocument.Checked Then
            End If

            ' The caption of the load button holds the local file path, so the text check above
            ' doubles as the "file chosen" check.
            Dim pOnline As String = btnLoadDoc.Text
            ' With cloud configuration "FG" the file goes through Ftp_Transfer_Doc using the
            ' dedicated FTP host and port. Otherwise SaveImage is called with the general host and
            ' port. The database request is only built if this upload succeeds.
            If (gstrduc_cloud_configuration = "FG") Then
                If (Ftp_Transfer_Doc(pOnline, gstrftphost, Nothing, Nothing, CInt(gstrftpport), "DOCUMENTS") = False) Then
                    Dim dsRes As DialogResult = MessageBox.Show("File did not upload to FTP server")
                    Exit Sub
                End If
            Else
                If SaveImage(pOnline, gstrHostName, Nothing, Nothing, CInt(gstrPort), "DOCUMENTS") = False Then
                    Dim dsRes As DialogResult = MessageBox.Show("File did not upload to FTP server")
                    Exit Sub
                End If
            End If
            ' The file is already on the server by this point. Choosing No or Cancel skips only
            ' the database save.
            Dim yesnocancel As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save ?", "LDC BO System" & Me.Text, MessageBoxButtons.YesNoCancel)

            Select Case yesnocancel
                Case DialogResult.Yes
                    Try
                        wdDocument = New DevExpress.Utils.WaitDialogForm("Please wait!", "Saving data to database...")
                        ' Query code 13 plus the trimmed client code produce SQL whose first row
                        ' and first column give the FileManagementId. An empty result makes
                        ' Rows(0) throw, which lands in the inner Catch.
                        keyvalues = objcUtility.getuploaddocument(sgUserName, 13, "", "", "", "", "", ctxtClientCode.Text.Trim, "", "", "", sgDateFormat)
                        dtTemp = ExecuteQuery(keyvalues, ssqlConnectionString, sgProviderName, sgConnectionParams(0), mserialnumber, sgDateFormat)
                        FileManagementID = dtTemp.Rows(0)(0).ToString
                        arr = New ArrayList()
                        ' Each entry is a tag followed by its value, framed by the BOF and
                        ' PROCEDURE header lines. The procedure ID differs between the add request
                        ' and the modify request.
                        If sActionType = "A" Then
                            With arr
                                .Add("!<BOF PROCID=68702>!")
                                .Add("<PROCEDURE ID=1931907>")
                                .Add("<FileManagementId>" & FileManagementID)
                                .Add("<CLIENTCODE>" & Trim(ctxtClientCode.Text))

                                ' Setting 16 drives both DOCSTORAGEKEY ("FG" gives Y) and, further
                                ' down, whether the POA PAN number is sent ("Y").
                                If garrSystemSettings(16) = "FG" Then
                                    .Add("<DOCSTORAGEKEY>Y")
                                Else
                                    .Add("<DOCSTORAGEKEY>N")
                                End If

                                .Add("<DOCID>" & leDocId.EditValue)
                                ' After an image edit, the add path converts backslashes to
                                ' forward slashes, so C:\docs\a.jpg becomes C:/docs/a.jpg. The
                                ' modify branch always sends the path as is.
                                If mbpicedited Then
                                    .Add("<DOCSTORAGEPATH>" & sDocPath.Replace("\", "/"))
                                Else
                                    .Add("<DOCSTORAGEPATH>" & sDocPath)
                                End If
                                .Add("<EXTENSION>" & gstrDocExtension)
                                .Add("<DOCNUMBER>" & CStr(pDocNumber))
                                .Add("<CKYCDOC>" & IIf(chkCKYCDocument.Checked, "Y", "N"))
                                ' Only the first character of the holder text is used. For
                                ' example, "2 - Joint" gives 2. Val of a non-digit gives 0, and
                                ' empty text makes Substring throw.
                                .Add("<HOLDERNO>" & Val(cboHolderNo.Text.Substring(0, 1)))
                                If garrSystemSettings(16) = "Y" Then
                                    .Add("<POAPANNUMBER>" & lePoaPanNumber.Text.Trim())
                                Else
                                    .Add("<POAPANNUMBER>")
                                End If
                            End With
                            strOutput = WriteOptimus("UCVS", arr, ssqlConnectionString, sgProviderName, sgConnectionParams(0), 1)
                            wdDocument.Dispose()
                        Else '"M"

                            ' Modify requests add DOCSTATUS 0 and the transaction number, and they
                            ' never send POAPANNUMBER.
                            With arr
                                .Add("!<BOF PROCID=68702>!")
                                .Add("<PROCEDURE ID=1931915>")
                                .Add("<FileManagementId>" & FileManagementID)
                                .Add("<CLIENTCODE>" & Trim(ctxtClientCode.Text))


                                If garrSystemSettings(16) = "FG" Then
                                    .Add("<DOCSTORAGEKEY>Y")
                                Else
                                    .Add("<DOCSTORAGEKEY>N")
                                End If
                                .Add("<DOCID>" & leDocId.EditValue)
                                .Add("<DOCSTORAGEPATH>" & sDocPath)
                                .Add("<EXTENSION>" & gstrDocExtension)
                                .Add("<DOCNUMBER>" & CStr(pDocNumber))
                                .Add("<DOCSTATUS>" & 0)
                                .Add("<CKYCDOC>" & IIf(chkCKYCDocument.Checked, "Y", "N"))
                                .Add("<HOLDERNO>" & Val(cboHolderNo.Text.Substring(0, 1)))
                                .Add("<TRANNO>" & ctxtTranNumber.Text)
                            End With
                            strOutput = WriteOptimus("UCVM", arr, ssqlConnectionString, sgProviderName, sgConnectionParams(0), 1)
                            wdDocument.Dispose()
                        End If
                        ' The reply starts with a two-character status. For example, "00Document
                        ' saved" is a success and shows "Document saved". Any other prefix shows
                        ' the rest of the text and leaves the form filled in.
                        If strOutput.Substring(0, 2) <> "00" Then
                            Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strOutput.Substring(2), "LDC BO System" & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strOutput.Substring(2), "LDC BO System" & Me.Text, MessageBoxButtons.OK)
                            If sActionType = "A" Then
                                FillGridDetails()
                            Else
                                FillModifyGridDetails()
                            End If

                            leDocId.EditValue = Nothing
                            btnLoadDoc.Text = ""
                            pcDocument.Text = ""

                            leDocId.EditValue = Nothing
                            btnLoadDoc.Text = ""
                            pcDocument.Text = ""
                            cmdImageEdit.Enabled = False
                        End If
                    Catch ex As Exception
                        ' The wait dialog is still Nothing if the failure happened before it was
                        ' created, hence the check.
                        If wdDocument IsNot Nothing Then wdDocument.Dispose()
                        HandleException(ex, Me)

                    End Try

                    Exit Sub
                Case DialogResult.No
                    Exit Sub
                ' Cancel has no action and ends the method the same way No does.
                Case DialogResult.Cancel
            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only after the whole file has been written to the FTP request stream, or when
    ''' the Google Cloud Storage upload reports success. Exceptions are passed to HandleException
    ''' and give False.
    ''' </summary>
    Public Function Ftp_Transfer_Doc(ByVal pfilepath As String, Optional ByVal pftpHostName As String = Nothing, Optional ByVal pftpUserName As String = Nothing, Optional ByVal pftpPwd As String = Nothing, Optional ByVal pftpPortNo As Integer = -1, Optional ByVal pFtpExtraPath As String = Nothing) As Boolean
        Dim fileInf As System.IO.FileInfo
        Dim sFtp As String
        Dim sFilenm As String = String.Empty
        fileInf = New System.IO.FileInfo(pfilepath)
        Ftp_Transfer_Doc = False
        Dim sftpServerName As String
        If pftpHostName Is Nothing Then
            sftpServerName = gstrftphost
        Else
            sftpServerName = pftpHostName
        End If
        Dim sftpUser As String = String.Empty
        If pftpUserName Is Nothing Then
            sftpUser = gstrftpuser
        Else
            sftpUser = pftpUserName
        End If

        Dim sftp_Pass As String = String.Empty
        If pftpPwd Is Nothing Then
            sftp_Pass = gstrftppwd
        Else
            sftp_Pass = pftpPwd
        End If
        ' An explicit port wins, and -1 means use the global setting. For example, 21 gives "21",
        ' while -1 with gstrftpport "2121" gives 2121 converted to text.
        Dim sftpPortNo As String = IIf(pftpPortNo <> -1, pftpPortNo.ToString(), Val(gstrftpport))
        Dim sSubDirectory As String = String.Empty
        ' Slashes are trimmed from the extra path and from the end of the host so that exactly one
        ' separator joins them. For example, "/DOCUMENTS/" becomes "DOCUMENTS".
        If Not pFtpExtraPath Is Nothing Then
            sSubDirectory = pFtpExtraPath.TrimEnd("/").TrimStart("/")
            sftpServerName = sftpServerName.TrimEnd("/")
        End If

        Try
            ''===================GOOGLE CLOUD==============================
            If Trim(sftpServerName).StartsWith("gs://") Then
                ''============Calling Google Storage Upload Service=============
                Ftp_Transfer_Doc = Gcloud_Upload_Doc(pfilepath, Trim(fileInf.Name), Val(sftpPortNo.Trim()), sftpServerName, sftpUser, sftp_Pass, "N", sSubDirectory)
                Return Ftp_Transfer_Doc
            ElseIf gstrPort.Trim() = "" Or gstrPort = "LOCAL" Then
                If Not pFtpExtraPath Is Nothing Then
                    sFilenm = IIf(sftpServerName.ToUpper().Contains("LOCAL"), String.Format("{0}/{1}/{2}", sftpServerName, sSubDirectory, fileInf.Name), String.Format("{0}/{1}/{2}", sftpServerName, sSubDirectory, fileInf.Name))
                Else
                    sFilenm = IIf(sftpServerName.ToUpper().Contains("LOCAL"), String.Format("{0}/{1}", sftpServerName, fileInf.Name), String.Format("{0}/{1}", sftpServerName, fileInf.Name))
                End If
            Else
                'FTP
                If Not pFtpExtraPath Is Nothing Then
                    sFilenm = IIf(sftpServerName.ToUpper().Contains("LOCAL"), String.Format("{0}:{1}/{2}/{3}", sftpServerName, sftpPortNo, sSubDirectory, fileInf.Name), String.Format("ftp://{0}:{1}/{2}/{3}", sftpServerName, sftpPortNo, sSubDirectory, fileInf.Name))
                Else
                    sFilenm = IIf(sftpServerName.ToUpper().Contains("LOCAL"), String.Format("{0}:{1}/{2}", sftpServerName, sftpPortNo, fileInf.Name), String.Format("ftp://{0}:{1}/{2}", sftpServerName, sftpPortNo, fileInf.Name))
                End If
            End If
            ' Only the target location is logged, not the credentials.
            Logger.WriteLog(LogCategory.Output, "Physical Path of the file from FTP server is " & sFilenm)
            ' The request is cast to FtpWebRequest, which needs an FTP URI. A target without a
            ' scheme in the local branches relies on WebRequest.Create accepting that form.
            Dim request As FtpWebRequest = WebRequest.Create(sFilenm)
            request.Credentials = New NetworkCredential(sftpUser, sftp_Pass)
            request.Method = WebRequestMethods.Ftp.UploadFile
            ' Passive mode lets the client open the data connection itself. With KeepAlive off,
            ' the control connection closes after this single upload.
            request.UsePassive = True
            request.KeepAlive = False

            '/* Copy the contents of the file to the request stream.*/
            Dim fileReader As Byte()
            ' The whole file is read into memory at once before it is sent.
            fileReader = File.ReadAllBytes(pfilepath)
            ' Disposing the request stream completes the upload. Any server error raised there
            ' goes to the Catch and returns False.
            Using writer As Stream = request.GetRequestStream()
                writer.Write(fileReader, 0, fileReader.Length)
            End Using
            Ftp_Transfer_Doc = True
        Catch ex As Exception
            HandleException(ex, Nothing)
            Ftp_Transfer_Doc = False
        End Try

    End Function
End Class
