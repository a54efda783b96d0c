' Exports the selected UCC client registrations to the exchanges and shows what each exchange sent
' back. OnExport can first load per-exchange API upload settings into form fields. It then asks
' the user to confirm, builds and uploads one or more client files, and loops over each file and
' each selected exchange. For each pair it looks up the category type and file-name parts, removes
' a same-named file already on FTP, and runs the export procedure. Responses build up in
' moRejectLst, which feeds the result grids; per-exchange files can be merged into one file, and
' in API mode a status file is written and sent to processupload. Option Compare Text makes the
' "OK" checks, Select Case tests and file-name equality below case-insensitive.
Option Compare Text

Imports System.IO
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports System.Xml
Imports DevExpress.XtraSplashScreen
Imports CCMService
Imports CCMService.Common

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' lbuploadwithapi turns on the API path: it loads the upload settings, clears
    ''' modataAPIuploadstatus, calls uploadfiletoAPI for each matching file, and writes and uploads
    ''' a status file at the end. The method exits early when the grid is empty, the user answers
    ''' No, GenerateUccClientList or UploadFiles returns False, no category type is found, or an
    ''' existing FTP file cannot be deleted.
    ''' </summary>
    Private Sub OnExport(Optional lbuploadwithapi As Boolean = False)
        Dim actionlogVar As String
        ' Declared as String, so it holds the zero-padded count of data lines in the first file of
        ' a single-file merge. That text is later found in the merged header and replaced with the
        ' new count.
        Dim LcLoToALasthdr As String

        #Region "API Variable"
        If (lbuploadwithapi) Then
            Try
                Dim lcSqlStrapi As String = ""
                Dim ldt As New DataTable
                ' The fields below are read by column position, not by name, so the order of this
                ' column list must stay in step with the indexes used after FillData.
                lcSqlStrapi = "Select BSEUploadURL,BseUserID,BsePassword,BseMemberCode,BseRSAKey,NseUploadURL,NseAuthURL,NseMemberID,NsePassword,"
                lcSqlStrapi += "BSEMUploadURL,BsemUserID,BsemPassword,BsemMemberCode,BsemRSAKey,BseuploadVersion,"
                lcSqlStrapi += "MCXMemberCode, MCXALGOAESKEY, MCXTOKENURL, MCXADDURL, MCXUPDATEURL, MCXSEARCHURL,MCXAPIKEY , MCXTOKEN, MCXTokenIssueTime, MCXTokenExpiryTime "
                lcSqlStrapi += " From Admin_UploadParameters_Agm"
                ' When pbProClientCCM is 1, a random number is appended and the query text goes
                ' through EncryptSql before FillData, which also receives pbProClientCCM. Every
                ' query in this method follows the same pattern.
                If pbProClientCCM = 1 Then
                    RandomNum = CStr(Rnd())
                    lcSqlStrapi = lcSqlStrapi & "" & RandomNum

                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "Qrystr     : " + lcSqlStrapi)
                    lcSqlStrapi = Common.CommonCryptoEngine.EncryptSql(lcSqlStrapi, "")

                End If
                ldt = cnCommon.FillData(lcSqlStrapi, pbProClientCCM)
                ' Only the first row is used. If no row comes back, the form-level fields keep the
                ' values they already had.
                If Not ldt Is Nothing AndAlso ldt.Rows.Count > 0 Then

                    lcBSEUploadUrl = ldt.Rows(0)(0).ToString.Trim
                    lcBSEUserID = ldt.Rows(0)(1).ToString.Trim
                    lcBSEPassword = ldt.Rows(0)(2).ToString.Trim
                    lcBSEMemberCode = ldt.Rows(0)(3).ToString.Trim
                    lcBSERSAKey = ldt.Rows(0)(4).ToString.Trim
                    lcNSEUploadURL = ldt.Rows(0)(5).ToString.Trim
                    lcNSEAuthURL = ldt.Rows(0)(6).ToString.Trim
                    lcNSEMemberID = ldt.Rows(0)(7).ToString.Trim
                    lcNSEPassword = ldt.Rows(0)(8).ToString.Trim
                    lcBSEMuploadurl = ldt.Rows(0)(9).ToString.Trim
                    lcBSEMuserid = ldt.Rows(0)(10).ToString.Trim
                    lcBSEMpassword = ldt.Rows(0)(11).ToString.Trim
                    lcBSEMmembercode = ldt.Rows(0)(12).ToString.Trim
                    lcBSEuploadversion = ldt.Rows(0)(14).ToString.Trim
                    lcMCXMembercode = ldt.Rows(0)(15).ToString.Trim
                    LcMCXAESKEY = ldt.Rows(0)(16).ToString.Trim
                    LCMCXTOKENURL = ldt.Rows(0)(17).ToString.Trim
                    LCMCXADDURL = ldt.Rows(0)(18).ToString.Trim
                    LCMCXUPDATEURL = ldt.Rows(0)(19).ToString.Trim
                    LCMCXSEARCHURL = ldt.Rows(0)(20).ToString.Trim
                    LCMCXAPIKEY = ldt.Rows(0)(21).ToString.Trim
                    LCMCXTOKEN = ldt.Rows(0)(22).ToString.Trim
                    LCMCXTOKENISSUETIME = ldt.Rows(0)(23).ToString.Trim
                    LCMCXEXPIRETIME = ldt.Rows(0)(24).ToString.Trim
                End If
            Catch ex As Exception

                ' A failure while loading the settings is reported, but the export still goes on
                ' with whatever the fields already held.
                cnCommon.ErrorMsg(ex, Me)

            End Try

            ' Each API export starts with an empty status table; that table is written to the
            ' status text file and bound to grConAPIStatus at the end.
            modataAPIuploadstatus.Rows.Clear()
        End If


        #End Region

        Dim lcFirmID, lcExchangeID, lcMessageID, lcCatType As String

        ' The check uses the grid view's row count. With no rows, nothing is logged, generated or
        ' uploaded.
        If grvwClientList.RowCount = 0 Then
            cnCommon.ShowMessage("No record(s) for export", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Exit Sub
        Else
            lcMessageID = ""
            If cnCommon.ShowMessage("Are you sure want to export?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me).Equals(DialogResult.No) Then
                Exit Sub
            End If
        End If

        ' Both result grids are cleared so an interrupted run shows no results left over from the
        ' previous export.
        grConRejection.DataSource = Nothing
        grConExportDetail.DataSource = Nothing

        lcFirmID = leFirmname.EditValue
        lcExchangeID = leExchange.EditValue

        Dim lcExchange() As String
        ' The exchange editor holds a comma-separated list. For example, "X,Y" yields two entries,
        ' and every generated file is then processed once for X and once for Y.
        lcExchange = Split(lcExchangeID, ",")

        lcCatType = String.Empty
        Dim lcFilePathwitMess As String = "" & Now.ToString("") & ".txt"
        Dim lcFilePath As String = "" & lcFilePathwitMess

        Dim lcIsefileName As String = String.Empty
        Dim lcProcName As String = String.Empty
        Dim lcFilePart1 As String = String.Empty
        Dim lcFilePart2 As String = String.Empty
        Dim lcFilePart3 As String = String.Empty
        Dim lcExchSegment As String = String.Empty
        Dim ldtrejection As DataTable = Nothing
        Dim lcresp_message As String = String.Empty
        Dim lcTotalClientCount As Integer = 0

        ' A single list collects results for all files and all exchanges in this run. Only the
        ' single-file merge below replaces it.
        moRejectLst = New RejectionDetailList

        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.ExportUCC, NMENUAPPDETAILS.mnulduccregistration)

        ' The wait form stays up for the whole export. The normal exits and the outer Catch turn
        ' it off.
        WaitForm.Instance("StartProcess", Me) = True
        Try
            ' File 1 keeps the generated name as it is. File n uses the same name with ".txt"
            ' replaced by "_n.txt", so "Clients.txt" becomes "Clients_3.txt" for n = 3. This loop
            ' and the later one must build names the same way so they refer to the same files.
            If GenerateUccClientList(lcFilePathwitMess, lcFilePath) = False Then
                WaitForm.Instance("StartProcess") = False
                Exit Sub
            End If

            Common.Logger.WriteLog(Common.LogCategory.GENERAL, "AddParameters Start")

            ' lnnooffiles sets how many files are uploaded here and how many times the result loop
            ' below runs.
            If lnnooffiles = 1 Then
                If UploadFiles(pbProcessFilePath, lcFilePathwitMess) = False Then
                    WaitForm.Instance("StartProcess") = False
                    Exit Sub
                End If
            Else
                For lnfileno As Integer = 1 To lnnooffiles
                    Dim lnbatchcount As Integer = 0
                    Dim lcFileNameWithPath As String = ""
                    If lnfileno = 1 Then
                        lcFileNameWithPath = lcFilePathwitMess
                    Else
                        Dim lcFileNoNew As String = "_" & CStr(lnfileno) & ".txt"
                        lcFileNameWithPath = lcFilePathwitMess.Replace(".txt", lcFileNoNew)

                    End If

                    If UploadFiles(pbProcessFilePath, lcFileNameWithPath) = False Then
                        WaitForm.Instance("StartProcess") = False
                        Exit Sub
                    End If

                Next

            End If

            Common.Logger.WriteLog(Common.LogCategory.GENERAL, "CCM_UccRegistration_Export_Api : EXTRACT INSERTED DATA FROM CCM_UccRegistration")

            Dim ln1stBatchRowCount As Integer = 0

            ' Second pass over the same files. Each uploaded file is now processed against every
            ' selected exchange.
            For lnFileCount As Integer = 1 To lnnooffiles

                Dim lnFileNumber As Integer = 0
                Dim loFileName As String = ""
                ' Reset for each file. In single-file mode it collects the response file names as
                ' "a;b;c;" for the merge after the exchange loop.
                actionlogVar = String.Empty

                If lnFileCount = 1 Then
                    loFileName = lcFilePathwitMess
                Else
                    Dim lcFileNoNew As String = "_" & CStr(lnFileCount) & ".txt"
                    loFileName = lcFilePathwitMess.Replace(".txt", lcFileNoNew)
                End If

                For Each strExchange In lcExchange

                    Dim lcQrystrlp As String
                    Dim ldtExchange As DataTable

                    ' Single quotes in the firm and exchange values are doubled before they go
                    ' into the query text, so "O'X" becomes "O''X".
                    lcQrystrlp = "" & Replace(lcFirmID, "'", "''") & "" & Replace(strExchange, "'", "''") & ""
                    If pbProClientCCM = 1 Then
                        RandomNum = CStr(Rnd())
                        lcQrystrlp = lcQrystrlp & "" & RandomNum
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "Qrystr     : " & lcQrystrlp)
                        lcQrystrlp = Common.CommonCryptoEngine.EncryptSql(lcQrystrlp, "")
                    End If
                    ldtExchange = cnCommon.FillData(lcQrystrlp, pbProClientCCM)
                    ' lcCatType is not reset per exchange. An exchange with no row reuses the
                    ' previous exchange's value, and the empty check below stops the export only
                    ' when no value has been found yet.
                    If Not ldtExchange Is Nothing AndAlso ldtExchange.Rows.Count > 0 Then
                        lcCatType = cnCommon.GetDbValue(Of String)(ldtExchange.Rows(0)("").Trim)
                        lcExchSegment = cnCommon.GetDbValue(Of String)(ldtExchange.Rows(0)(""))
                    End If
                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "" & lcCatType)
                    If String.IsNullOrEmpty(lcCatType) Then
                        WaitForm.Instance("StartProcess") = False
                        cnCommon.ShowMessage("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, Me)
                        Exit Sub
                    End If

                    ' A second lookup, keyed by firm, exchange and user, supplies the three parts
                    ' that GetFileName combines with the category type and segment.
                    lcQrystrlp = "" & Replace(lcFirmID, "'", "''") & "" & Replace(strExchange, "'", "''") & "" & Replace(pbUserId, "'", "''") & ""
                    If pbProClientCCM = 1 Then
                        RandomNum = CStr(Rnd())
                        lcQrystrlp = lcQrystrlp & "" & RandomNum
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "Qrystr     : " & lcQrystrlp)
                        lcQrystrlp = Common.CommonCryptoEngine.EncryptSql(lcQrystrlp, "")
                    End If
                    ldtExchange = cnCommon.FillData(lcQrystrlp, pbProClientCCM)
                    If Not ldtExchange Is Nothing AndAlso ldtExchange.Rows.Count > 0 Then
                        lcFilePart1 = cnCommon.GetDbValue(Of String)(Trim(ldtExchange.Rows(0)("")))
                        lcFilePart2 = cnCommon.GetDbValue(Of String)(Trim(ldtExchange.Rows(0)("")))
                        lcFilePart3 = cnCommon.GetDbValue(Of String)(Trim(ldtExchange.Rows(0)("")))
                    End If

                    ' SetBatchNo runs for each exchange before the file name is built.
                    SetBatchNo(strExchange)
                    lcIsefileName = GetFileName(lcCatType, lcFilePart1, lcFilePart2, lcFilePart3, lcExchSegment)
                    ' For files after the first, the exchange file name gets the same "_n"
                    ' numbering as the uploaded file.
                    If Not lnFileCount = 1 Then
                        lcIsefileName = lcIsefileName.Replace("", "_" & CStr(lnFileCount) & "")
                    End If
                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "")

                    Try
                        Dim lcFtpPath As String = ""
                        Dim loFtpStatus As Tuple(Of Boolean, Integer)
                        ' With no FTP folder, the trimmed URL is used alone. Otherwise trailing
                        ' slashes are trimmed from the URL before the folder and a backslash are
                        ' appended.
                        If pbFtpFolder.Trim() = "" Or pbFtpFolder = "" Then
                            lcFtpPath = Trim(pbFtpUrl)
                        Else
                            lcFtpPath = Trim(pbFtpUrl).TrimEnd("/"c) & "" & pbFtpFolder.Trim() & "\"
                        End If
                        ' CheckFtpFile returns a pair whose first item says whether the file
                        ' already exists. An existing file is deleted so the new export does not
                        ' clash with it. A Nothing result is only logged, and if the delete fails
                        ' the splash screen is closed and the export stops.
                        loFtpStatus = cnCommon.CheckFtpFile(lcFtpPath & lcIsefileName, lcIsefileName, Nothing)
                        If loFtpStatus Is Nothing Then
                            Common.Logger.WriteLog(Common.LogCategory.DEBUG, "")
                        Else
                        Common.Logger.WriteLog(Common.LogCategory.DEBUG, "" & loFtpStatus.Item1)
                        Common.Logger.WriteLog(Common.LogCategory.DEBUG, "" & loFtpStatus.Item2)
                        If loFtpStatus.Item1 Then
                            Common.Logger.WriteLog(Common.LogCategory.GENERAL, "")
                            If Not DeleteFTPFile(lcFtpPath & lcIsefileName) Then
                                Common.Logger.WriteLog(Common.LogCategory.GENERAL, "")
                                SplashScreenManager.CloseForm(False)
                                Exit Sub
                            End If
                        End If
                        End If
                    Catch ex As Exception
                        cnCommon.ErrorMsg(ex, Me)
                    End Try

                    Try
                        lcresp_message = String.Empty
                        ldtrejection = Nothing
                        Dim loParameters As New ArrayList
                        ' When AddParameters fails, the exchange is recorded with its file name
                        ' switched from SignedDocument.txt to Response.txt and the selected client
                        ' count. The procedure is then skipped for this exchange.
                        If Not AddParameters(loParameters, lcProcName, lcCatType, lcFirmID, loFileName, strExchange, lcIsefileName, lbuploadwithapi) Then
                            lcIsefileName = lcIsefileName.Replace("SignedDocument.txt", "Response.txt")
                            moRejectLst.Add(strExchange, "" & strExchange & "", lcIsefileName, Nothing, SelectedClientCount())
                            Continue For
                        End If
                        WaitForm.Instance("StartProcess") = True
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "")
                        ' The reject-grid query goes to ExecuteProcedure as a one-item list,
                        ' appended and encrypted the same way as the other queries. The
                        ' procedure's reply comes back in lcresp_message.
                        Dim lcRejectQuery As String = GetQueryRejectGrid() & ""
                        Dim loQueryList As New ArrayList
                        loQueryList.Add(lcRejectQuery)
                        If pbProClientCCM = "1" Then
                            RandomNum = CStr(Rnd())
                            loQueryList(0) &= "" & RandomNum
                            Common.Logger.WriteLog(Common.LogCategory.GENERAL, "Qrystr     : " & loQueryList(0))
                            loQueryList(0) = Common.CommonCryptoEngine.EncryptSql(loQueryList(0), "")
                            Common.Logger.WriteLog(Common.LogCategory.GENERAL, "" & loQueryList(0))
                        End If
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "CCM_UccRegistration_Export_Api : PROCEDURE CALLED")
                        Dim ldsResult As DataSet
                        ldsResult = ExecuteProcedure(lcProcName, loParameters, 1, loQueryList, lcresp_message)
                        ' The first two characters decide success. A reply shorter than two
                        ' characters throws here, and the Catch below logs it and shows the stack
                        ' trace.
                        If lcresp_message.Substring(0, 2) <> "OK" Then
                            cnCommon.ShowMessage(lcresp_message, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        End If
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "")
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "" & lcresp_message.Trim())
                        ' The first table of the result set holds the rejection rows that are
                        ' stored with this exchange's entry.
                        If ldsResult IsNot Nothing Then
                            ldtrejection = ldsResult.Tables(0)
                        End If
                        WaitForm.Instance("StartProcess") = True
                    Catch ex As Exception
                        Common.Logger.WriteLog(Common.LogCategory.GENERAL, "" & lcresp_message)
                        cnCommon.ErrorMsg(ex.StackTrace, Me)
                    End Try

                    Dim lcMessageDetails As Tuple(Of String)
                    lcTotalClientCount = SelectedClientCount()
                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "Selected client count : " & lcTotalClientCount)
                    ' Item1 of the parsed reply is a semicolon-separated list of file names. For
                    ' example, "a.txt;b.txt" gives two entries, each recorded and, in API mode,
                    ' uploaded.
                    lcMessageDetails = GetMessageDetails(lcresp_message)

                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "CCM_UccRegistration_Export_Api : MESSAGEDETAILS")
                    If Not String.IsNullOrEmpty(lcMessageDetails.Item1) Then

                        Dim llfirstnsecliwritten As Integer = 0

                        Dim strArray() As String = lcMessageDetails.Item1.Split(";")

                        For Each lcrejmessage As String In strArray
                            If llfirstnsecliwritten = 0 Then
                                ' Each returned name gets its own entry carrying the exchange, the
                                ' full reply, the rejection table and the selected client count.
                                moRejectLst.Add(strExchange, lcresp_message, lcrejmessage.Trim, ldtrejection, lcTotalClientCount)
                                Common.Logger.WriteLog(Common.LogCategory.GENERAL, "CCM_UccRegistration_Export_Api : MOREJECTLISTADD")

                                ' In single-file mode the name is queued for the merge and, unless
                                ' boolnofile is set, moved from FTP into pbProcessFilePath, where
                                ' the merge reads it.
                                If chkSingleFile.Checked Then

                                    actionlogVar = actionlogVar & lcrejmessage.Trim & ";"
                                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "CCM_UccRegistration_Export_Api : SINGLE FILE CHECKED")
                                    If Not boolnofile Then
                                        Dim lcReturnValue As Boolean = MoveFTPFile(pbProcessFilePath, lcrejmessage.Trim)
                                    End If
                                End If
                            Else

                                moRejectLst.Add(strExchange, lcresp_message, lcrejmessage.Trim, Nothing, lcTotalClientCount)

                            End If

                        Next
                    Else
                        ' With no names in the reply, the generated file name, with
                        ' SignedDocument.txt switched to Response.txt, is recorded instead.
                        lcIsefileName = lcIsefileName.Replace("SignedDocument.txt", "Response.txt")

                        moRejectLst.Add(strExchange, lcresp_message, lcIsefileName, ldtrejection, lcTotalClientCount)

                    End If

                    ' API mode reuses lcIsefileName as the loop variable. For each returned name,
                    ' or the single generated name, whose category type matches the listed cases,
                    ' the file is moved from FTP (unless boolnofile) and passed to
                    ' uploadfiletoAPI.
                    If lbuploadwithapi Then
                        If Not String.IsNullOrEmpty(lcMessageDetails.Item1) Then

                            Dim llfirstnsecliwritten As Integer = 0

                            Dim strArray() As String = lcMessageDetails.Item1.Split(";")

                            For Each lcIsefileName In strArray
                                Select Case lcCatType
                                    Case "", "", "", "", "", "", "", ""
                                        If boolnofile = False Then
                                            MoveFTPFile(pbProcessFilePath, lcIsefileName)
                                        End If
                                        Dim result = uploadfiletoAPI(strExchange, lcCatType, lcIsefileName)
                                End Select
                            Next
                        Else

                            Select Case lcCatType
                                Case "", "", "", "", "", "", "", ""
                                    If boolnofile = False Then
                                        Dim lcMoved As Boolean = MoveFTPFile(pbProcessFilePath, lcIsefileName)
                                    End If
                                    Dim result = uploadfiletoAPI(strExchange, lcCatType, lcIsefileName)
                            End Select

                        End If

                    End If
                Next

                ' The trailing ";" is removed and the first name becomes the target. For "a;b;c",
                ' file a is kept whole and b and c are appended without their first (header) line.
                If chkSingleFile.Checked AndAlso Not String.IsNullOrEmpty(actionlogVar) Then
                    actionlogVar = actionlogVar.Substring(0, actionlogVar.Length - 1)
                    Dim lcfilepathfirst As String = ""
                    Dim lcfilenamearray() As String = actionlogVar.Split(";")
                    Dim afterwritefilepath As String = lcfilenamearray(0).ToString()
                    For Each lcfile As String In lcfilenamearray
                        lcfilepathfirst = pbProcessFilePath & "\" & lcfile.ToString().Trim()
                        If lcfile = afterwritefilepath Then
                            ' The target file is read, deleted, recreated and rewritten with the
                            ' same lines. The data-line count is then taken from it.
                            Dim ontextssss As String() = System.IO.File.ReadAllLines(lcfilepathfirst)
                            System.IO.File.Delete(pbProcessFilePath & "\" & lcfile)

                            Dim Data As System.IO.FileStream
                            Data = System.IO.File.Create(pbProcessFilePath & "\" & afterwritefilepath)
                            Data.Close()

                            System.IO.File.WriteAllLines(pbProcessFilePath & "\" & afterwritefilepath, ontextssss)
                            ' For example, a target of 11 lines gives 10, which pads to "00010".
                            LcLoToALasthdr = System.Convert.ToInt32(ontextssss.Count) - 1
                            LcLoToALasthdr = LcLoToALasthdr.PadLeft(5, "0")

                        Else
                            ' Skip(1) drops each later file's header so the merged file has only
                            ' one header.
                            Dim textbelowheader() As String = System.IO.File.ReadAllLines(lcfilepathfirst).Skip(1).ToArray()
                            System.IO.File.AppendAllLines(pbProcessFilePath & "\" & afterwritefilepath, textbelowheader)

                        End If

                    Next
                    grConRejection.DataSource = Nothing
                    grConRejection.DataSource = moRejectLst.GetRejDataAllExch()

                    ' The header count is rebuilt from the merged file. With 26 lines, "00010" in
                    ' the header is replaced by "00025", and every occurrence of that text in the
                    ' header line is swapped.
                    Dim firstline() As String = System.IO.File.ReadAllLines(Path.Combine(pbProcessFilePath, afterwritefilepath))
                    Dim firstlinesinglefile As String = firstline(0)

                    ' The rejection grid was bound just above with every exchange's data. The
                    ' detail list is then reset so it holds only the merged file, tagged with the
                    ' first exchange and the last reply.
                    moRejectLst = New RejectionDetailList
                    firstlinesinglefile = firstline(0).Replace(LcLoToALasthdr, (System.Linq.Enumerable.Count(firstline) - 1).ToString().PadLeft(5, "0"))

                    Dim afterheaderchneg(0) As String
                    afterheaderchneg(0) = firstlinesinglefile

                    ' The merged file is deleted and rebuilt as the corrected header followed by
                    ' the remaining lines.
                    System.IO.File.Delete(pbProcessFilePath & "\" & afterwritefilepath)

                    Dim Data2 As System.IO.FileStream
                    Data2 = System.IO.File.Create(pbProcessFilePath & "\" & afterwritefilepath)
                    Data2.Close()

                    System.IO.File.WriteAllLines(pbProcessFilePath & "\" & afterwritefilepath, afterheaderchneg)
                    System.IO.File.AppendAllLines(pbProcessFilePath & "\" & afterwritefilepath, firstline.Skip(1).ToArray())
                    moRejectLst.Add(lcExchange(0), lcresp_message, afterwritefilepath, ldtrejection, lcTotalClientCount)

                Else

                    ' Without a merge, the rejection grid shows the combined data of all exchanges
                    ' gathered so far.
                    grConRejection.DataSource = Nothing
                    grConRejection.DataSource = moRejectLst.GetRejDataAllExch()

                End If

                ' The detail grid is rebound after every file, so it shows everything collected up
                ' to that file.
                grConExportDetail.DataSource = moRejectLst.RejectionList
                grVwExportDetail.ExpandAllGroups()

                If lbuploadwithapi Then
                    Dim createtxtstring As String = String.Empty

                    ' Each status row becomes one comma-joined line of its first five columns plus
                    ' a trailing comma, and a blank line closes the file. The file name carries a
                    ' yyyyMMddHHmmss timestamp.
                    If modataAPIuploadstatus.Rows.Count > 0 Then
                        Dim lcfilename As String = "UCC_API_Export" & Format(Now, "yyyyMMddHHmmss") & ".txt"
                        Dim objcearteCSVP As New StreamWriter(pbProcessFilePath & "\" & lcfilename, False, System.Text.Encoding.Default)
                        For llcount = 0 To modataAPIuploadstatus.Rows.Count - 1
                            createtxtstring = modataAPIuploadstatus.Rows(llcount)(0).ToString.Trim & ","
                            createtxtstring = createtxtstring & modataAPIuploadstatus.Rows(llcount)(1).ToString.Trim & ","
                            createtxtstring = createtxtstring & modataAPIuploadstatus.Rows(llcount)(2).ToString.Trim & ","
                            createtxtstring = createtxtstring & modataAPIuploadstatus.Rows(llcount)(3).ToString.Trim & ","
                            createtxtstring = createtxtstring & modataAPIuploadstatus.Rows(llcount)(4).ToString.Trim & ","
                            ' Pass or Reject comes from the chkmodifieddata checkbox, so every
                            ' line in one run gets the same value.
                            createtxtstring = createtxtstring & IIf(chkmodifieddata.Checked, "Pass", "Reject") & ","

                            objcearteCSVP.WriteLine(createtxtstring)

                        Next
                        objcearteCSVP.WriteLine("")
                        objcearteCSVP.Close()

                        ' If the status file cannot be uploaded, the method returns before
                        ' processupload and before the API status grid is bound.
                        If UploadFiles(pbProcessFilePath, lcfilename) = False Then
                            Exit Sub
                        End If

                        ' The entries use a "label=Name:value" form for the master code, user,
                        ' file name and sub-transaction type. They go to processupload with the
                        ' compliance key, the token and the first compliance URL.
                        Dim PartyMasterArr As New ArrayList
                        PartyMasterArr.Add("")
                        PartyMasterArr.Add("label=Mastercode:" & leFirmname.EditValue)
                        PartyMasterArr.Add("label=USERID:" & pbUserId)
                        PartyMasterArr.Add("label=FILENAME:" & lcfilename)
                        PartyMasterArr.Add("label=SUBTRANSTYPE:" & pbsubTranCodeMnG)

                        Dim lcMasterMsg As String = String.Empty
                        lcMasterMsg = processupload("", PartyMasterArr, pbComplianceApiKey, pbComplianceToken, pbComplianceUrls(0), 1)

                        ' A reply that does not start with "OK" is shown to the user without its
                        ' first two characters.
                        If Mid(lcMasterMsg, 1, 2) <> "OK" Then

                            cnCommon.ShowMessage(lcMasterMsg.Substring(2), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)

                        End If

                    End If

                    ' In API mode the status tab is brought forward; otherwise the export detail
                    ' tab is.
                    grConAPIStatus.DataSource = Nothing
                    grConAPIStatus.DataSource = modataAPIuploadstatus
                    tabCtrlGrid.SelectedTabPage = tabpgAPIUploadstatus
                Else
                    tabCtrlGrid.SelectedTabPage = tabpgExpDetail
                    Common.Logger.WriteLog(Common.LogCategory.GENERAL, "Msg = CompleteExport")
                End If
            Next

            ' The wait form closes only after all files have been processed. Any error not caught
            ' earlier lands in the Catch, which also closes it and reports the error.
            WaitForm.Instance("StartProcess") = False
        Catch ex As Exception
            WaitForm.Instance("StartProcess") = False
            cnCommon.ErrorMsg(ex, Me)
        End Try

    End Sub
End Class
