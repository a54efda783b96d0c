' Uploads a fixed, ordered list of CSV files from the local output folder, one at a time, and
' stops at the first one that fails. For each file the click handler shows a DevExpress wait
' dialog, stored in the shared lofrm field, then calls transferfiles and disposes the dialog
' whether the step passed or not. transferfiles checks that the file exists locally, hands it to
' Ftptransfer and reports each success in its own message box. FtptransferTest is a separate
' upload routine built on FtpWebRequest, and the click handler does not call it. Option Compare
' Text makes string comparisons with = in this file case-insensitive.
Option Compare Text

Public Class frmftptransfer
    ''' <summary>
    ''' Reassigned for every file. Each step disposes it on both the success and the failure path
    ''' before the next New, so only one wait dialog is open at a time.
    ''' </summary>
    Private lofrm As DevExpress.Utils.WaitDialogForm
    ''' <summary>
    ''' Files go in the order written here. An early exit leaves later files unsent, and files
    ''' already uploaded stay on the server.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
     

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file inparam ")
        ' transferfiles has already shown a message for a missing file, so this branch only closes
        ' the dialog and stops the run.
        If transferfiles("inparam.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        ' Disposing here, before the next New, keeps the previous dialog from staying on screen
        ' behind the next one.
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file Kradetails ")
        If transferfiles("kradetails.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file income ")
        If transferfiles("income.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file brokerage ")
        If transferfiles("brokerage.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file segment ")
        If transferfiles("segment.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file product ")

        ' Each step repeats the same pattern: open the dialog, transfer the file, dispose on
        ' either outcome.
        If transferfiles("product.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file dpdetail ")
        If transferfiles("dpdetails.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file bankdetail ")
        If transferfiles("bankdetail.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file smsdetail ")
        If transferfiles("smsdetail.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file jobbing ")
        If transferfiles("jobbing.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file delivery ")
        If transferfiles("delivery.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file turnover ")

        If transferfiles("turnover.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file extra")

        ' The dialog caption is free text. Only the string passed to transferfiles decides which
        ' file is sent.
        If transferfiles("extra.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file ldcarry ")
        If transferfiles("ldcarry.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file cdslsmsdetail ")
        If transferfiles("cdslsmsdetail.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file cdslbrkup ")
        If transferfiles("cdslbrkup.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file cdslremi ")
        If transferfiles("cdslremi.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file cdslfees ")
        If transferfiles("cdslfees.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file cdslbopoa ")
        If transferfiles("cdslbopoa.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file cdslauthsign ")
        ' The file name sent here is cdslauthosign.csv, which is not the word shown in the
        ' caption.
        If transferfiles("cdslauthosign.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file nsdlsmsdetails ")
        If transferfiles("nsdlsmsdetails.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file nsdlfees ")
        If transferfiles("nsdlfees.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file nsdlpoa ")
        If transferfiles("nsdlpoa.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file firm ")
        If transferfiles("firm.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file ldnristatus ")
        If transferfiles("ldnristatus.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file ldsubbrok ")
        If transferfiles("ldsubbrok.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file Fileotherddetails ")
        If transferfiles("mfileOtherdtls.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file UTIBank ")
        If transferfiles("UTIBank.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file UTIRej ")
        If transferfiles("UTIRej.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file UTIPRF ")
        If transferfiles("UTIPRF.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file UTIProof ")
        If transferfiles("UTIProof.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()
        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file UTIReason ")
        If transferfiles("UTIReason.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        lofrm.Dispose()

        lofrm = New DevExpress.Utils.WaitDialogForm("Please Wait ", "Transfering file NORBENOProof ")
        If transferfiles("NORBENOProof.csv") = False Then
            lofrm.Dispose()
            Exit Sub
        End If
        ' After the last file the handler ends with no summary, because each file was already
        ' confirmed separately.
        lofrm.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the local path as folder, backslash, name. For example, a folder of C:\out and
    ''' income.csv give C:\out\income.csv.
    ''' </summary>
    Private Function transferfiles(ByVal cfilename As String) As Boolean


        ' Checking first gives the user a message that names the missing path, and returns False
        ' without trying any connection.
        If IO.File.Exists(gcLocalOutPutFolder & "\" & cfilename) = False Then
            MsgBox("File not exits - " & gcLocalOutPutFolder & "\" & cfilename)
            Return False
        End If
        ' Passes the folder and the name separately, with a leading backslash on the name, which
        ' is the form FtptransferTest expects and strips.
        If Ftptransfer(gcLocalOutPutFolder, "\" & cfilename) = False Then
            Return False
        End If
        ' MsgBox is modal, so the upload sequence pauses until the user dismisses each
        ' confirmation.
        MsgBox(cfilename & " Transfer Completed")
        Return True
    End Function
    Private Sub frmftptransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Shows the system date in day/month/year form, for example 05/03/2024.
        DateEdit1.Text = Format(gcSystemdate, "dd/MM/yyyy")
        TextEdit1.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only after the whole file has been written to the FTP request stream. Every
    ''' early exit or exception leaves the default False.
    ''' </summary>
    Private Function FtptransferTest(ByVal filepath As String, ByVal filename As String) As Boolean
        Dim brresult As Boolean = False
        Dim Filesize As Long
        Dim filedetails As System.IO.FileInfo
        Dim myFtpWebRequest As System.Net.FtpWebRequest = Nothing
        Dim newStream As IO.Stream

        Try

            ' Exit Function here returns False, since no value has been assigned to the function
            ' result.
            If gcHostname = "" Then
                MsgBox("FTP Port Number is not set. Enter it from Parameter option", Title:="ZENSATRO: FTPTransfer")
                Exit Function
            End If

            'Direct file transfer without checking the file

            If filename.ToString.Substring(0, 1) = "\" Then
                ' Turns \income.csv into income.csv. An empty name makes Substring throw, and that
                ' case ends in the Catch block with False.
                filename = filename.ToString.Substring(1)
            End If
            ' The host and name are joined with no separator, so any trailing slash must come from
            ' gcHostname itself.
            myFtpWebRequest = CType(System.Net.WebRequest.Create(Trim(gcHostname) & Trim(filename)), System.Net.FtpWebRequest)

            myFtpWebRequest.Credentials = New System.Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
            myFtpWebRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            ' Setting Proxy to Nothing sends the request directly rather than through any
            ' configured default proxy, since FtpWebRequest cannot upload through an HTTP proxy.
            myFtpWebRequest.Proxy = Nothing

            'Retrieve the FTPFile content to transferring data [filepath:\filename]
            Dim fileBytes() As Byte = IO.File.ReadAllBytes(Trim(filepath) & "\" & Trim(filename))

            ' Connecting and logging in happen when the stream is requested. A bad host or
            ' credentials raise an exception here, and the Catch block handles it.
            newStream = myFtpWebRequest.GetRequestStream
            newStream.Write(fileBytes, 0, fileBytes.Length)
            ' Closing the stream finishes the upload. No GetResponse call follows, so the True
            ' result rests only on the write completing without an exception.
            newStream.Close()
            newStream.Dispose()
            brresult = True

            Return brresult
        Catch ex As Exception
            Dim obj As Object = ex
            ' The exception is handed, with this form, to CatchOperations for handling.
            CatchOperations(obj, Me)
            ' Aborting the request closes its open data stream and the FTP connection.
            If myFtpWebRequest IsNot Nothing Then
                ' After the abort, the function falls through to its end and returns False.
                myFtpWebRequest.Abort()
            End If
        End Try
    End Function
End Class
