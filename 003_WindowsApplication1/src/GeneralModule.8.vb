' Shared helpers for the application's forms: error reporting, reloading the records behind a data
' navigator, binding check combos, checking email and PAN text, dumping procedure parameters to a
' file, adding a row-count grid footer, and downloading one file over FTP or SFTP. Most failures
' are routed into CatchOperations, which finds a source location in the exception's stack trace
' and passes it to DisplayError. The helpers read shared globals such as gcUserId, gcHostname, the
' FTP credentials and gcLocalOutPutFolder, so those must be set before these methods are called.
' Option Compare Text makes the plain string comparisons here, such as the port check against
' "21", case-insensitive; it does not affect the Regex calls.
Option Compare Text

Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports LdSchil
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid

Imports WindowsApplication1.clsAddressDetail
Imports DevExpress.Data
Imports Chilkat
Imports System.Net
Imports WindowsApplication1.Errormanager
Imports CCMService.Common


Partial Module generalmodule

    ''' <summary>
    ''' Reports an exception as a line number, message, module name, procedure name and stack trace.
    ''' Location details come from the inner exception when there is one, while the message shown is
    ''' always the outer exception's message. Ftp_Download depends on this when it wraps a
    ''' WebException.
    ''' </summary>
    Public Sub CatchOperations(ByRef ex As Object, Optional ByVal frm As Object = Nothing)
        '---------------------------------------------------------------------------------------
        'Function List  : CatchOperations(ByRef ex As Object, Optional ByVal frm As Object = Nothing)
        'Description    : This sub is used if an error occours in the application while accessing a form.
        'Parameters     : ex is a reference parameter which is used in the catch blocks   
        '                 frm form object which is passes optionally in procedure to know the name of the
        '                 form in which the error occured.
        'Return         : Nothing
        '---------------------------------------------------------------------------------------

        '   wait form is closed while showing any error message
        WaitForm.Instance("Loading...") = False

        Dim lcProcedure As String = String.Empty
        Dim lcSourcefile As String = String.Empty
        Dim lcMessage As String = String.Empty
        Dim lnLineNumber As Integer = 0
        Dim lnFramecount As Integer = 0

        ' The stack trace is built with file information so that line numbers are available
        ' wherever debug symbols exist.
        Dim ercatch As StackTrace = Nothing
        Dim nr As Exception = TryCast(ex, Exception)
        Dim lcmoduleid As String

        'condition pass when get the inner exception of error
        If nr.InnerException IsNot Nothing Then
            nr = nr.InnerException
        End If

        Try
            ercatch = New StackTrace(nr, True)

            Dim sf As Object = Nothing
            If ercatch.FrameCount > 0 Then
                ' Keeps the last frame in the trace that carries a real line number. Frames
                ' without symbols report 0 and are skipped.
                sf = (From s In ercatch.GetFrames() Where s.GetFileLineNumber() > 0 Select s).LastOrDefault
            End If

            ' When no frame has a line number, the last frame is used as it is. An exception with
            ' no frames at all is reported as "Unknown".
            If sf Is Nothing Then
                lnFramecount = ercatch.FrameCount - 1
                'if get the all current error
                If lnFramecount = -1 Then
                    lnLineNumber = 0
                    lcProcedure = "Unknown"
                    lcSourcefile = "Unknown"
                    lcMessage = ex.Message
                Else
                    lnLineNumber = ercatch.GetFrame(lnFramecount).GetFileLineNumber()
                    lcProcedure = ercatch.GetFrame(lnFramecount).GetMethod().Name
                    lcSourcefile = ercatch.GetFrame(lnFramecount).GetFileName()
                    lcMessage = ex.Message
                End If

            Else
                lnLineNumber = sf.GetFileLineNumber
                lcProcedure = sf.GetMethod.Name
                lcSourcefile = sf.GetFileName
                lcMessage = ex.Message
            End If

            ' Reduces a full path to the file name after the last backslash, so "C:\src\Form1.vb"
            ' becomes "Form1.vb". A missing file name becomes "General Module".
            If lcSourcefile IsNot Nothing Then
                'cut the last value from the string 
                lcSourcefile = lcSourcefile.Substring(lcSourcefile.LastIndexOf("\") + 1)
            Else
                lcSourcefile = "General Module"
            End If

            ' The module id shown is the form's caption when a form is passed. Otherwise it is the
            ' source file name, and "General Module" is the last resort.
            If Not frm Is Nothing Then
                lcmoduleid = frm.Text
            Else
                'check lcSourcefile is empty or not
                If Not lcSourcefile.Trim.Equals(String.Empty) Then
                    lcmoduleid = lcSourcefile
                Else
                    lcmoduleid = "General Module"
                End If
            End If
            '   method used for displaying and inserting error into the database
            DisplayError(lnLineNumber, lcMessage, lcmoduleid, lcProcedure, gcUserId, nr.StackTrace)
        Catch exmain As Exception
            ZensatroShowMessage(exmain.Message, "General Module", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    '   method used for display the record 
    Public Sub moDisplayRecords(ByVal lcQuery As String, ByRef lodtTable As DataTable, ByRef lodtNavTable As DataTable, ByVal locolarray() As String, ByRef loDataNav As DevExpress.XtraEditors.DataNavigator, ByRef lofrm As DevExpress.XtraEditors.XtraForm, Optional ByVal lnPosition As Integer = -1)
        Dim ldtTemptable As New DataTable
        Try
            Dim ldtclmConditon() As DataColumn
            ' For FrmDpBase forms, the rows shown before the reload are copied first.
            ' SetNavigatorPostion can then compare the old rows with the new ones.
            If TypeOf lofrm Is FrmDpBase Then
                ldtTemptable = lodtTable.Copy
            End If
            lodtTable = GetDataTable(lcQuery)

            lodtNavTable = New DataTable

            ' If GetDataTable returns Nothing, the method stops here and the navigator keeps its
            ' old source. lodtNavTable has already been replaced by an empty table at this point.
            If lodtTable Is Nothing Then
                Exit Sub
            End If
            lodtNavTable = lodtTable.Copy
            If locolarray.Length > 0 Then
                ' Column names map one to one onto the primary key columns. An empty array leaves
                ' the key unset.
                ReDim ldtclmConditon(locolarray.Length - 1)
                For lnCount As Integer = 0 To locolarray.Length - 1
                    ldtclmConditon(lnCount) = lodtTable.Columns(locolarray(lnCount))
                Next
                lodtTable.PrimaryKey = ldtclmConditon
            End If
            'get the postion of the field 
            If TypeOf lofrm Is FrmCore Then
                CType(lofrm, FrmCore).SetNavigatorPostion(ldtTemptable, lodtTable)
                lnPosition = CType(lofrm, FrmCore).mnPosition
            End If

            loDataNav.DataSource = lodtNavTable
            ' Converts the row count to the last valid index. For example, with 3 rows a requested
            ' position of 5 is reset to 0, while the default of -1 passes through unchanged.
            Dim llgetcount As Integer = (From lorow In lodtTable.AsEnumerable() Select lorow).Count - 1
            If llgetcount < lnPosition Then
                lnPosition = 0
            End If
            ' DisplayRecord is called late-bound on the form, so the form's own class must provide
            ' it.
            CObj(lofrm).DisplayRecord(lnPosition)

        Catch ex As Exception
            CatchOperations(ex, lofrm)
        Finally
            'dispose the temp data table after assing the temp data table to origional datatable
            ldtTemptable.Dispose()
            ldtTemptable = Nothing
        End Try
    End Sub

    '   assign the dataetable to check combo box datasource
    Public Sub AssignDataSrcToChkCombo(ByRef loCheckCombo As Object, ByVal loDatatable As DataTable, Optional ByVal pnValueMemberColIndex As Integer = 0, Optional ByVal pnDisplayMemberColIndex As Integer = 1)
        loCheckCombo.Properties.datasource = loDatatable
        If loDatatable.Columns.Count >= 2 Then
            loCheckCombo.Properties.ValueMember = loDatatable.Columns(pnValueMemberColIndex).ColumnName
            loCheckCombo.Properties.DisplayMember = loDatatable.Columns(pnDisplayMemberColIndex).ColumnName
        Else
            loCheckCombo.Properties.ValueMember = loDatatable.Columns(0).ColumnName
            loCheckCombo.Properties.DisplayMember = loDatatable.Columns(0).ColumnName
        End If
    End Sub

    Public Function EmailCheck(ByVal p_EmailAddress As String) As Boolean
        If p_EmailAddress.Trim = String.Empty Then Return True
        Dim cEmailToMatchWith As String = "^([\w\.\-]+)@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim email As Match = Regex.Match(p_EmailAddress, cEmailToMatchWith)

        Return email.Success

    End Function

    ''' <summary>
    ''' Blank input is accepted, as in EmailCheck. The pattern has no anchors, so a match anywhere
    ''' in the text passes: five capitals, four digits and one capital, as in "ABCDE1234F".
    ''' </summary>
    Public Function PanNoCheck(ByVal pcPanNo As String) As Boolean
        If pcPanNo.Trim = String.Empty Then Return True

        Dim pancheck As String = "((\+\10)?[A-Z]{5,5})(\d{4})([A-Z]{1,1})"
        Dim PanNumber As Match = Regex.Match(pcPanNo, pancheck)
        Return PanNumber.Success
    End Function

    ''' <summary>
    ''' Reports the exception at its last stack frame, even when that frame has no line information,
    ''' in which case the line is 0. Unlike CatchOperations, it ignores inner exceptions and passes
    ''' no stack trace.
    ''' </summary>
    Public Sub GeneralExceptionHandler(ByVal ex As System.Exception, ByVal lcformname As String)

        Dim ercatch As New StackTrace(ex, True)
        Dim lnFramecount As Integer = ercatch.FrameCount - 1
        Dim lcProcedure As String = ercatch.GetFrame(ercatch.FrameCount - 1).GetMethod().Name
        Dim lnLineNumber As Integer = ercatch.GetFrame(ercatch.FrameCount - 1).GetFileLineNumber()
        '   method used for displaying and inserting error into the database
        DisplayError(lnLineNumber, ex.Message, lcformname, lcProcedure, gcUserId)
    End Sub

    ''' <summary>
    ''' Overwrites ProcParam.txt in gcLocalOutPutFolder on every call, so only the latest call's
    ''' parameters remain. For procedure "p" with values 1 and "x", the first line is "procedure -
    ''' p1|x|", followed by a line of six bars.
    ''' </summary>
    Public Sub WriteParamInFile(ByVal lcprocname As String, ByVal loarrylist As ArrayList)
        Dim lcWritestring As String = ""
        Dim fs As StreamWriter = New StreamWriter(gcLocalOutPutFolder + "/ProcParam.txt", False, System.Text.Encoding.Default)
        Try
            lcWritestring = ""
            lcWritestring = lcWritestring + "procedure - " + lcprocname
            For lnCount As Integer = 0 To loarrylist.Count - 1
                lcWritestring = lcWritestring + loarrylist(lnCount).ToString + "|"
            Next
            fs.WriteLine(lcWritestring)
            fs.WriteLine("||||||")
        Finally
            fs.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Turns on the footer and places a count summary under the first column, so 1234 rows display
    ''' as "Total Rows : 1,234". The digit grouping follows the current culture.
    ''' </summary>
    Public Sub ShowGridSummary(ByVal grvwmain As DevExpress.XtraGrid.Views.Grid.GridView)
        Try
            With grvwmain
                grvwmain.OptionsView.ShowFooter = True
                grvwmain.Columns(0).Width = 100
                grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total Rows : {0:n0}")
            End With

        Catch ex As Exception
            Dim lnlinenumber As Integer = Nothing
            ' The line number is read from the stack trace text rather than a StackTrace object.
            ' It stays 0 when the text has no ":line" marker.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    ' Takes the digits after the first ":line " as the line number.
                    lnlinenumber = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If
            Errormanager.DisplayError(lnlinenumber, ex.Message, "General Module", "SetGridFeatures", gcUserId)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads one file to localFileFullName and returns False on any failure after reporting it.
    ''' The remote file name is taken from the local file name. Each optional argument left at its
    ''' default falls back to a global setting or to port 21.
    ''' </summary>
    Public Function Ftp_Download(ByVal localFileFullName As String, Optional ByVal pftpHostName As String = Nothing, Optional ByVal pftpUserName As String = Nothing, Optional ByVal pftpPwd As String = Nothing, Optional ByVal pftpPortNo As Integer = -1, Optional ByVal pFtpExtraPath As String = Nothing, Optional ByVal pAddDefaultPort As Boolean = True) As Boolean

        Dim lofileinfo As New IO.FileInfo(localFileFullName)
        Dim lcFtpAddress As String = String.Empty
        Dim lcFtpHostName As String
        Dim lcFtpPortno As String
        Dim lcFtpUsername As String
        Dim lcFtpUserPwd As String
        Dim lcFtpExtraPath As String
        lcFtpHostName = If(pftpHostName Is Nothing, gcHostname, pftpHostName).TrimEnd("/"c)

        lcFtpUsername = String.Empty
        If pftpUserName Is Nothing Then
            lcFtpUsername = gcFTPUserID
        Else
            lcFtpUsername = pftpUserName
        End If

        lcFtpUserPwd = String.Empty
        If pftpPwd Is Nothing Then
            lcFtpUserPwd = gcFTPUserpassword
        Else
            lcFtpUserPwd = pftpPwd
        End If

        ' A port of -1 means the default 21. IIf evaluates both branches and returns Object, which
        ' is converted to the port string.
        lcFtpPortno = IIf(Not pftpPortNo = -1, pftpPortNo.ToString, 21)

        lcFtpExtraPath = String.Empty
        If pFtpExtraPath IsNot Nothing Then
            lcFtpExtraPath = pFtpExtraPath.TrimEnd("/"c).TrimStart("/"c)
        End If

        ' Any host name containing "SFTP" in any case is downloaded through the Chilkat SFtp
        ' object. Every other host goes through FtpWebRequest.
        If lcFtpHostName.ToUpper.Contains("SFTP") Then

            Dim lo_SFtp As SFtp = Nothing
            Dim lconnected As Boolean


            Try
                Dim lovalues = CreateSFTP(lcFtpHostName, lcFtpPortno, lcFtpUsername, lcFtpUserPwd)
                ' CreateSFTP returns a pair: Item1 is the connected session and Item2 is whether
                ' it succeeded. Returning False here skips the Finally cleanup because lo_SFtp is
                ' still Nothing.
                If lovalues.Item2 = False Then
                    Return False
                Else
                    lo_SFtp = lovalues.Item1
                End If

                Dim lcRemoteFilePath As String = String.Empty
                ' With an extra path, the remote path is absolute, as in "/in/b.txt". Without one,
                ' it is the bare file name.
                If pFtpExtraPath IsNot Nothing Then
                    lcRemoteFilePath = String.Format("/{0}/{1}", lcFtpExtraPath, lofileinfo.Name)
                Else
                    lcRemoteFilePath = String.Format("{0}", lofileinfo.Name)
                End If

                Dim lcLocalFilePath As String = localFileFullName

                Logger.WriteLog(LogCategory.DebugLog, "Ftp_Download RemoteFilePath = " + lcRemoteFilePath)
                Logger.WriteLog(LogCategory.DebugLog, "Ftp_Download LocalFilePath = " + lcLocalFilePath)


                lconnected = lo_SFtp.DownloadFileByName(lcRemoteFilePath, lcLocalFilePath)

                ' DownloadFileByName returns False on failure instead of throwing, so the
                ' library's LastErrorText is shown before returning False.
                If lconnected = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("CopyFileusingSFTP " & lo_SFtp.LastErrorText, "ZENSATRO-SFTP Transfer")
                    Return False
                End If
            Catch exuser As Exception
                CatchOperations(exuser)
                Return False
            Finally
                ' The session is disconnected and disposed on every path once it has been
                ' assigned, including after a failed download.
                If Not lo_SFtp Is Nothing Then
                    lo_SFtp.Disconnect()
                    lo_SFtp.Dispose()
                End If

            End Try
        Else
            If pFtpExtraPath IsNot Nothing Then
                If pAddDefaultPort Then
                    lcFtpAddress = IIf(lcFtpHostName.ToUpper.Contains("FTP:"), String.Format("{0}:{1}/{2}/{3}", lcFtpHostName, lcFtpPortno, lcFtpExtraPath, lofileinfo.Name), String.Format("ftp://{0}:{1}/{2}/{3}", lcFtpHostName, lcFtpPortno, lcFtpExtraPath, lofileinfo.Name))
                Else
                    If lcFtpPortno = "21" Then
                        lcFtpAddress = IIf(lcFtpHostName.ToUpper.Contains("FTP:"), String.Format("{0}/{2}/{3}", lcFtpHostName, lcFtpPortno, lcFtpExtraPath, lofileinfo.Name), String.Format("ftp://{0}/{2}/{3}", lcFtpHostName, lcFtpPortno, lcFtpExtraPath, lofileinfo.Name))
                    Else
                        lcFtpAddress = IIf(lcFtpHostName.ToUpper.Contains("FTP:"), String.Format("{0}:{1}/{2}/{3}", lcFtpHostName, lcFtpPortno, lcFtpExtraPath, lofileinfo.Name), String.Format("ftp://{0}:{1}/{2}/{3}", lcFtpHostName, lcFtpPortno, lcFtpExtraPath, lofileinfo.Name))
                    End If
                End If
            Else

                If pAddDefaultPort Then
                    lcFtpAddress = IIf(lcFtpHostName.ToUpper.Contains("FTP:"), String.Format("{0}:{1}/{2}", lcFtpHostName, lcFtpPortno, lofileinfo.Name), String.Format("ftp://{0}:{1}/{2}", lcFtpHostName, lcFtpPortno, lofileinfo.Name))
                Else
                    If lcFtpPortno = "21" Then
                        lcFtpAddress = IIf(lcFtpHostName.ToUpper.Contains("FTP:"), String.Format("{0}/{2}", lcFtpHostName, lcFtpPortno, lofileinfo.Name), String.Format("ftp://{0}/{2}", lcFtpHostName, lcFtpPortno, lofileinfo.Name))
                    Else
                        lcFtpAddress = IIf(lcFtpHostName.ToUpper.Contains("FTP:"), String.Format("{0}:{1}/{2}", lcFtpHostName, lcFtpPortno, lofileinfo.Name), String.Format("ftp://{0}:{1}/{2}", lcFtpHostName, lcFtpPortno, lofileinfo.Name))
                    End If

                End If
            End If

            Logger.WriteLog(LogCategory.DebugLog, "lcFtpAddress  =" + lcFtpAddress)

            Try
                ' The local folder is checked before any network call, so a bad path is reported
                ' without contacting the server.
                If (lofileinfo.Directory.Exists = False) Then
                    ZensatroShowMessage("This filepath " & lofileinfo.Directory.FullName & " does not exist. Please Check", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                Dim ftpRequest As FtpWebRequest = CType(WebRequest.Create(lcFtpAddress), FtpWebRequest)
                ftpRequest.Credentials = New NetworkCredential(lcFtpUsername, lcFtpUserPwd)
                ftpRequest.Method = WebRequestMethods.Ftp.DownloadFile
                ftpRequest.Proxy = Nothing
                Using ftpResponse As FtpWebResponse = CType(ftpRequest.GetResponse, FtpWebResponse)
                Using responseStream As IO.Stream = ftpResponse.GetResponseStream()
                ' FileMode.Create truncates any existing local file before the copy begins.
                Using fs As New IO.FileStream(localFileFullName, IO.FileMode.Create, IO.FileAccess.ReadWrite)
                Dim buffer(2047) As Byte
                Dim readCount As Integer
                Do
                    ' Copies in 2048-byte chunks until Read returns 0. The final Write with a
                    ' count of 0 writes nothing.
                    readCount = responseStream.Read(buffer, 0, buffer.Length)
                    fs.Write(buffer, 0, readCount)
                Loop While Not readCount = 0
                responseStream.Close()
                fs.Flush()
                fs.Close()
                ftpResponse.Close()
                End Using
                End Using
                End Using
            Catch ftpload As WebException
                Dim statusCode As FtpStatusCode
                Dim statusDescr As String = ftpload.Message
                ' The server's status description replaces the generic message whenever the
                ' failure carries an FTP response.
                If TryCast(ftpload.Response, FtpWebResponse) IsNot Nothing Then
                    statusCode = TryCast(ftpload.Response, FtpWebResponse).StatusCode
                    statusDescr = TryCast(ftpload.Response(), FtpWebResponse).StatusDescription.ToString
                End If
                Try
                    ' The wrapper is thrown and caught at once so that it can be passed to
                    ' CatchOperations. That method then reports the original WebException's
                    ' location together with this status text as the message.
                    Throw New Exception(statusDescr, ftpload)
                Catch ex As Exception
                    CatchOperations(ex)
                End Try
                Return False
            Catch exuser As Exception
                CatchOperations(exuser)
                Return False
            End Try

        End If

        Return True
    End Function


End Module
