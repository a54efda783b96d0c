' Exports a journal-voucher file by uploading it over FTP and then registering it with a stored
' procedure. exportJV looks up the selected firm's FTP server, user, password and port in OEMETL
' and passes them, with the local path held in clocalfilepath, to JVFtp_Transfer. JVFtp_Transfer
' either hands the upload to gc_class.FTP_Transfer or sends it itself through FtpWebRequest, using
' a URL built by GetProperFtpHostName. On a successful upload, exportJV calls an inbound or
' outbound procedure, shows its reply and sets boolJVinccm. Option Compare Text makes the "LIVE"
' and export-type comparisons case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Net
Imports DevExpress.XtraEditors

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    Dim clibraryuser As String
    Dim clocalfilepath As String

    ''' <summary>
    ''' Offers a save dialog that suggests filename plus ".xlsx" and returns the chosen path, or
    ''' Nothing when the user cancels.
    ''' </summary>
    Private Function OpenFileDialog(filename As String) As String
        OpenFileDialog = Nothing

        Using saveDialog As New SaveFileDialog
        saveDialog.Filter = "Xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        saveDialog.FileName = filename & ".xlsx"

        If saveDialog.ShowDialog() = DialogResult.OK Then
            Return saveDialog.FileName
        Else
            Exit Function
        End If
        End Using


    End Function

    ''' <summary>
    ''' Writes ctext to cfile, replacing any existing content, and returns True on success. On any
    ''' exception it logs the error against this form and returns False.
    ''' </summary>
    Private Function WriteStringToFile(ByVal cfile As String, ByVal ctext As String)
        Dim creturn As Integer = 0
        Try
            Dim writer As StreamWriter
            writer = New StreamWriter(cfile)
            Using writer
                writer.Write(ctext)
                creturn = 1
            End Using
        Catch ex As Exception
            Call gf_UpdateErrorList(ex, Me)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the whole file has been written to the FTP request stream. Every
    ''' failure is logged rather than thrown.
    ''' </summary>
    Public Function JVFtp_Transfer(ByVal pfilepath As String, ByVal pftpHostName As String, ByVal pftpUserName As String, ByVal pftpPwd As String, ByVal pftpPortNo As Integer) As Boolean
        Dim finfo As FileInfo = New FileInfo(pfilepath)
        Dim boolFTP As Boolean

        ' A connection name starting with LIVE, in any case, delegates the upload to gc_class. Any
        ' other name uploads directly through FtpWebRequest.
        If Trim(gc_class.Connect).Substring(0, 4) = "LIVE" Then

            boolFTP = gc_class.FTP_Transfer(pfilepath, Trim(finfo.Name), CInt(Val(pftpPortNo)), pftpHostName, pftpUserName, pftpPwd, "", Nothing)

        Else
            Dim strRemoteFile As String = String.Format("{0}{1}", GetProperFtpHostName(pftpHostName, pftpPortNo), finfo.Name)

            Try

                Dim ftpRequest As FtpWebRequest = DirectCast(WebRequest.Create(strRemoteFile), FtpWebRequest)

                ftpRequest.Credentials = New System.Net.NetworkCredential(pftpUserName, pftpPwd)
                ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
                ftpRequest.UsePassive = True
                ' Setting KeepAlive to False closes the control connection after this single
                ' upload instead of keeping it for reuse.
                ftpRequest.KeepAlive = False

                ' The whole file is read into memory and written to the stream in one call.
                Dim fs As Byte() = File.ReadAllBytes(pfilepath)

                Using strfs As Stream = ftpRequest.GetRequestStream()
                    strfs.Write(fs, 0, fs.Length)
                End Using

                boolFTP = True
            Catch ex As WebException When TryCast(ex.Response, FtpWebResponse) Is Nothing
                Call gf_UpdateErrorList(ex, Nothing)
                boolFTP = False

            Catch ex As WebException

                Dim statusCode As FtpStatusCode = TryCast(ex.Response, FtpWebResponse).StatusCode
                Dim statusDescription As String = TryCast(ex.Response, FtpWebResponse).StatusDescription.ToString()

                ' Throwing and immediately catching a new exception makes the logged error carry
                ' the server's status text, with the original exception kept as its inner
                ' exception.
                Try
                    Throw New Exception(statusDescription, ex)
                Catch ex1 As Exception
                    Call gf_UpdateErrorList(ex1, Nothing)
                End Try


                boolFTP = False

            Catch ex As Exception
                Call gf_UpdateErrorList(ex, Nothing)

                boolFTP = False

            End Try

        End If

        Return boolFTP

    End Function


    Public Function GetProperFtpHostName(ByVal pcftpHostName As String, Optional ByVal pcftpPortNo As Integer = -1) As String
        Dim cFtpHostName As String = String.Empty
        Dim cFtpUrl As String = String.Empty

        If pcftpHostName.LastIndexOf("/") = pcftpHostName.Length - 1 Then
            cFtpHostName = pcftpHostName.Substring(0, pcftpHostName.Length - 1)
        Else
            cFtpHostName = pcftpHostName
        End If

        If pcftpHostName.ToUpper().Contains("FTP://") Then
            cFtpHostName = String.Format("{0}", cFtpHostName)
        Else
            cFtpHostName = String.Format("{0}{1}", "ftp://", cFtpHostName)
        End If

        If pcftpPortNo <> -1 Then
            cFtpHostName = cFtpHostName & ":" & pcftpPortNo & "/"
        Else
            cFtpHostName = cFtpHostName & "/"
        End If

        Return cFtpHostName

    End Function

    Private Sub exportJV()

        Dim stringbuilderSB As New Text.StringBuilder
        Dim cstring As String = String.Empty

        Dim ArrayListSPparam As New ArrayList
        Dim ArrayListSPValue As New ArrayList
        Try

            Dim cQueriesAccountDetails As String

            Dim cOEMKEY As String = String.Empty
            Dim cOEMNAME As String = String.Empty

            If Not leFirm.Text.Trim = "" Then
                cOEMKEY = leFirm.GetColumnValue("OEMKEY").ToString.Trim
                cOEMNAME = gc_class.CcyCode
            Else
                cOEMKEY = CType(leFirm.EditValue, System.String)
                cOEMNAME = gc_class.CcyCode
            End If

            ' Single quotes in the key are doubled so they stay inside the SQL string literal.
            cQueriesAccountDetails = "SELECT  CCMSERVER, CCMUSERNAME, CCMPWD, CCMPORT FROM SYSADM1.OEMETL WHERE OEMKEY = '" & Replace(CStr(leFirm.EditValue), "'", "''") & "'"

            Dim DTAccDetails As DataTable = gc_class.GetSQLDataTable(cQueriesAccountDetails, gc_class.CnStr)

            ' When no OEMETL row exists, nothing is uploaded, no message is shown and boolJVinccm
            ' keeps its previous value.
            If DTAccDetails.Rows.Count > 0 Then

                ' Columns are read by position in the order server, user name, password, port. A
                ' port that is not numeric makes CType throw, and the outer catch logs it.
                Dim boolMath = JVFtp_Transfer(clocalfilepath, DTAccDetails.Rows(0).Item(0).ToString().Trim(), DTAccDetails.Rows(0).Item(1).ToString.Trim(), DTAccDetails.Rows(0).Item(2).ToString.Trim(), CType(DTAccDetails.Rows(0).Item(3).ToString.Trim(), Integer))

                If Not boolMath Then
                    XtraMessageBox.Show("File upload failed.", "User Access to" + Me.Text, MessageBoxButtons.OK)
                    boolJVinccm = False
                    Exit Sub
                End If

                ' The three inbound types send one extra parameter, Inbound_Flag, and call
                ' SPJV_FILE_PATH. Every other type calls SPJV_FILE_PATH_OUTBOUND.
                If cmbJVexporttype.Text = "Inbound" Or cmbJVexporttype.Text = "Inbound With Receipt" Or cmbJVexporttype.Text = "PPV" Then

                    Dim J As Integer = ArrayListSPparam.Add("Entity_Type")
                    Dim j1 As Integer = ArrayListSPparam.Add("ENTSYSTEM" & leFirm.EditValue.Trim)
                    Dim j2 As Integer = ArrayListSPparam.Add("OEM_NAME" & gc_class.CcyCode.Trim)
                    ArrayListSPparam.Add("Doc_Type" & clibraryuser.Trim)
                    Dim j4 As Integer = ArrayListSPparam.Add("JV_No" & clocalfilepath.Trim)
                    Dim j5 As Integer = ArrayListSPparam.Add("Cdcno")
                    Dim j6 As Integer = ArrayListSPparam.Add("Inbound_Flag" & 0)

                    cstring = CStr(RunSPParamAndReturnValueMN("SPJV_FILE_PATH", ArrayListSPparam, gc_class.SPEReturnErrorMessagemN, gc_class.SPEAddSqlparameterDB, gc_class.ls_ConnectionString(0), 1))

                    ' The reply is read as a status prefix followed by a message. "0," means
                    ' success, so "0,Saved" shows "Saved" and sets boolJVinccm to True. Any other
                    ' prefix shows the message from the third character onward and sets it to
                    ' False.
                    If cstring.Substring(0, 2) <> "0," Then
                        Dim result = XtraMessageBox.Show(cstring.Substring(2), "User Access to" + Me.Text, MessageBoxButtons.OK)
                        boolJVinccm = False
                        Exit Sub
                    Else
                        Dim result = XtraMessageBox.Show(cstring.Substring(2), "User Access to" + Me.Text, MessageBoxButtons.OK)
                        boolJVinccm = True
                    End If

                Else

                    Dim J As Integer = ArrayListSPparam.Add("Entity_Type")
                    ArrayListSPparam.Add("ENTSYSTEM" & leFirm.EditValue.Trim)
                    ArrayListSPparam.Add("OEM_NAME" & gc_class.CcyCode.Trim)
                    ArrayListSPparam.Add("Doc_Type" & clibraryuser.Trim)
                    ArrayListSPparam.Add("JV_No" & clocalfilepath.Trim)
                    Dim j5 As Integer = ArrayListSPparam.Add("Cdcno")

                    cstring = CStr(RunSPParamAndReturnValueMN("SPJV_FILE_PATH_OUTBOUND", ArrayListSPparam, gc_class.SPEReturnErrorMessagemN, gc_class.SPEAddSqlparameterDB, gc_class.ls_ConnectionString(0), 1))

                    If cstring.Substring(0, 2) <> "0," Then
                        XtraMessageBox.Show(cstring.Substring(2), "User Access to" + Me.Text, MessageBoxButtons.OK)
                        boolJVinccm = False
                        Exit Sub
                    Else
                        XtraMessageBox.Show(cstring.Substring(2), "User Access to" + Me.Text, MessageBoxButtons.OK)
                        boolJVinccm = True
                    End If

                End If

            End If

            ' This line is reached only when no branch exits early.
            ArrayListSPparam.Clear()

        Catch ex As Exception
            Call gf_UpdateErrorList(ex, Me)
        End Try

    End Sub

End Class
