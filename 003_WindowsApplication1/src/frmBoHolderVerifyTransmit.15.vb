' Builds a fund code lookup and a report query, runs the query through the web service, and calls
' a remote function whose reply carries a file name and an error text. The reply then drives file
' traffic between the FTP host and the local output folder: the named file is downloaded, copied
' into backup and temporary locations, re-uploaded, and each file from a listing is moved into a
' remote folder named after it. A final statement holding the error text, fund code, a looked-up
' record value and the FTP connection details is run through the same service. Everything is kept
' in form fields (connection, credentials, encryption flag, folders, paths), so those must be set
' before the method runs. Option Compare Text makes the = and <> string tests and the InStr
' searches below case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes no parameters. It overwrites the fields strRandom, objReturn, strError, strFilename_,
    ''' strFTPPath, strDBFtmp, strPathFilename_Ftp, strPathFilename_Send and blnFileAFund_ as it
    ''' goes.
    ''' </summary>
    Private Sub dtWaFpReport()
        Dim strSQL As String = ""
        Dim errMsg As String = ""
        Dim strSQL_fp_information As String = ""
        Dim strFundCode As String
        Dim dtReport As DataTable
        Dim objArrayList As ArrayList

        ' One lookup per row of dtMt, but each pass replaces strFundCode, so only the last row's
        ' result is used. If dtMt has no rows, strFundCode stays Nothing and is concatenated below
        ' as an empty string.
        For i As Integer = 0 To dtMt.Rows.Count - 1
            strSQL = ""
            strSQL = StringTable.GetText(1862316) & dtMt.Rows(i)(StringTable.GetText(1374463)).ToString() & StringTable.GetText(4414)
            ' In encrypted mode a random suffix from Rnd() (a Single in [0,1), for example
            ' "0.7055475") is appended before encryption. The plain and encrypted forms are both
            ' logged at debug level. The same block is repeated before every service query in this
            ' method.
            If strEncrypt = StringTable.GetText(38015) Then
                strRandom = CStr(Rnd())
                strSQL = strSQL & StringTable.GetText(38018) & strRandom
                Logger.WriteLog(LogCategory.DEBUG, StringTable.GetText(38023) & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, StringTable.GetText(38056))
                Logger.WriteLog(LogCategory.DEBUG, StringTable.GetText(38089) & strSQL)
            End If
            ' CInt(strEncrypt) needs strEncrypt to hold numeric text, or it throws
            ' InvalidCastException.
            strFundCode = oGenFunction.GetRecord(strSQL, CInt(strEncrypt))
        Next

        ' The channel type selects one of two query texts assembled from string-table fragments.
        ' Both insert strFundCode between the same pair of fragments.
        If strChannelType = StringTable.GetText(2193) Then
            strSQL = ""
            strSQL = StringTable.GetText(1862462)
            strSQL = strSQL & StringTable.GetText(1862750)
            strSQL = strSQL & StringTable.GetText(1862890)
            strSQL = strSQL & StringTable.GetText(1863042)
            strSQL = strSQL & StringTable.GetText(1863176)
            strSQL = strSQL & StringTable.GetText(1863342)
            strSQL = strSQL & StringTable.GetText(1863417)
            strSQL = strSQL & StringTable.GetText(1863815)
            strSQL = strSQL & StringTable.GetText(1070335)
            strSQL = strSQL & StringTable.GetText(1863882)
            strSQL = strSQL & StringTable.GetText(1863969) & strFundCode & StringTable.GetText(5403)
        Else
            strSQL = ""
            strSQL = StringTable.GetText(1864032)
            strSQL = strSQL & StringTable.GetText(1864322)
            strSQL = strSQL & StringTable.GetText(1864441)
            strSQL = strSQL & StringTable.GetText(1864494)
            strSQL = strSQL & StringTable.GetText(1863042)
            strSQL = strSQL & StringTable.GetText(1863417)
            strSQL = strSQL & StringTable.GetText(1864652)
            strSQL = strSQL & StringTable.GetText(1070335)
            strSQL = strSQL & StringTable.GetText(1863969) & strFundCode & StringTable.GetText(5403)
            strSQL = strSQL & StringTable.GetText(1864798)
        End If

        dtReport = New DataTable
        dtReport = New DataTable

        If strEncrypt = StringTable.GetText(38015) Then
            strRandom = CStr(Rnd())
            strSQL = strSQL & StringTable.GetText(38018) & strRandom
            Logger.WriteLog(LogCategory.DEBUG, StringTable.GetText(38023) & strSQL)
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, StringTable.GetText(38056))
            Logger.WriteLog(LogCategory.DEBUG, StringTable.GetText(38089) & strSQL)
        End If
        ' errMsg is passed in empty and read right after this call. It must come back at least two
        ' characters long (three to show its message), or Substring throws
        ' ArgumentOutOfRangeException.
        dtReport = wfService.RunQuery(strSQL, strAuthenCode, strAuthenKey, iAuthenCounter(0), errMsg, strEncrypt)

        ' The first two characters are a status code. On a mismatch, the text from index 3 onward
        ' is shown; for example "E1|Timeout" shows "Timeout".
        If errMsg.Substring(0, 2) <> StringTable.GetText(2104) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, errMsg.Substring(3), StringTable.GetText(1127371) & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
        Else
            ' Positional argument list for callfunction, so the order of the Add calls is part of
            ' the contract. The last entry carries the report's row count.
            objArrayList = New ArrayList
            With objArrayList
                .Add(StringTable.GetText(68702))
                .Add(StringTable.GetText(1864869) & strFundCode)
                .Add(StringTable.GetText(1864892))
                .Add(StringTable.GetText(1864939))
                If strAuthenCode.Trim() <> "" Then
                    ' The length test uses the trimmed code, but the cut takes the first six
                    ' characters of the untrimmed value. A blank code adds the fragment with an
                    ' empty string.
                    If Not strAuthenCode.Trim().Length < 6 Then
                        .Add(StringTable.GetText(1256887) & strAuthenCode.Substring(0, 6))
                    Else
                        .Add(StringTable.GetText(1256887) & strAuthenCode)
                    End If
                Else
                    .Add(StringTable.GetText(1256887) & strAuthenCode.Trim())
                End If
                .Add(StringTable.GetText(1865014))
                .Add(StringTable.GetText(1865047) & strCompanyCode)
                .Add(StringTable.GetText(1865088))
                .Add(StringTable.GetText(1865121))
                .Add(StringTable.GetText(1865150))
                .Add(StringTable.GetText(1865181) & dtReport.Rows.Count)
                .Add(StringTable.GetText(1865220))
            End With

            ' If the remote call fails, its message is shown and the method ends before any
            ' parsing or file work.
            Try
                objReturn = wfService.callfunction(StringTable.GetText(1865259), objArrayList, strAuthenCode, strAuthenKey, iAuthenCounter(0), 1)
            Catch ex As Exception
                strError = ex.Message
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, strError, StringTable.GetText(1127371) & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End Try

            Dim intNew As Integer = 0
            Dim strErrorNum As String = ""
            Dim strErrorMsg As String = ""
            Dim intLocation As Integer
            Dim intPosition As Integer
            Dim intLenghtMsg As Integer

            ' Reads two fields between delimiters in objReturn. intLocation is the first
            ' delimiter, intPosition the distance to the second, and intLenghtMsg the distance
            ' from the second to the third. The +1 and -1 offsets treat the delimiter as one
            ' character. Example with "#abc.txt#5#" and # as delimiter: intLocation=1,
            ' intPosition=8, intLenghtMsg=2, strFilename_="abc.txt", strErrorNum="5".
            intLocation = InStr(objReturn, StringTable.GetText(71313))
            intPosition = InStr(intLocation + 1, objReturn, StringTable.GetText(71313)) - intLocation
            intLenghtMsg = InStr(intLocation + intPosition + 1, objReturn, StringTable.GetText(71313)) - (intLocation + intPosition)
            ' If a delimiter is missing, InStr returns 0, a length goes negative, and Mid throws
            ' ArgumentException.
            strErrorNum = Trim(Mid(objReturn, intLocation + intPosition + 1, intLenghtMsg - 1))
            strFilename_ = Trim(Mid(objReturn, intLocation + 1, intPosition - 1))
            ' Val reads leading numeric text only, so "12ab" gives 12 and "" gives 0.
            intNew = Val(Trim(strErrorNum))

            ' Same parse anchored on a different marker, still splitting on the first delimiter.
            ' strErrorMsg is the text between the marker and the next delimiter, and strErrorNum
            ' is replaced by the field after it.
            intLocation = InStr(objReturn, StringTable.GetText(70626))
            intPosition = InStr(intLocation + 1, objReturn, StringTable.GetText(71313)) - intLocation
            intLenghtMsg = InStr(intLocation + intPosition + 1, objReturn, StringTable.GetText(71313)) - (intLocation + intPosition)
            strErrorNum = Trim(Mid(objReturn, intLocation + intPosition + 1, intLenghtMsg - 1))
            strErrorMsg = Trim(Mid(objReturn, intLocation + 1, intPosition - 1))
            intNew = Val(Trim(strErrorNum))

            If strPort.Trim() = "" Or strPort = StringTable.GetText(38878) Then
                strFTPPath = Trim(strHost)
            Else
                strFTPPath = Trim(strHost).TrimEnd("/"c) & StringTable.GetText(63909) & strPort.Trim() & StringTable.GetText(63866)
            End If

            Dim Path_ As String = strFolderOut & StringTable.GetText(1865304)

            ' CreateDirectory also creates missing parent folders.
            If Not System.IO.Directory.Exists(Path_) Then
                System.IO.Directory.CreateDirectory(Path_)
            End If
            ' The shared dialog on frmMenu is only configured here, not displayed. Its FileName is
            ' therefore the strFilename_ parsed above, and the next test exits when that parse
            ' gave an empty name.
            With frmMenu
                .Cmdlg.Title = StringTable.GetText(1865319)
                .Cmdlg.InitialDirectory = strFolderOut
                .Cmdlg.FileName = strFilename_
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
            End With

            If frmMenu.Cmdlg.FileName = "" Then Exit Sub

            ' SafeFileName drops any folder part, so strDBFtmp is the bare file name. It names the
            ' per-file work folder and the remote folders below.
            strDBFtmp = frmMenu.Cmdlg.SafeFileName

            Dim strPathtmp As String = strFolderOut & StringTable.GetText(1865388) & strDBFtmp
            If Not System.IO.Directory.Exists(strPathtmp) Then
                System.IO.Directory.CreateDirectory(strPathtmp)
            End If

            strPathFilename_Ftp = strFTPPath & strFilename_
            strPathFilename_Send = strFolderOut & StringTable.GetText(61106) & strFilename_

            If strDBFtmp = "" Then Exit Sub

            ' Invokes, by reflection, the public static member of Microsoft.VisualBasic.Strings
            ' whose name comes from the string table, once for each path. Only when the results
            ' differ is blnFileAFund_ set and the remote file downloaded and then deleted.
            If GetType(Strings).InvokeMember(StringTable.GetText(1210147), System.Reflection.BindingFlags.InvokeMethod Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static, Nothing, Nothing, New Object() {strPathFilename_Ftp}) <> GetType(Strings).InvokeMember(StringTable.GetText(1210147), System.Reflection.BindingFlags.InvokeMethod Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static, Nothing, Nothing, New Object() {strPathFilename_Send}) Then
                blnFileAFund_ = True
                FtpDownloadFile(strPathFilename_Ftp, strPathFilename_Send)
                FtpDeleteFile(strPathFilename_Ftp)
            End If

            ' strFileSend must exist locally, or File.Copy throws FileNotFoundException. Both
            ' copies overwrite earlier ones: a backup inside the per-file work folder and a
            ' suffixed temporary copy beside it.
            Dim strFileSend As String = strFolderOut & StringTable.GetText(61106) & strDBFtmp
            Dim strFileBackup As String = strFolderOut & StringTable.GetText(1865388) & strDBFtmp & StringTable.GetText(61106) & strDBFtmp
            Dim strFileNameTmp As String = strDBFtmp & StringTable.GetText(1865405)
            Dim strFileTmp As String = strFolderOut & StringTable.GetText(1865388) & strFileNameTmp
            System.IO.File.Copy(strFileSend, strFileBackup, True)
            System.IO.File.Copy(strFileSend, strFileTmp, True)

            ' A single FTP request on strHost for strDBFtmp, with the method from the string table
            ' and the form's credentials. The Using block disposes the response; an FTP failure
            ' raises WebException, which nothing here catches.
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(strHost & StringTable.GetText(1865427) & strDBFtmp)
            request.Method = StringTable.GetText(1130591)
            request.Credentials = New System.Net.NetworkCredential(struser, strpass)
            Using DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                request.GetResponse()
            End Using
            ' Uploads the backup into the remote folder named after strDBFtmp, then the temporary
            ' copy into the base folder. CInt(strPort) needs numeric port text at this point or
            ' throws.
            FtpUploadFile(strFileBackup, strHost, Nothing, Nothing, CInt(strPort), StringTable.GetText(1865444) & strDBFtmp & StringTable.GetText(61106))
            FtpUploadFile(strFileTmp, strHost, Nothing, Nothing, CInt(strPort), StringTable.GetText(1865444))

            ' strDBFtmp is reused as the loop variable below, so the selected name is kept here
            ' for the upload folder in the second loop.
            Dim strDBFName As String = strDBFtmp
            Dim strDisplayMsg_ As String
            ' In error-check mode, a suffixed copy of the downloaded file is kept before
            ' SendFPError receives the original path. The closing message then gains one more
            ' fragment.
            If strCheckError = StringTable.GetText(2193) Then
                System.IO.File.Copy(strPathFilename_Send, strPathFilename_Send & StringTable.GetText(1865459), True)

                SendFPError(strPathFilename_Send)

                strDisplayMsg_ = StringTable.GetText(1865470) + strFilename_ + StringTable.GetText(1865481) + strPathFilename_Send + StringTable.GetText(1865502)
            Else
                strDisplayMsg_ = StringTable.GetText(1865470) + strFilename_ + StringTable.GetText(1865481) + strPathFilename_Send
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, strDisplayMsg_, StringTable.GetText(1127371) & Me.Text)

            ' Strips the last Len(strDBFtmp) characters from the local path to get its folder. For
            ' example, a 20-character path and an 8-character name keep the first 12 characters.
            Dim strFilename As String = Mid(strPathFilename_Send, 1, Len(strPathFilename_Send) - Len(strDBFtmp))
            strPathFilename_Ftp = strFTPPath & StringTable.GetText(1865511)
            strPathFilename_Send = strFilename & StringTable.GetText(1865511)

            ' First pass: each listed remote file is downloaded into that folder, then copied from
            ' strFolderOut into the per-file work folder, overwriting any earlier copy.
            Dim arrFileList As ArrayList = GetFileList(StringTable.GetText(1865524), StringTable.GetText(1865527), "")
            Dim intFile As Integer
            For intFile = 0 To arrFileList.Count - 1
                strDBFtmp = arrFileList(intFile).ToString()
                strPathFilename_Ftp = strFTPPath + strDBFtmp
                strPathFilename_Send = strFilename + strDBFtmp
                FtpDownloadFile(strPathFilename_Ftp, strPathFilename_Send)
                Dim strSource As String = strFolderOut & StringTable.GetText(61106) & strDBFtmp
                Dim strDest As String = strPathtmp & StringTable.GetText(61106) & strDBFtmp
                My.Computer.FileSystem.CopyFile(strSource, strDest, True)
            Next

            ' Second pass runs only after every download and copy. Each work-folder copy is
            ' uploaded into the remote folder named after strDBFName, and then its remote original
            ' is deleted.
            For intUpload As Integer = 0 To arrFileList.Count - 1
                strDBFtmp = arrFileList(intUpload).ToString()
                strPathFilename_Ftp = strFTPPath + strDBFtmp
                Dim strUploadFile As String = strPathtmp & StringTable.GetText(61106) & strDBFtmp
                FtpUploadFile(strUploadFile, strHost, Nothing, Nothing, CInt(strPort), StringTable.GetText(1865444) & strDBFName & StringTable.GetText(61106))
                FtpDeleteFile(strPathFilename_Ftp)
            Next

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, StringTable.GetText(1865536) & strFilename, StringTable.GetText(1127371) & Me.Text)

            strSQL = ""
            ' The flag 0 is passed instead of CInt(strEncrypt), and no encryption block precedes
            ' this lookup.
            strSQL = StringTable.GetText(1865595)
            Dim strRecordValue As String = oGenFunction.GetRecord(strSQL, 0)

            ' Assembles one statement from fragments. It embeds strErrorMsg several times, the
            ' fund code, strRecordValue, and the host name, port, user and password. New
            ' Uri(strHost) needs an absolute URI, or it throws UriFormatException.
            strSQL_fp_information = ""
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1865690)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1865703) & strErrorMsg & StringTable.GetText(1865814)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1865821)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1865944)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866055)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866110)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866169)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866228)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866293)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866306)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866321) & New System.Uri(strHost).Host & StringTable.GetText(1866384) & strPort & StringTable.GetText(1866384) & struser & StringTable.GetText(1866384) & strpass & StringTable.GetText(1866397)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866406)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866481)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866498) & strErrorMsg & StringTable.GetText(1866636)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866693) & strErrorMsg & StringTable.GetText(1866397)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866772)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866803)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866852)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867032)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867101)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867148)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867177)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867266)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867341)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867422)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867716) & strErrorMsg.Trim() & StringTable.GetText(1867761)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867868)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867903)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867938)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1867973)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868004)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868031)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868062)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1866481)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868111) & strFundCode & StringTable.GetText(1868232) & strErrorMsg.Trim() & StringTable.GetText(1868321)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868352)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868431)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868494)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868736)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868763) & strErrorMsg.Trim() & StringTable.GetText(1868784)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868871)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868431)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868494)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868736)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868763) & strErrorMsg.Trim() & StringTable.GetText(1868882)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868969)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869078)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869099)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869138)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869201)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869266)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868494)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868736)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1868763) & strErrorMsg.Trim() & StringTable.GetText(1869333)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869434)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869457)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869576)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869591) & strRecordValue & StringTable.GetText(1869656)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869727)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869798)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869839)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869884) & strErrorMsg & StringTable.GetText(1869963)
            strSQL_fp_information = strSQL_fp_information & StringTable.GetText(1869972)

            If strEncrypt = StringTable.GetText(38015) Then
                strRandom = CStr(Rnd())
                strSQL_fp_information = strSQL_fp_information & StringTable.GetText(38018) & strRandom
                ' The password is masked in the plain-text log. The empty-password guard is needed
                ' because String.Replace throws ArgumentException when the old value is empty.
                Logger.WriteLog(LogCategory.DEBUG, StringTable.GetText(38023) & If(strpass = "", strSQL_fp_information, strSQL_fp_information.Replace(strpass, "********")))
                strSQL_fp_information = CommonCryptoEngine.EncryptSql(strSQL_fp_information, StringTable.GetText(38056))
                Logger.WriteLog(LogCategory.DEBUG, StringTable.GetText(38089) & strSQL_fp_information)
            End If
            ' Runs with the same authentication values as the report query. errMsg receives this
            ' call's status, replacing the one read earlier.
            Dim dtInsert As DataTable = wfService.RunQuery(strSQL_fp_information, strAuthenCode, strAuthenKey, iAuthenCounter(0), errMsg, strEncrypt)
        End If

    End Sub

End Class
