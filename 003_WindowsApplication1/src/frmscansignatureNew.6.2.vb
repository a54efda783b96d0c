' Imports a signature image for the chosen client into a local signature folder, uploads it by FTP
' and records it through stored procedures, along one of three paths picked by mcOptionSelectd:
' NSDL, CDSL or LD. The NSDL and LD paths pick the file themselves, while the CDSL path hands
' picking, copying and the size check to ImportCDSLBOSignature. That function and the WIA scanner
' routine name the file from mnClnumber and store the name in mcSignFileName, which the caller
' then uses to build the upload path. Option Compare Text makes every string equality test here
' case-insensitive, so "y" matches "Y" and "nsdl" matches "NSDL".
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO
Imports System.Text
Imports DevExpress.XtraPrinting
Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the block for mcOptionSelectd only when that option's connection flag is "Y". If no
    ''' block matches, control falls straight to the grid and button reset at the end. Any failed
    ''' check, cancelled dialog or non-"99" procedure result shows a message, or nothing, and leaves
    ''' the sub. Steps already done stay done, such as a copied file, a finished upload or an
    ''' earlier procedure call.
    ''' </summary>
    Private Sub btnImportSign_Click(sender As Object, e As EventArgs) Handles btnImportSign.Click
        ' The wait dialog is disposed before each message box and again in Finally, so it is gone
        ' on every exit path.
        Dim waitdialog As WaitDialogForm = New WaitDialogForm("Please Wait", "Loading Signature")
        Try
            Dim lcAuthFileName As String
            'Variable for NSDL CDSL and LD
            Dim lcCdpid, lcDpid As String
            Dim lcUpdatedId As Long
            Dim lcTime As String
            Dim ldtNsdl As Data.DataTable
            Dim lcErrmsg, lcFilePath, lcFilePathSign As String
            Dim lnSignatureNumber As Integer
            ' Every working string starts empty and lcUpdatedId starts at 0. That 0 is the DPID
            ' sent in the CDSL branch when the lookup finds no row.
            lcFilePathSign = "" : lcDpid = "" : lcUpdatedId = 0 : lcCdpid = "" : lcErrmsg = "" : lcTime = "" : lcFilePath = ""
            ldtNsdl = New Data.DataTable
            Dim options As New TextExportOptions("~")
            ' The three blocks are separate If statements, but mcOptionSelectd holds one value, so
            ' at most one block runs per click.
            If gcNsdlconnection = "Y" Then
                If mcOptionSelectd = "NSDL" Then
                    ' A missing folder raises a warning and ends the import.
                    If Directory.Exists(gcLocalOutPutFolder & "\Sign\NSDL\bo") = False Then
                        XtraMessageBox.Show("File Path Not Found : " & gcLocalOutPutFolder & "\Sign\NSDL\bo")
                        Exit Sub
                    End If
                    ' The client number is concatenated straight into the SQL text. The query
                    ' returns the client's CDPID from the NSDL client details table.
                    lcDpid = "Select tblnsdlcldetails.CDPID from tblnsdlcldetails where "
                    lcDpid = lcDpid & "ncommonclientnumber='" & mnClnumber & "' "
                    ldtNsdl = LD_DataTable(lcDpid, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
                    ' LD_DataTable reports through lcErrmsg, whose first two characters must be
                    ' "99" for success. A message shorter than two characters makes Substring
                    ' throw, and the Catch block below handles it.
                    If lcErrmsg.Substring(0, 2) <> "99" Then XtraMessageBox.Show(Me, "Error Description : " & lcErrmsg.Trim, "ZENSATRO - " & Text) : Exit Sub
                    If ldtNsdl.Rows.Count > 0 Then lcCdpid = ldtNsdl.Rows(0).Item("CDPID")
                    ' Zero is later sent as inreference to sp_scansignature.
                    lnSignatureNumber = 0
                    frmMenu.Cmdlg.Title = "Import Sign"
                    frmMenu.Cmdlg.Filter = "*.*|"
                    frmMenu.Cmdlg.FileName = "*.*"
                    ' The NSDL target is named by the trimmed client code with a .tif extension.
                    ' For example, client code " AB12 " gives "AB12.tif" under Sign\NSDL\bo.
                    lcFilePathSign = gcLocalOutPutFolder & "\Sign\NSDL\bo\" & (Trim(mcClientcode)) & ".tif"
                    mcSignFileName = (Trim(mcClientcode)) + ".tif"
                    ' Cancelling the file dialog disposes the wait dialog and ends the import with
                    ' nothing copied.
                    If (frmMenu.Cmdlg.ShowDialog() = DialogResult.OK) Then
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        Else
                            pcSourceFile = frmMenu.Cmdlg.FileName
                            pcTargetFile = lcFilePathSign
                            If mcSignFileName = "" Then
                                Exit Sub
                            End If
                            ' Answering Yes deletes the existing target before the copy. Answering
                            ' No ends the import and keeps the old file.
                            If File.Exists(pcTargetFile) Then
                                waitdialog.Dispose()
                                If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then Kill(pcTargetFile) Else Exit Sub
                            End If
                            waitdialog.Dispose()
                            ' The last argument True lets File.Copy replace a file of the same
                            ' name.
                            File.Copy(mcSourceFile, mcTargetFile, True)
                        End If
                    Else
                        waitdialog.Dispose()
                        Exit Sub
                    End If
                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    lcTime = Format(Now, "HHMMSS")
                    ' The auth CSV is named from the focused grid row's client number. For
                    ' example, number 5678 gives "nsdlauth5678.csv".
                    lcFilePath = gcLocalOutPutFolder & "nsdlauth" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString().Trim() & ".csv"
                    lcAuthFileName = "nsdlauth" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString().Trim() & ".csv"
                    ' The StreamWriter overwrites (append is False) using the system default
                    ' encoding. It writes one line of four commas and is closed before the file is
                    ' uploaded by Ftptransfer.
                    Dim sw As New StreamWriter(gcLocalOutPutFolder & "\" & lcAuthFileName, False, System.Text.Encoding.Default)
                    Dim lcHeader As String = ""
                    If System.IO.File.Exists(lcFilePath) = True Then Kill(lcFilePath)
                    sw.WriteLine(",,,,")
                    sw.Close()
                    ' Files over 41000 bytes are rejected. This check comes before any procedure
                    ' or FTP call, so nothing is recorded for the rejected file.
                    If FileLen(lcFilePathSign) > 41000 Then
                        XtraMessageBox.Show("File Size cannot Execeed 40KB.File cannot Saved", "ZENSATRO - " & Text)
                        ImgCl.Image = Nothing
                        lcFilePathSign = ""
                        Exit Sub
                    End If
                    Dim argrNsdl As New ArrayList
                    With argrNsdl
                        ' Each entry packs four ¥-separated fields: a parameter name, O or I, C or
                        ' N, and a value. The value is empty for the output.
                        .Add("oresult¥O¥C¥")
                        .Add("iuact¥I¥C¥I")
                        .Add("incommonclientnumber¥I¥N¥" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString().Trim())
                    End With
                    Dim lcReturnStr As String = ""
                    lcReturnStr = LD_ExecProcedure("ZENSATRO.sp_createclsign", argrNsdl, gcUserId, gcUserPass, gcDataString(0), 1)
                    ' Procedure results start with a two-character status, where "99" means
                    ' success. On failure only the text before the first "~" is shown, minus the
                    ' status. For example, "01Bad client~x" shows "Bad client". On success the
                    ' whole remainder after the status is shown.
                    Dim strarray() = Split(lcReturnStr, "~", , CompareMethod.Text)
                    If lcReturnStr.Substring(0, 2) <> "99" Then XtraMessageBox.Show(strarray(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK) : Exit Sub
                    XtraMessageBox.Show(lcReturnStr.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    argrNsdl = Nothing
                    argrNsdl = New ArrayList
                    ' An Ftptransfer failure leaves without a message from this handler. The auth
                    ' CSV must reach the server before the signature file and before
                    ' sp_scansignature is called.
                    If Ftptransfer(gcLocalOutPutFolder, lcAuthFileName) = False Then Exit Sub
                    ' Val turns the port setting into a number and CInt makes it an Integer. For
                    ' example, "21 " gives 21, and text with no leading digits gives 0. Nothing is
                    ' passed for both arguments that follow the host.
                    If Ftp_Transfer(lcFilePathSign, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "Sign/NSDL/bo") = False Then
                        MessageBox.Show("Unable to transfer file through ftp.") : Exit Sub
                    End If
                    With argrNsdl
                        .Add("oresult¥O¥C¥")
                        .Add("imuact¥I¥C¥" & mcUact)
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                        .Add("icclientcode¥I¥C¥" & mcClientcode.Trim())
                        .Add("icsignfolder¥I¥C¥NSDLCLSIGN")
                        ' The server-side directory sent here is gcOutputfolder, not the local
                        ' folder the files were written to.
                        .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
                        .Add("icfilename¥I¥C¥" & lcAuthFileName)
                        ' The auth flag is fixed at N, and lnSignatureNumber is still 0 here.
                        .Add("icauthsign¥I¥C¥N")
                        .Add("inreference¥I¥C¥" & lnSignatureNumber)
                    End With
                    lcReturnStr = ""
                    lcReturnStr = LD_ExecProcedure("ZENSATRO.sp_scansignature", argrNsdl, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim strarray1() = Split(lcReturnStr, "~", , CompareMethod.Text)
                    If lcReturnStr.Substring(0, 2) <> "99" Then XtraMessageBox.Show(strarray1(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK) : Exit Sub
                    XtraMessageBox.Show(lcReturnStr.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    ' The image is loaded through CopyOfImage so the .tif file is not held open.
                    AxImgMain.Image = CopyOfImage(lcFilePathSign)
                    ' Kill here takes only the bare file name, so it resolves against the
                    ' process's current directory rather than the Sign folder.
                    If File.Exists(mcSignFileName) Then Kill(mcSignFileName)
                End If
            End If

            If gcCdslconnection = "Y" Then
                If mcOptionSelectd = "CDSL" Then
                    If Directory.Exists(gcLocalOutPutFolder & "\Sign\CDSL\BO") = False Then XtraMessageBox.Show("File Path Not Found : " & gcLocalOutPutFolder & "\Sign\CDSL\BO") : Exit Sub
                    ldtNsdl = Nothing
                    lcDpid = "Select tblcdslcldetails.NDPID from tblcdslcldetails "
                    lcDpid = lcDpid & "where ncommonclientnumber='" & mnClnumber & "' "
                    ' The CDSL lookup reuses ldtNsdl and lcErrmsg. Only the first row's NDPID is
                    ' used, and it is later passed as indpid.
                    ldtNsdl = LD_DataTable(lcDpid, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
                    If lcErrmsg.Substring(0, 2) <> "99" Then XtraMessageBox.Show(Me, "Error Description : " & lcErrmsg.Trim, "ZENSATRO Error") : Exit Sub
                    If ldtNsdl.Rows.Count > 0 Then lcUpdatedId = ldtNsdl.Rows(0).Item("nDPID")
                    ' The wait dialog is closed here because ImportCDSLBOSignature opens its own
                    ' file dialog and may ask to overwrite.
                    waitdialog.Dispose()
                    ' The function returns False on cancel, on a refused overwrite, on an oversize
                    ' file or on an exception. Its naming rule makes the path built next equal its
                    ' own target. For example, client 1234 gives "b12341.tif".
                    If ImportCDSLBOSignature(1) = False Then Exit Sub
                    lcFilePathSign = gcLocalOutPutFolder & "\Sign\CDSL\BO\b" & (mcSignFileName)
                    If Ftp_Transfer(lcFilePathSign, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "Sign/CDSL/BO") = False Then
                        MessageBox.Show("Unable to transfer file through ftp.") : Exit Sub
                    End If
                    Dim argrNsdl As New ArrayList
                    With argrNsdl
                        .Add("oresult¥O¥C¥")
                        ' The CDSL order is upload first, then sp_clientcdslsign with the
                        ' looked-up DPID, then sp_storecdslclsign.
                        .Add("indpid¥I¥N¥" & lcUpdatedId)
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                    End With
                    Dim lcReturnStr As String = ""
                    lcReturnStr = LD_ExecProcedure("ZENSATRO.sp_clientcdslsign", argrNsdl, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim strarray() = Split(lcReturnStr, "~", , CompareMethod.Text)
                    If lcReturnStr.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(strarray(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    argrNsdl = Nothing
                    argrNsdl = New ArrayList
                    With argrNsdl
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                        ' The init character "b" matches the prefix of the uploaded file name, and
                        ' one signature is declared.
                        .Add("icinitchar¥I¥C¥b")
                        .Add("icsignfolder¥I¥C¥CDSLCLSIGN")
                        .Add("innoofsigns¥I¥N¥" & 1)
                    End With
                    lcReturnStr = ""
                    lcReturnStr = LD_ExecProcedure("ZENSATRO.sp_storecdslclsign", argrNsdl, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim strarray1() = Split(lcReturnStr, "~", , CompareMethod.Text)
                    If lcReturnStr.Substring(0, 2) <> "99" Then XtraMessageBox.Show(strarray1(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK) : Exit Sub
                    XtraMessageBox.Show(lcReturnStr.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    ' The CDSL branch ends like the NSDL one: it shows a copy of the uploaded
                    ' image and removes a bare-named file of mcSignFileName from the current
                    ' directory.
                    AxImgMain.Image = CopyOfImage(lcFilePathSign)
                    If File.Exists(mcSignFileName) Then Kill(mcSignFileName)
                End If
            End If

            'Import LD signature
            If gcLdconnection = "Y" Then
                If mcOptionSelectd = "LD" Then
                    If Directory.Exists(gcLocalOutPutFolder & "\Sign\LD") = False Then
                        XtraMessageBox.Show("File Path Not Found : " & gcLocalOutPutFolder & "\Sign\LD")
                        Exit Sub
                    End If
                    frmMenu.Cmdlg.Title = "Import Sign"
                    frmMenu.Cmdlg.Filter = "*.*|"
                    frmMenu.Cmdlg.FileName = "*.*"
                    ' LD signatures are .bmp files named by the client number rather than the
                    ' client code.
                    lcFilePathSign = gcLocalOutPutFolder & "\Sign\LD\" & Trim(mnClnumber) & ".bmp"
                    mcSignFileName = Trim(mnClnumber) & ".bmp"
                    If (frmMenu.Cmdlg.ShowDialog() = DialogResult.OK) Then
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        Else
                            pcSourceFile = frmMenu.Cmdlg.FileName
                            pcTargetFile = lcFilePathSign
                            If mcSignFileName = "" Then
                                Exit Sub
                            End If
                            If File.Exists(pcTargetFile) Then
                                waitdialog.Dispose()
                                ' Answering Yes truncates the existing file to zero length instead
                                ' of deleting it; No keeps it and ends the import.
                                If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then File.CreateText(lcFilePathSign).Dispose() Else Exit Sub
                            End If
                            waitdialog.Dispose()
                            File.Copy(mcSourceFile, mcTargetFile, True)
                        End If
                    Else
                        waitdialog.Dispose()
                        Exit Sub
                    End If
                    ' Both image controls are cleared before any procedure runs, so a failure
                    ' below leaves them empty.
                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    Dim ArGrLd As New ArrayList
                    With ArGrLd
                        .Add("oresult¥O¥C¥")
                        ' The LD path calls the same procedure as CDSL, with a DPID of 0 and
                        ' before the upload rather than after it.
                        .Add("indpid¥I¥N¥" & 0)
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                    End With
                    Dim lcReturnStr As String = LD_ExecProcedure("ZENSATRO.sp_clientcdslsign", ArGrLd, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim strarray() = Split(lcReturnStr, "~", , CompareMethod.Text)
                    If lcReturnStr.Substring(0, 2) <> "99" Then XtraMessageBox.Show(strarray(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK) : Exit Sub
                    XtraMessageBox.Show(lcReturnStr.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    If Ftp_Transfer(lcFilePathSign, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "Sign/LD") = False Then
                        MessageBox.Show("Unable to transfer file through ftp.") : Exit Sub
                    End If
                    ArGrLd = Nothing
                    ArGrLd = New ArrayList
                    With ArGrLd
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                        .Add("icsignfolder¥I¥C¥LDCLSIGN")
                        ' The concatenation still gives "innoofsigns¥I¥N¥1", the same layout as
                        ' the other entries.
                        .Add("innoofsigns¥I¥N" & "¥" & 1)
                    End With
                    lcReturnStr = ""
                    lcReturnStr = LD_ExecProcedure("ZENSATRO.sp_storeldclsign", ArGrLd, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim strarray1() = Split(lcReturnStr, "~", , CompareMethod.Text)
                    If lcReturnStr.Substring(0, 2) <> "99" Then XtraMessageBox.Show(strarray1(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK) : Exit Sub
                    XtraMessageBox.Show(lcReturnStr.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    ' A successful LD import shows a copy of the uploaded .bmp, so the local file
                    ' is not held open.
                    AxImgMain.Image = CopyOfImage(lcFilePathSign)
                    If File.Exists(mcSignFileName) Then Kill(mcSignFileName)
                End If
            End If
            ' These lines run after a completed import, and also when no branch matched.
            grViewClient.HideFindPanel()
            btnScanSignature.Enabled = True
            waitdialog.Dispose()
            Exit Sub

        Catch ex As Exception
            ' Any exception, including a Substring on a short status string, goes to
            ' CatchOperations with this form.
            CatchOperations(ex, Me)
        Finally
            waitdialog.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick a file for a CDSL BO signature, copies it to the CDSL BO folder and
    ''' accepts it only if it is at most 14000 bytes. It sets lcFileName, pcSourceFile, pcTargetFile
    ''' and mcSignFileName. Every early exit leaves the Boolean result at its default of False.
    ''' </summary>
    Private Function ImportCDSLBOSignature(ByVal inSignatureNumber As Integer) As Boolean

        Try


            frmMenu.Cmdlg.Title = "Import Sign"
            frmMenu.Cmdlg.Filter = "*.*|"
            frmMenu.Cmdlg.FileName = "*.*"
            Dim lcFileSize As String
            ' Str puts a leading space before a non-negative number, which LTrim removes. For
            ' example, client 1234 and signature 1 give "b12341.tif", with "12341.tif" in
            ' mcSignFileName.
            lcFileName = gcLocalOutPutFolder & "\Sign\CDSL\BO\b" & CStr(mnClnumber) &
            LTrim(Str(inSignatureNumber)) & ".tif"
            mcSignFileName = CStr(mnClnumber) & LTrim(Str(inSignatureNumber)) & ".tif"


            If (frmMenu.Cmdlg.ShowDialog() = DialogResult.OK) Then
                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Function
                Else
                    pcSourceFile = frmMenu.Cmdlg.FileName
                    pcTargetFile = lcFileName
                    If mcSignFileName = "" Then
                        Exit Function
                    End If
                    ' Answering Yes deletes the existing target. Answering No leaves it in place
                    ' and returns False.
                    If File.Exists(pcTargetFile) Then
                        If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then Kill(pcTargetFile) Else Exit Function
                    End If

                    File.Copy(mcSourceFile, mcTargetFile, True)
                End If
            Else
                Exit Function
            End If

            ' The limit is applied to the copied target, not the picked source.
            lcFileSize = FileSize(lcFileName)
            ' A target over 14000 bytes returns False and blanks lcFileName, but the copied file
            ' is not deleted.
            If FileLen(lcFileName) > 14000 Then
                XtraMessageBox.Show("File Size cannot Exceed 12KB.File cannot Saved", "ZENSATRO - " & Text)
                ImgCl.Image = Nothing
                ImportCDSLBOSignature = False
                lcFileName = ""
                Exit Function
            Else
                ImportCDSLBOSignature = True
                Exit Function
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Function
    ''' <summary>
    ''' Acquires a CDSL BO signature from a WIA device straight into the same b-prefixed .tif path
    ''' used by ImportCDSLBOSignature, under the same 14000-byte limit. It returns True only when
    ''' the saved file is within that limit.
    ''' </summary>
    Private Function scanCDSLBOSignature(ByVal inSignatureNumber As Integer) As Boolean
        Dim objCD As New WIA.CommonDialog()

        Try

            Dim copyFile As String

            ' The names follow the same rule as ImportCDSLBOSignature, so both routines write the
            ' same target file.
            mcSignFileName = CStr(mnClnumber) & LTrim(Str(inSignatureNumber)) & ".tif"
            copyFile = gcLocalOutPutFolder & "\Sign\CDSL\BO\b" & CStr(mnClnumber) &
               LTrim(Str(inSignatureNumber)) & ".tif"

            AxImgMain.Image = Nothing
            ImgCl.Image = Nothing
            ' Answering No keeps the old scan and returns False. Answering Yes deletes it before
            ' acquiring.
            If File.Exists(copyFile) Then
                If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                    Exit Function
                Else
                    Kill(copyFile)
                End If
            End If
            ' The arguments are: any device type, TIFF output, no forced device selection, the WIA
            ' common UI shown, and no error on cancel. On cancel the result is Nothing and
            ' False is returned.
            Dim objImage As Object = objCD.ShowAcquireImage(WIA.WiaDeviceType.UnspecifiedDeviceType,
                          WIA.WiaImageIntent.UnspecifiedIntent,
                          WIA.WiaImageBias.MaximizeQuality,
                          WIA.FormatID.wiaFormatTIFF, False, True, False)
            If objImage Is Nothing Then Exit Function
            ' The acquired object is late-bound, so savefile is resolved at run time and writes
            ' the TIFF to copyFile.
            objImage.savefile(copyFile)

            Dim lcFileSize As String = FileSize(copyFile)
            ' An oversize scan returns False, and the saved file stays on disk.
            If FileLen(copyFile) > 14000 Then
                XtraMessageBox.Show("File Size cannot Exceed 12KB.File cannot Saved", "ZENSATRO - " & Text)
                ImgCl.Image = Nothing
                scanCDSLBOSignature = False
                copyFile = ""
                Exit Function
            Else
                scanCDSLBOSignature = True
                Exit Function
            End If

        Catch ex As Exception
            ' On an exception the result stays False.
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' A copy of the picture in the file: Image.FromFile keeps its file open until the image is
    ''' disposed, so the copy is shown and the file stays free.
    ''' </summary>
    Private Shared Function CopyOfImage(ByVal lcFile As String) As Image
        Using loImage As Image = Image.FromFile(lcFile)
            Return New Bitmap(loImage)
        End Using
    End Function

End Class
