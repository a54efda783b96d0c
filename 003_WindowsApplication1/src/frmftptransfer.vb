' Runs a fixed, ordered chain of per-file steps from a button click: each name is looked up under
' DirZENSATRO, then passed with that directory to Eksekutor, and the chain moves to the next name
' only when that step returns True. The first missing or failed file therefore ends the run and
' skips every later name. A single wait dialog, held in WDF, is replaced before each step and
' disposed on every way out of the chain. FtpUpload sends one local file from a directory to
' FTPServer with UserName and Password, and reports success as a Boolean. Option Compare Text
' makes the = string comparisons below case-insensitive, including the empty-server test and the
' leading-slash test.
Option Compare Text
Imports System.IO
Imports System.Net
''' <summary>
''' Uploads a fixed list of files from DirZENSATRO to the configured FTP server one by one, stopping
''' at the first file that is missing or fails.
''' </summary>
Public Class frmftptransfer
    ''' <summary>
    ''' Holds the one wait dialog that is current at any moment. The click handler disposes it
    ''' before creating the next, so no two dialog instances from this form are alive together.
    ''' </summary>
    Private WDF As DevExpress.Utils.WaitDialogForm

    ''' <summary>
    ''' The nesting fixes the order of the names: VfmDocuments is only tried after SPcmmSettings
    ''' succeeds, and so on down to vmCoBankIdentity. Reordering or inserting a name means moving a
    ''' whole If block and its matching Else. Because each Else only disposes the dialog, a failure
    ''' anywhere ends the handler with no further uploads.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The first dialog is created before the first check so that it covers the whole first
        ' step, including the file test and the call to Eksekutor.
        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")

        ' ProductExists has already shown its own failure or success message by the time this test
        ' runs. This handler adds no message of its own on either branch.
        If ProductExists("SPcmmSettings") = True Then
            ' The finished step's dialog is disposed before the next one is created. This keeps
            ' WDF pointing at exactly one live dialog, which the matching Else further down relies
            ' on when it disposes it.
            WDF.Dispose()
            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
            If ProductExists("VfmDocuments") = True Then
                WDF.Dispose()
                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                If ProductExists("VfmLonOverdueTemp") = True Then
                    WDF.Dispose()
                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                    If ProductExists("VfmMortgageAuditSchTemp") = True Then
                        WDF.Dispose()
                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                        If ProductExists("VspLoanMailingTemp") = True Then
                            WDF.Dispose()
                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                            If ProductExists("VspSmsMlmGeneralTemp") = True Then
                                WDF.Dispose()
                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                If ProductExists("TransH") = True Then
                                    WDF.Dispose()
                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                    ' The file names are passed exactly as written. ProductExists
                                    ' joins each one to DirZENSATRO with a "/" and sends it to
                                    ' Eksekutor with a leading "/", so Base is looked up as
                                    ' DirZENSATRO/Base.
                                    If ProductExists("Base") = True Then
                                        WDF.Dispose()
                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                        If ProductExists("Vfmloanmast") = True Then
                                            WDF.Dispose()
                                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                            If ProductExists("vMonitoringUpc") = True Then
                                                WDF.Dispose()
                                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                If ProductExists("vMonitoringDue") = True Then
                                                    WDF.Dispose()
                                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                    If ProductExists("CoTransH") = True Then
                                                        WDF.Dispose()
                                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                        If ProductExists("SpUdGeneralTemp") = True Then
                                                            WDF.Dispose()
                                                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                            If ProductExists("vPortfolioDetil") = True Then
                                                                WDF.Dispose()
                                                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                If ProductExists("vLoanLol") = True Then
                                                                    WDF.Dispose()
                                                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                    If ProductExists("VM_CMM_LOAN_DEV") = True Then
                                                                        WDF.Dispose()
                                                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                        If ProductExists("groupagenda") = True Then
                                                                            WDF.Dispose()
                                                                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                            If ProductExists("Ptt_level_level_jabatan") = True Then
                                                                                WDF.Dispose()
                                                                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                If ProductExists("Mvf_Teregistrasi") = True Then
                                                                                    WDF.Dispose()
                                                                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                    If ProductExists("Mvf_Gol_Sistem_wil") = True Then
                                                                                        WDF.Dispose()
                                                                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                        If ProductExists("oto_price") = True Then
                                                                                            WDF.Dispose()
                                                                                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                            If ProductExists("assetlist") = True Then
                                                                                                WDF.Dispose()
                                                                                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                If ProductExists("assetlistdetail") = True Then
                                                                                                    WDF.Dispose()
                                                                                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                    If ProductExists("ASSETDOCLIST") = True Then
                                                                                                        WDF.Dispose()
                                                                                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                        If ProductExists("ASSETACTION") = True Then
                                                                                                            WDF.Dispose()
                                                                                                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                            If ProductExists("assetuserlist") = True Then
                                                                                                                WDF.Dispose()
                                                                                                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                If ProductExists("SpAsGeneralTemp") = True Then
                                                                                                                    WDF.Dispose()
                                                                                                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                    If ProductExists("WorkAssignments") = True Then
                                                                                                                        WDF.Dispose()
                                                                                                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                        If ProductExists("vCoInstitutionList") = True Then
                                                                                                                            WDF.Dispose()
                                                                                                                            WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                            If ProductExists("VM_INSTITUTION_LIST") = True Then
                                                                                                                                WDF.Dispose()
                                                                                                                                WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                                If ProductExists("LoanSubProductType") = True Then
                                                                                                                                    WDF.Dispose()
                                                                                                                                    WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                                    If ProductExists("AuctionSchedule") = True Then
                                                                                                                                        WDF.Dispose()
                                                                                                                                        WDF = New DevExpress.Utils.WaitDialogForm("Please Wait...", "working...")
                                                                                                                                        ' This is the last name in the chain. Success and
                                                                                                                                        ' failure end the same way, by disposing the dialog,
                                                                                                                                        ' because there is no further step to start.
                                                                                                                                        If ProductExists("vmCoBankIdentity") = True Then
                                                                                                                                            ' After this dispose, WDF still refers to a disposed
                                                                                                                                            ' dialog until the next click replaces it.
                                                                                                                                            WDF.Dispose()
                                                                                                                                        Else
                                                                                                                                            ' The last file failed or was missing. ProductExists
                                                                                                                                            ' has already reported that, so only the dialog is
                                                                                                                                            ' closed.
                                                                                                                                            WDF.Dispose()
                                                                                                                                        End If
                                                                                                                                    Else
                                                                                                                                        ' A failure at this depth leaves vmCoBankIdentity
                                                                                                                                        ' untried. Each outer Else likewise skips every name
                                                                                                                                        ' nested inside its If.
                                                                                                                                        WDF.Dispose()
                                                                                                                                    End If
                                                                                                                                Else
                                                                                                                                    WDF.Dispose()
                                                                                                                                End If
                                                                                                                            Else
                                                                                                                                WDF.Dispose()
                                                                                                                            End If
                                                                                                                        Else
                                                                                                                            WDF.Dispose()
                                                                                                                        End If
                                                                                                                    Else
                                                                                                                        WDF.Dispose()
                                                                                                                    End If
                                                                                                                Else
                                                                                                                    WDF.Dispose()
                                                                                                                End If
                                                                                                            Else
                                                                                                                WDF.Dispose()
                                                                                                            End If
                                                                                                        Else
                                                                                                            WDF.Dispose()
                                                                                                        End If
                                                                                                    Else
                                                                                                        WDF.Dispose()
                                                                                                    End If
                                                                                                Else
                                                                                                    WDF.Dispose()
                                                                                                End If
                                                                                            Else
                                                                                                WDF.Dispose()
                                                                                            End If
                                                                                        Else
                                                                                            WDF.Dispose()
                                                                                        End If
                                                                                    Else
                                                                                        WDF.Dispose()
                                                                                    End If
                                                                                Else
                                                                                    WDF.Dispose()
                                                                                End If
                                                                            Else
                                                                                WDF.Dispose()
                                                                            End If
                                                                        Else
                                                                            WDF.Dispose()
                                                                        End If
                                                                    Else
                                                                        WDF.Dispose()
                                                                    End If
                                                                Else
                                                                    WDF.Dispose()
                                                                End If
                                                            Else
                                                                WDF.Dispose()
                                                            End If
                                                        Else
                                                            WDF.Dispose()
                                                        End If
                                                    Else
                                                        WDF.Dispose()
                                                    End If
                                                Else
                                                    WDF.Dispose()
                                                End If
                                            Else
                                                WDF.Dispose()
                                            End If
                                        Else
                                            WDF.Dispose()
                                        End If
                                    Else
                                        WDF.Dispose()
                                    End If
                                Else
                                    WDF.Dispose()
                                End If
                            Else
                                WDF.Dispose()
                            End If
                        Else
                            WDF.Dispose()
                        End If
                    Else
                        WDF.Dispose()
                    End If
                Else
                    WDF.Dispose()
                End If
            Else
                WDF.Dispose()
            End If
        Else
            ' The very first file, SPcmmSettings, failed. Only the first dialog exists at this
            ' point, and it is closed here.
            WDF.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the local file exists and Eksekutor returns True for it. Each outcome
    ''' that stops the chain returns False: a missing file with a message naming the full path, and
    ''' an Eksekutor failure with no message from this function.
    ''' </summary>
    Private Function ProductExists(ByVal productName As String) As Boolean
        ' File.Exists also returns False for a directory, an invalid path, or a path the process
        ' cannot read, so those cases take the same failure branch. The local path is built as
        ' DirZENSATRO & "/" & name, for example DirZENSATRO/Base.
        If File.Exists(DirZENSATRO & "/" & productName) = False Then
            ' The message shows the exact path that was tested, which helps tell a wrong
            ' DirZENSATRO apart from a missing file.
            MsgBox("Data gagal di upload file " & DirZENSATRO & "/" & productName)
            ' Returning False here stops the caller's chain before Eksekutor is reached, so
            ' nothing is attempted for a file that is not on disk.
            Return False
        Else
            ' subResult carries Eksekutor's outcome. It decides both whether the success message
            ' appears and what the caller sees.
            Dim subResult As Boolean
            ' The directory and the name are passed separately, and the name keeps a leading "/".
            ' For Base the arguments are DirZENSATRO and "/Base".
            subResult = Eksekutor(DirZENSATRO, "/" & productName)
            ' Exit Function returns the Boolean default, False, without showing the success
            ' message. The caller treats this exactly like a missing file.
            If subResult = False Then Exit Function
            ' The success message only appears after Eksekutor has returned True. One message box
            ' per uploaded file is shown before the chain moves on.
            Dim dt As MsgBoxResult = MsgBox(productName & " berhasil di upload.")
            Return True
        End If
    End Function
    ''' <summary>
    ''' Fills DateEdit1 with the current month and year in M.yyyy form: the month without a leading
    ''' zero, a dot, then the four-digit year. Months 1 to 9 therefore produce a string one
    ''' character shorter than months 10 to 12.
    ''' </summary>
    Private Sub frmftptransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The formatted text is assigned through Text rather than a date value, so the control has
        ' to accept the M.yyyy string as typed input.
        DateEdit1.Text = Format((DateTimeNow), "M.yyyy")
        Dim filePath As Boolean
        ' Focus moves the input cursor to TextEdit1 when the form loads. It returns whether the
        ' control accepted focus.
        filePath = TextEdit1.Focus
    End Sub

    ''' <summary>
    ''' Uploads localDir/remoteFile to FTPServer followed by remoteFile, where remoteFile has had
    ''' one leading "/" removed. It returns True only if the whole file was written to the request
    ''' stream without an exception. Every other path returns the Boolean default, False.
    ''' </summary>
    Private Function FtpUpload(ByVal localDir As String, remoteFile As String) As Boolean
        ' lResult stays False on every path except the one that finishes the write. The function's
        ' return value is only set from it at the end of that path.
        Dim lResult As Boolean = False
        'Buat objek permintaan
        Try
            'Atur jalur direktori beserta nama file
            If FTPServer = "" Then
                ' An empty FTPServer stops the upload before any request is built or any file is
                ' read. Only this message is shown.
                Dim dtss = MsgBox("Data tidak ada server tujuan ada FTP untuk proses data monitoring cabang task,hubugin lagi, nanti data monitoring cabang task tidak bisa jalan sampai FTP nya di isi")
                ' The function result has not been assigned yet, so this exit returns False.
                Exit Function
            Else
                ' One leading "/" is removed, so "/Base" becomes "Base" for both the remote URI
                ' and the local path. An empty remoteFile makes Substring throw, and that lands in
                ' the Catch below with a False result.
                If remoteFile.ToString.Substring(0, 1) = "/" Then
                    ' Only the first character is removed, so "//Base" becomes "/Base" and keeps
                    ' one slash.
                    remoteFile = remoteFile.ToString.Substring(1)
                End If
                ' FTPServer and the file name are joined with no separator. FTPServer must
                ' therefore end with its own "/" for the name to land inside that folder. The
                ' result of WebRequest.Create is narrowed to FtpWebRequest, so a non-FTP address
                ' throws here and is caught below.
                Dim ftps As FtpWebRequest = WebRequest.Create(Trim(FTPServer) & Trim(remoteFile))
                'Atur kredensial
                ftps.Credentials = New NetworkCredential(UserName, Password)
                ' UploadFile sends the bytes as a new remote file under that name. Setting Proxy
                ' to Nothing makes the request connect directly instead of through any configured
                ' proxy.
                ftps.Method = WebRequestMethods.Ftp.UploadFile
                'Konfigurasi konektivitas
                ftps.Proxy = Nothing
                'Baca data file source
                Dim chLocal() As Byte = File.ReadAllBytes(Trim(localDir) & "/" & Trim(remoteFile))
                'Mengatur dan membuka aliran permintaan
                Dim requestStream As System.IO.Stream = ftps.GetRequestStream()
                ' The inner Try ensures the request stream is closed even if Write throws. The
                ' exception still propagates to the outer Catch afterwards.
                Try
                    ' The whole file has already been read into memory, so it is sent in a single
                    ' Write. Its length sets how much memory a large file takes during the upload.
                    requestStream.Write(chLocal, 0, chLocal.Length)
                Finally
                    'tup stream
                    requestStream.Close()
                    ' Close has already released the stream before this call. Both calls run
                    ' whether or not the Write succeeded.
                    requestStream.Dispose()
                End Try
                'memberikan hasil sukses
                lResult = True
                ' This is the only assignment to the function result. Reaching it means the bytes
                ' were written and the stream was closed without an exception.
                FtpUpload = lResult
            End If
        Catch ex As Exception
            ' Any exception raised while building the request, reading the local file, opening the
            ' stream or writing to it ends here. ErMsg is given the exception and this form, and
            ' the function then returns False.
            ErMsg(ex, Me)
        End Try
    End Function
End Class
