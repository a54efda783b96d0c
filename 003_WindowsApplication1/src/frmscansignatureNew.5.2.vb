' Option Compare Text makes every = and <> on strings in this file case-insensitive, so "y" passes
' the connection checks and "nsdl" selects the NSDL branch. The click handler scans one client
' signature for the depository named in mcOptionSelectd, saves it under gcLocalOutPutFolder\Sign,
' uploads it with Ftptransfer and records it through stored procedures. Each stored procedure
' returns a string whose first two characters are a status, where "99" means success. Any failure
' message, False upload result or thrown exception ends the click, and steps that have already
' finished stay as they are.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.IO
Imports System.Text


Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The NSDL, CDSL and LD blocks are separate Ifs, but mcOptionSelectd can equal only one of
    ''' those three values, so at most one block runs on each click.
    ''' </summary>
    Private Sub btnScanSignature_Click(sender As System.Object, e As System.EventArgs) Handles btnScanSignature.Click
        Try


            Dim lcCdpid As String
            Dim lnNdpId As Long
            Dim lcQuery As String
            Dim lcReturnvalue As String
            Dim ldtSigndetails As DataTable
            Dim lccmdOptions As TextExportOptions
            Dim loCommonTypeDLG As WIA.CommonDialog
            Dim lnRefnumber As Integer
            Dim lcSignFilepath As String
            Dim loimg As Object
            Dim lcTime As String
            Dim lcNsdlAuthFilePath As String
            Dim lcNsdlAuthFilename As String
            Dim lostrwritter As StreamWriter
            Dim lcWriteline As String
            lcSignFilepath = ""
            lcQuery = ""
            lnNdpId = 0
            lcCdpid = ""
            lcReturnvalue = ""
            lcTime = ""
            lcNsdlAuthFilePath = ""
            ldtSigndetails = New DataTable
            lccmdOptions = New TextExportOptions("~")
            ' One WIA dialog object serves both the NSDL scan and the LD scan.
            loCommonTypeDLG = New WIA.CommonDialog
            If gcNsdlconnection = "Y" Then
                If mcOptionSelectd = "NSDL" Then
                    ' A missing folder shows a warning and ends the click before anything is
                    ' scanned.
                    If Not Directory.Exists(gcLocalOutPutFolder & "\Sign\NSDL\bo") Then
                        XtraMessageBox.Show("File Path Not Found : " & gcLocalOutPutFolder & "\Sign\NSDL\bo")
                        Return
                    End If
                    ' The CDPID read here goes into lcCdpid, and only the status check below
                    ' affects what happens next.
                    lcQuery = "Select tblnsdlcldetails.CDPID from tblnsdlcldetails where "
                    lcQuery = lcQuery + "ncommonclientnumber='" & mnClnumber & "' "
                    ldtSigndetails = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturnvalue)
                    ' LD_DataTable reports its status through lcReturnvalue. A status shorter than
                    ' two characters makes Substring throw, which lands in the Catch block rather
                    ' than in this message.
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Me, "Error Description : " & lcReturnvalue.Trim, "ZENSATRO - " & Me.Text)
                        Return
                    End If
                    If ldtSigndetails.Rows.Count > 0 Then
                        lcCdpid = ldtSigndetails.Rows(0)("CDPID")
                    End If
                    ' If the authorised-signatory grid has no row with CSCAN equal to 1, the
                    ' reference stays 0, so client code "AB12" gives "AB12_0.tif".
                    lnRefnumber = 0
                    If chkScanAuth.Checked Then
                        If grViewNSDlAuthSign.RowCount > 0 Then
                            ' Every row is visited and a later checked row overwrites an earlier
                            ' one, so the last row with CSCAN 1 supplies the reference number.
                            For i = 0 To grViewNSDlAuthSign.RowCount - 1
                                If grViewNSDlAuthSign.GetRowCellValue(i, "CSCAN") = 1D Then
                                    lnRefnumber = Val(grViewNSDlAuthSign.GetRowCellValue(i, "NREFERENCENO"))
                                End If
                            Next
                        End If
                        ' The client code is trimmed before naming. For example, "AB12 " with
                        ' reference 5 gives the file "AB12_5.tif", and mcSignFileName keeps the
                        ' bare name for the uploads and the display below.
                        lcSignFilepath = gcLocalOutPutFolder & "\Sign\NSDL\bo\" & mcClientcode.Trim & "_" & lnRefnumber & ".tif"
                        mcSignFileName = mcClientcode.Trim & "_" & lnRefnumber & ".tif"
                    Else
                        lcSignFilepath = gcLocalOutPutFolder & "\Sign\NSDL\bo\" & mcClientcode.Trim & ".tif"
                        mcSignFileName = mcClientcode.Trim & ".tif"
                    End If
                    ' Both picture controls are cleared before the old file may be deleted and a
                    ' new one scanned.
                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    If File.Exists(lcSignFilepath) Then
                        ' Answering No keeps the existing file and ends the click.
                        If XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Kill(lcSignFilepath)
                        Else
                            Return
                        End If
                    End If
                    ' With CancelError False, cancelling the dialog returns Nothing rather than
                    ' raising, and the click then ends.
                    loimg = loCommonTypeDLG.ShowAcquireImage(WIA.WiaDeviceType.UnspecifiedDeviceType, WIA.WiaImageIntent.UnspecifiedIntent, WIA.WiaImageBias.MaximizeQuality, "{00000000-0000-0000-0000-000000000000}", False, True, False)
                    If loimg Is Nothing Then
                        Return
                    End If
                    ' loimg is declared as Object, so savefile is resolved at run time against the
                    ' WIA image that the dialog returned.
                    loimg.savefile(lcSignFilepath)
                    lcTime = Format(Now, "HHMMSS")
                    ' The CSV name comes from the client row focused in grViewClient, so client
                    ' number 1234 gives "nsdlauth1234.csv".
                    lcNsdlAuthFilePath = gcLocalOutPutFolder & "nsdlauth" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim & ".csv"
                    lcNsdlAuthFilename = "nsdlauth" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim & ".csv"
                    ' With append set to False, the writer replaces any earlier content of the
                    ' file it opens, and text is written in the system default encoding.
                    lostrwritter = New StreamWriter((gcLocalOutPutFolder & "\" & lcNsdlAuthFilename), False, Encoding.Default)
                    lcWriteline = ""
                    If File.Exists(lcNsdlAuthFilePath) Then
                        Kill(lcNsdlAuthFilePath)
                    End If
                    ' Rows are written in grid order until the first row whose CSIGNCATEGORY is
                    ' blank, and no row after that one is written.
                    For i = 0 To grViewNSDlAuthSign.RowCount - 1
                        If grViewNSDlAuthSign.GetRowCellValue(i, "CSIGNCATEGORY").ToString.Trim = "" Then
                            Exit For
                        End If
                        lcWriteline = ""
                        ' Each line joins five fields with commas in this order: category,
                        ' reference, name, reference text and signatory id. For example, it gives
                        ' "A,5,Name,R,ID".
                        lcWriteline = lcWriteline & grViewNSDlAuthSign.GetRowCellValue(i, "CSIGNCATEGORY") + ","
                        lcWriteline = lcWriteline & grViewNSDlAuthSign.GetRowCellValue(i, "NREFERENCENO").ToString & ","
                        lcWriteline = lcWriteline & grViewNSDlAuthSign.GetRowCellValue(i, "CSIGNATORYNAME") + ","
                        lcWriteline = lcWriteline & grViewNSDlAuthSign.GetRowCellValue(i, "CREFERENCE") + ","
                        lcWriteline = lcWriteline & grViewNSDlAuthSign.GetRowCellValue(i, "CSIGNATORYID")
                        lostrwritter.WriteLine(lcWriteline)
                    Next
                    ' A closing line of five empty fields follows the data rows. Close flushes the
                    ' file so that the upload further down sends complete content.
                    lostrwritter.WriteLine(",,,,")
                    lostrwritter.Close()
                    ' FileLen counts bytes, so a 40,960-byte scan passes and a 41,001-byte scan is
                    ' rejected. The check runs after the CSV has been written but before any
                    ' stored procedure is called.
                    If FileLen(lcSignFilepath) > 41000 Then
                        XtraMessageBox.Show("File Size cannot Execeed 40KB.File cannot Saved", "ZENSATRO - " & Me.Text)
                        ImgCl.Image = Nothing
                        lcSignFilepath = ""
                        Return
                    End If
                    ' Each parameter packs four ¥-separated fields: name, an I/O flag, a C/N flag
                    ' and the value. The oresult entry carries an empty value.
                    Dim ldtarraylistparam As New ArrayList
                    With ldtarraylistparam
                        .Add("oresult¥O¥C¥")
                        .Add("iuact¥I¥C¥I")
                        .Add("incommonclientnumber¥I¥N¥" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                    End With
                    lcReturnvalue = ""
                    lcReturnvalue = LD_ExecProcedure("ZENSATRO.sp_createclsign", ldtarraylistparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lcReturnsplit() As String
                    ' On failure only the text before the first "~" is shown, minus the status.
                    ' For example, "01Bad~x" shows "Bad", while a success such as "99Saved" shows
                    ' "Saved" on the next message.
                    lcReturnsplit = Split(lcReturnvalue, "~")
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcReturnsplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(lcReturnvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' A new list is created so that the second procedure receives only its own
                    ' parameters and none of the three used above.
                    ldtarraylistparam = Nothing
                    ldtarraylistparam = New ArrayList
                    ' The CSV is uploaded before the image. Both paths are relative to
                    ' gcLocalOutPutFolder, and a False result ends the click before
                    ' sp_scansignature runs.
                    If Not Ftptransfer(gcLocalOutPutFolder, lcNsdlAuthFilename) Then
                        Return
                    End If
                    If Not Ftptransfer(gcLocalOutPutFolder, "Sign\NSDL\bo\" & mcSignFileName) Then
                        Return
                    End If
                    With ldtarraylistparam
                        .Add("oresult¥O¥C¥")
                        .Add("imuact¥I¥C¥" & mcUact)
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                        .Add("icclientcode¥I¥C¥" & mcClientcode.Trim)
                        .Add("icsignfolder¥I¥C¥NSDLCLSIGN")
                        .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
                        .Add("icfilename¥I¥C¥" & lcNsdlAuthFilename)
                        ' The Y/N flag and the reference number sent here follow the same checkbox
                        ' that chose the file name above, and the reference is 0 when the checkbox
                        ' is off.
                        .Add("icauthsign¥I¥C¥" & IIf(chkScanAuth.Checked, "Y", "N"))
                        .Add("inreference¥I¥C¥" & lnRefnumber)
                    End With
                    lcReturnvalue = ""
                    lcReturnvalue = LD_ExecProcedure("ZENSATRO.sp_scansignature", ldtarraylistparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lcReturnsplitsign() As String
                    lcReturnsplitsign = Split(lcReturnvalue, "~")
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcReturnsplitsign(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(lcReturnvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' Image.FromFile keeps the file open until the image is disposed, so a copy
                    ' is shown and the loaded image is disposed at once.
                    AxImgMain.Image = CopyOfImage(gcLocalOutPutFolder & "\Sign\NSDL\bo\" & mcSignFileName)
                    ' mcSignFileName holds only a file name, so this check and delete act on the
                    ' process's current directory, not on the Sign folder.
                    If File.Exists(mcSignFileName) Then
                        Kill(mcSignFileName)
                    End If
                End If
            End If
            If gcCdslconnection = "Y" Then
                If mcOptionSelectd = "CDSL" Then
                    If Not Directory.Exists(gcLocalOutPutFolder & "\Sign\CDSL\BO") Then
                        XtraMessageBox.Show("File Path Not Found : " & gcLocalOutPutFolder & "\Sign\CDSL\BO")
                        Return
                    End If
                    ' If the query finds no row, lnNdpId keeps its initial 0 and that 0 is passed
                    ' to sp_clientcdslsign.
                    ldtSigndetails = Nothing
                    lcQuery = "Select tblcdslcldetails.NDPID from tblcdslcldetails "
                    lcQuery = lcQuery + "where ncommonclientnumber='" & mnClnumber & "' "
                    ldtSigndetails = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcReturnvalue)
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Me, "Error Description : " & lcReturnvalue.Trim, "ZENSATRO Error")
                        Return
                    End If
                    If ldtSigndetails.Rows.Count > 0 Then
                        lnNdpId = ldtSigndetails.Rows(0)("nDPID")
                    End If
                    ' This branch does not set mcSignFileName itself. The upload and display paths
                    ' below prefix it with "b", so it must hold the current name once
                    ' scanCDSLBOSignature(1) returns True.
                    If Not scanCDSLBOSignature(1) Then
                        Return
                    End If
                    ' In the CDSL order, the file is uploaded before either procedure runs, so a
                    ' failed upload leaves the database untouched.
                    If Not Ftptransfer(gcLocalOutPutFolder, "Sign\CDSL\BO\b" & mcSignFileName) Then
                        Return
                    End If
                    Dim ldtarraylistparam As New ArrayList
                    With ldtarraylistparam
                        .Add("oresult¥O¥C¥")
                        .Add("indpid¥I¥N¥" & lnNdpId)
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                    End With
                    lcReturnvalue = ""
                    lcReturnvalue = LD_ExecProcedure("ZENSATRO.sp_clientcdslsign", ldtarraylistparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lcReturnsplitclient() As String
                    lcReturnsplitclient = Split(lcReturnvalue, "~")
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcReturnsplitclient(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(lcReturnvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ldtarraylistparam = Nothing
                    ldtarraylistparam = New ArrayList
                    With ldtarraylistparam
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                        ' The "b" passed here is the same prefix that is put on the uploaded and
                        ' displayed file name, and the count of 1 matches the argument given to
                        ' scanCDSLBOSignature.
                        .Add("icinitchar¥I¥C¥b")
                        .Add("icsignfolder¥I¥C¥CDSLCLSIGN")
                        .Add("innoofsigns¥I¥N¥" & 1)
                    End With
                    lcReturnvalue = ""
                    lcReturnvalue = LD_ExecProcedure("ZENSATRO.sp_storecdslclsign", ldtarraylistparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lcReturnsplitstore() As String
                    lcReturnsplitstore = Split(lcReturnvalue, "~")
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcReturnsplitstore(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(lcReturnvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    AxImgMain.Image = CopyOfImage(gcLocalOutPutFolder & "\Sign\CDSL\BO\b" & mcSignFileName)
                    If File.Exists(mcSignFileName) Then
                        Kill(mcSignFileName)
                    End If
                End If
            End If
            If gcLdconnection = "Y" Then
                If mcOptionSelectd = "LD" Then
                    If Not Directory.Exists(gcLocalOutPutFolder & "\Sign\LD") Then
                        XtraMessageBox.Show("File Path Not Found : " & gcLocalOutPutFolder & "\Sign\LD")
                        Return
                    End If
                    ' Trim turns the client number into text, so 1234 gives "1234.bmp". Unlike
                    ' NSDL, this branch has no reference-number variant.
                    lcSignFilepath = gcLocalOutPutFolder & "\Sign\LD\" & Trim(mnClnumber) & ".bmp"
                    mcSignFileName = Trim(mnClnumber) & ".bmp"
                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    If File.Exists(lcSignFilepath) Then
                        If XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Kill(lcSignFilepath)
                        Else
                            Return
                        End If
                    End If
                    Dim loimgScan As Object
                    loimgScan = loCommonTypeDLG.ShowAcquireImage(WIA.WiaDeviceType.UnspecifiedDeviceType, WIA.WiaImageIntent.UnspecifiedIntent, WIA.WiaImageBias.MaximizeQuality, "{00000000-0000-0000-0000-000000000000}", False, True, False)
                    If loimgScan Is Nothing Then
                        Return
                    End If
                    loimgScan.savefile(lcSignFilepath)
                    Dim ldtarraylistparam As New ArrayList
                    With ldtarraylistparam
                        .Add("oresult¥O¥C¥")
                        ' LD sends 0 for the DP id. It calls sp_clientcdslsign before the upload,
                        ' so a failed upload here comes after that procedure has already run.
                        .Add("indpid¥I¥N¥" & 0)
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                    End With
                    lcReturnvalue = LD_ExecProcedure("ZENSATRO.sp_clientcdslsign", ldtarraylistparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lcReturnsplitclient() As String
                    lcReturnsplitclient = Split(lcReturnvalue, "~")
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcReturnsplitclient(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(lcReturnvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' The upload path matches the folder and name that savefile used above,
                    ' relative to gcLocalOutPutFolder.
                    If Not Ftptransfer(gcLocalOutPutFolder, "Sign\LD\" & mcSignFileName) Then
                        Return
                    End If
                    ldtarraylistparam = Nothing
                    ldtarraylistparam = New ArrayList
                    With ldtarraylistparam
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥N¥" & mnClnumber)
                        .Add("icsignfolder¥I¥C¥LDCLSIGN")
                        .Add("innoofsigns¥I¥N¥" & 1)
                    End With
                    lcReturnvalue = ""
                    lcReturnvalue = LD_ExecProcedure("ZENSATRO.sp_storeldclsign", ldtarraylistparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lcReturnsplitstore() As String
                    lcReturnsplitstore = Split(lcReturnvalue, "~")
                    If lcReturnvalue.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lcReturnsplitstore(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                    XtraMessageBox.Show(lcReturnvalue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    AxImgMain.Image = CopyOfImage(gcLocalOutPutFolder & "\Sign\LD\" & mcSignFileName)
                    If File.Exists(mcSignFileName) Then
                        Kill(mcSignFileName)
                    End If
                End If
            End If
            ' These two lines run only when no branch returned early, or when no branch matched.
            ' Every early Return skips them.
            grViewClient.HideFindPanel()
            btnScanSignature.Enabled = True
        Catch ex As Exception
            ' Exceptions from the WIA calls, file I/O, Substring on short status strings or data
            ' conversions all end up here together with the form.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
