Option Compare Text

Imports WindowsApplication1
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Net

Namespace Global.A
#If CONFIG <> "Consignacion" Then
Partial Module Module1
    ''' <summary>
    ''' Together with cCONFIG_FTP, this decides whether SendFile uploads through the web service
    ''' instead of FTP.
    ''' </summary>
    Public sFTPTareaProgramada As TareaProgramadaFTP
    Public cFTP_Global As String
    Public cFTP_Usuario_Global As String
    Public cFTP_Pass_Global As String
    ''' <summary>
    ''' Read through Val in SendFile, so non-numeric text gives port 0, which leaves the port out of
    ''' the URL.
    ''' </summary>
    Public cFTPPort_Global As String
    Public cCONFIG_FTP As String
    ''' <summary>
    ''' Applied to the direct FtpWebRequest upload and encoded as 1 or 0 in the web-service URL.
    ''' </summary>
    Public bFTPPassive_Global As Boolean
    Public bFTPKeepAlive_Global As Boolean

    ''' <summary>
    ''' Failures return Nothing, which for a DateTime is its default value, so callers cannot tell a
    ''' failure apart from that date. bSFTP only changes the plain-FTP URL layout.
    ''' </summary>
    Public Function GetLastModifiedDate(filename As String, Optional sFTP As String = Nothing, Optional sUsuario As String = Nothing, Optional sPassword As String = Nothing, Optional iFTPPort As Integer = -1, Optional sRemoteDir As String = Nothing, Optional bSFTP As Boolean = True) As DateTime
        Dim bReturn As Boolean
        Dim oSFTP As Chilkat.SFtp = Nothing

        Dim cmdText As String = String.Empty

        Dim cFTPFull As String

        If sFTP Is Nothing Then
            cFTPFull = cFTP_Global.TrimEnd("/"c)
        Else
            cFTPFull = sFTP.TrimEnd("/"c)
        End If

        Dim userid As String = String.Empty
        If sUsuario Is Nothing Then
            userid = cFTP_Usuario_Global
        Else
            userid = sUsuario
        End If

        Dim cFTPPassword As String = String.Empty
        If sPassword Is Nothing Then
            cFTPPassword = cFTP_Pass_Global
        Else
            cFTPPassword = sPassword
        End If

        ' With no port given, the default is 21, not cFTPPort_Global as in SendFile. For example,
        ' iFTPPort = -1 gives "21".
        Dim portFTP As String = IIf(iFTPPort <> -1, iFTPPort.ToString, 21)

        Dim cFTPRemoteDirFull As String = String.Empty
        ' Removing the slashes at both ends keeps the format strings from doubling them; "/in/"
        ' becomes "in".
        If sRemoteDir IsNot Nothing Then cFTPRemoteDirFull = sRemoteDir.TrimEnd("/"c).TrimStart("/"c)

        Dim date_return As String = ""

        If cFTPFull.ToUpper.Contains("SFTP://") Then
            Try
                ' Connect returns a pair: Item1 is the client and Item2 is the success flag.
                Dim t = Connect(cFTPFull, CInt(portFTP), userid, cFTPPassword)

                If Not t.Item2 Then
                    Return Nothing
                End If

                oSFTP = t.Item1

                Dim cFTPFullDir As String = String.Empty
                If sRemoteDir IsNot Nothing Then
                    ' The path is relative to the login directory, for example "in/a.txt".
                    cFTPFullDir = String.Format("{0}/{1}", cFTPRemoteDirFull, filename)
                Else
                    cFTPFullDir = String.Format("{0}", filename)
                End If


                Logger.WriteLog(LogCategory.Notice, "FTP Uri" & cFTPFullDir)
                date_return = oSFTP.GetFileLastModified(cFTPFullDir, False, False)
                ' Chilkat reports failure through LastMethodSuccess, not by throwing, so the flag
                ' is checked explicitly.
                bReturn = oSFTP.LastMethodSuccess

                If Not bReturn Then
                    XtraMessageBox.Show("No se ha podido conectar al directorio FTP, error la respuesta del servidor: " + oSFTP.LastErrorText, "FTP")
                    Return Nothing
                End If
            Catch ex As Exception
                PurgeStack(ex, Nothing)
                Return Nothing
            Finally
                ' The Finally block disconnects and disposes the client on every exit, including
                ' the early Returns inside the Try.
                If oSFTP IsNot Nothing Then
                    oSFTP.Disconnect()
                    oSFTP.Dispose()
                End If
            End Try
        Else

            If sRemoteDir IsNot Nothing Then
                If bSFTP Then
                    cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}:{1}/{2}/{3}", cFTPFull, portFTP, cFTPRemoteDirFull, filename), String.Format("ftp://{0}:{1}/{2}/{3}", cFTPFull, portFTP, cFTPRemoteDirFull, filename))
                Else
                    cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}:{1}/{2}//{3}", cFTPFull, portFTP, cFTPRemoteDirFull, filename), String.Format("ftp://{0}:{1}/{2}//{3}", cFTPFull, portFTP, cFTPRemoteDirFull, filename))
                End If
            Else
                If bSFTP Then
                    cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}:{1}/{2}", cFTPFull, portFTP, filename), String.Format("ftp://{0}:{1}/{2}", cFTPFull, portFTP, filename))
                Else
                    cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}:{1}/{2}//{3}", cFTPFull, portFTP, cFTPRemoteDirFull, filename), String.Format("ftp://{0}:{1}/{2}//{3}", cFTPFull, portFTP, cFTPRemoteDirFull, filename))
                End If
            End If

            Logger.WriteLog(LogCategory.Notice, "FTP Uri" & cmdText)

            Try
                Dim cReq As FtpWebRequest = DirectCast(WebRequest.Create(cmdText), FtpWebRequest)
                cReq.Credentials = New NetworkCredential(userid, cFTPPassword)
                ' GetDateTimestamp makes the server's timestamp available through the response's
                ' LastModified.
                cReq.Method = System.Net.WebRequestMethods.Ftp.GetDateTimestamp
                cReq.Proxy = Nothing

                Dim ftpResponse As FtpWebResponse = DirectCast(cReq.GetResponse(), FtpWebResponse)
                ' The date is turned into text here and parsed back by CDate at the end using the
                ' current culture.
                date_return = ftpResponse.LastModified.ToString
                ftpResponse.Close()
            Catch ex As WebException

                ' A WebException carrying no FTP response, such as a connection failure, is logged
                ' as it is.
                If TryCast(ex.Response, FtpWebResponse) Is Nothing Then
                    PurgeStack(ex, Nothing)
                    Return Nothing
                End If

                Dim ftpStatus As FtpStatusCode = TryCast(ex.Response, FtpWebResponse).StatusCode

                Dim description As String = TryCast(ex.Response, FtpWebResponse).StatusDescription.ToString

                ' Throwing and catching a new exception lets PurgeStack log the server's status
                ' description as the message, with the original as inner exception.
                Try
                    Throw New Exception(description, ex)
                Catch exw As Exception
                    PurgeStack(exw, Nothing)
                End Try

                Return Nothing
            Catch ex As Exception
                PurgeStack(ex, Nothing)
                Return Nothing
            End Try
        End If

        Return CDate(date_return)
    End Function

    ''' <summary>
    ''' Returns True only when an upload route finishes. Any exception is logged and gives False.
    ''' </summary>
    Public Function SendFile(sFile As String, Optional sFTP As String = Nothing, Optional sUsuario As String = Nothing, Optional sPassword As String = Nothing, Optional iFTPPort As Integer = -1, Optional irutaFTP As String = Nothing) As Boolean

        Dim fichero As New FileInfo(sFile)
        Dim cmdText As String = String.Empty

        SendFile = False

        Dim cFTPFull As String

        If sFTP Is Nothing Then
            cFTPFull = cFTP_Global
        Else
            cFTPFull = sFTP
        End If

        Dim userid As String = String.Empty
        If sUsuario Is Nothing Then
            userid = cFTP_Usuario_Global
        Else
            userid = sUsuario
        End If

        Dim cFTPPassword As String = String.Empty
        If sPassword Is Nothing Then
            cFTPPassword = cFTP_Pass_Global
        Else
            cFTPPassword = sPassword
        End If

        ' The default port comes from cFTPPort_Global: "2121" gives 2121, and an empty value gives
        ' 0.
        Dim portFTP As String = IIf(iFTPPort <> -1, iFTPPort.ToString, Val(cFTPPort_Global))

        Dim cFTPRemoteDirFull As String = String.Empty
        ' The host's trailing slash is trimmed only when a remote path is given.
        If irutaFTP IsNot Nothing Then
            cFTPRemoteDirFull = irutaFTP.TrimEnd("/"c).TrimStart("/"c)
            cFTPFull = cFTPFull.TrimEnd("/"c)
        End If

        Try
            ' "And" evaluates both comparisons. In this route the connection values come from the
            ' globals, not from the optional arguments.
            If sFTPTareaProgramada = TareaProgramadaFTP.FTP And cCONFIG_FTP = EncryptableString._FTP_Integrate Then
                Dim _O As String = sFile
                Dim _P As String = sFile & clsExpertMessage.GenitorCCMFile
                ' GeneraFichero is given sFile and a path with the GenitorCCMFile suffix. The
                ' suffixed file, not sFile, is what gets uploaded.
                Dim _B As Boolean = GeneraFichero(_O, _P)

                Using _client As New WebClient

                Dim sFTPs = CryptingEngine.Encrypt(cFTP_Global)
                Dim sFTPports = CryptingEngine.Encrypt(cFTPPort_Global)
                Dim sFTP_Usuarios = CryptingEngine.Encrypt(cFTP_Usuario_Global)
                Dim sFTP_Passwords = CryptingEngine.Encrypt(cFTP_Pass_Global)

                ' Each encrypted value has "+" replaced by "|" before it is embedded in the URL.
                sFTPs = sFTPs.Replace("+", "|")
                sFTPports = sFTPports.Replace("+", "|")
                sFTP_Usuarios = sFTP_Usuarios.Replace("+", "|")
                sFTP_Passwords = sFTP_Passwords.Replace("+", "|")

                ' Seven bracketed fields in a fixed order: host, port, user, password, passive
                ' 1/0, keep-alive 1/0, remote dir.
                Dim cFTPFulls = String.Format("[{0}][{1}][{2}][{3}][{4}][{5}][{6}]", sFTPs, sFTPports, sFTP_Usuarios.Trim(), sFTP_Passwords.Trim(), IIf(bFTPPassive_Global, 1, 0), IIf(bFTPKeepAlive_Global, 1, 0), cFTPRemoteDirFull)

                ' "?WSDL" is stripped after uppercasing the service URL, and the bracket string is
                ' appended. Path.Combine with a single element returns that element unchanged.
                _client.UploadFile(cUrlWebServiceFTP.ToUpper.Replace("?WSDL", "") + cFTPFulls, Path.Combine(New String() {sFile + clsExpertMessage.GenitorCCMFile}))
                End Using

                Return True
            End If

            ' If the trimmed host is shorter than four characters, Substring throws and the catch
            ' returns False. A matching prefix sends the file to MoveFileFTP with the port parsed
            ' by Val.
            If Trim(cFTPFull).Substring(0, 4) = EncryptableString._FTP Then
                Return MoveFileFTP(sFile, Trim(fichero.Name), CInt(Val(portFTP.Trim())), cFTPFull, userid, cFTPPassword, EncryptableString._FTP_Files_Dir, cFTPRemoteDirFull)
            Else

                ' This tests the resolved port. A port of "0" leaves the
                ' port out, so FtpWebRequest uses its default.
                If portFTP.Trim() = "" Or portFTP = "0" Then

                    If irutaFTP IsNot Nothing Then
                        cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}/{1}/{2}", cFTPFull, cFTPRemoteDirFull, fichero.Name), String.Format("ftp://{0}/{1}/{2}", cFTPFull, cFTPRemoteDirFull, fichero.Name))
                    Else
                        cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}/{1}", cFTPFull, fichero.Name), String.Format("ftp://{0}/{1}", cFTPFull, fichero.Name))
                    End If
                Else

                    If irutaFTP IsNot Nothing Then
                        cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}:{1}/{2}/{3}", cFTPFull, portFTP, cFTPRemoteDirFull, fichero.Name), String.Format("ftp://{0}:{1}/{2}/{3}", cFTPFull, portFTP, cFTPRemoteDirFull, fichero.Name))
                    Else
                        cmdText = IIf(cFTPFull.ToUpper.Contains("FTP://"), String.Format("{0}:{1}/{2}", cFTPFull, portFTP, fichero.Name), String.Format("ftp://{0}:{1}/{2}", cFTPFull, portFTP, fichero.Name))
                    End If
                End If

                Logger.WriteLog(LogCategory.Notice, "FTP Uri" & cmdText)

                Dim cReq As FtpWebRequest = DirectCast(WebRequest.Create(cmdText), FtpWebRequest)
                cReq.Credentials = New NetworkCredential(userid, cFTPPassword)
                cReq.Method = System.Net.WebRequestMethods.Ftp.UploadFile
                cReq.UsePassive = bFTPPassive_Global
                cReq.KeepAlive = bFTPKeepAlive_Global
                cReq.Proxy = Nothing
                ' The whole file is read into memory and written to the request stream. Disposing
                ' the stream at End Using ends the upload.
                Dim b() As Byte =
                    File.ReadAllBytes(sFile)
                Using sTream As Stream = cReq.GetRequestStream()
                    sTream.Write(b, 0, b.Length)
                End Using

                SendFile = True
            End If
        Catch ex As Exception
            PurgeStack(ex, Nothing)
            SendFile = False
        End Try

    End Function


    ''' <summary>
    ''' Shows an XtraMessageBox titled with the translated "Mensaje CCM" plus _title, or plus the
    ''' form's Text when a form is given; in that case _title is not used. Any exception returns
    ''' DialogResult.None.
    ''' </summary>
    Public Function sMessageBoxShow(_message As String, Optional _title As String = Nothing, Optional buttons As MessageBoxButtons = Windows.Forms.MessageBoxButtons.OK, Optional icon As MessageBoxIcon = Windows.Forms.MessageBoxIcon.Information, Optional _form As XtraForm = Nothing) As DialogResult

        ' Every branch below leaves the default button at Button1.
        Dim [default] As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1

        If buttons.Equals(MessageBoxButtons.YesNo) Then
            [default] = MessageBoxDefaultButton.Button1
        ElseIf buttons.Equals(MessageBoxButtons.YesNoCancel) Then
            [default] = MessageBoxDefaultButton.Button1
        End If

        If _form IsNot Nothing AndAlso TypeOf _form Is FrmCore Then
            If TryCast(_form, FrmCore).IsInAddOrEditMode Then
                [default] = MessageBoxDefaultButton.Button1
            End If
        End If

        ' The wait form's TopMost is cleared before the box is shown.
        WaitForm.Instance("TopMost") = False


        Try
            If _form Is Nothing Then
                Return XtraMessageBox.Show(_message, oMenu.TraduceTexto("Mensaje CCM") & _title, buttons, icon, [default])
            Else
                Return XtraMessageBox.Show(_form, _message, oMenu.TraduceTexto("Mensaje CCM") & _form.Text, buttons, icon, [default])
            End If

        Catch ex As Exception
            Return DialogResult.None
        Finally

            ' Runs on every exit, including the exception path.
            FrmMain.TopMost = False
        End Try

    End Function

    ''' <summary>
    ''' Binds the lookup's DataSource to the loaded table's DefaultView. Returns "" on success or
    ''' error text on failure, so callers must check for a non-empty string.
    ''' </summary>
    Public Function cargarLookUpEdit(ByVal c As LookUpEdit, sTable As String, sKey As String, sField As String, sTitle As String, Optional aFieldNames As ArrayList = Nothing, Optional sWhere As String = Nothing) As String

        Try
            Dim oDTM As DataTable
            Dim cError As String = String.Empty

            ' cError is filled by the loader but not inspected here. A Nothing table makes the
            ' next line throw, and the catch turns that into the error text.
            oDTM = oDAl.LoadDataLookUpEdit(sTable, sKey, sField, sTitle, cError, sWhere)

            c.Properties.DataSource = oDTM.DefaultView

            Return ""
        Catch ex As Exception
            ' The method name is taken by reflection, so the text shows "cargarLookUpEdit".
            Return "Error al recuperar los datos para el control: " & ex.Message & " ModuleÇ " & System.Reflection.MethodInfo.GetCurrentMethod.Name
        End Try
    End Function
End Module
#End If
End Namespace
