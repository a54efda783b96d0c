' Scans an image through the WIA acquire dialog and, depending on the mode flags vgLJnsawal,
' vgLJnsHolder and vgLJnsFoto and on the jenisizin value, stores it either as a signature with a
' certificate list text file, as a holder signature, or as a photo. It then uploads the files and
' reports them to the server through CL0401.fSendCom commands. Each command's reply is a
' tab-separated string whose first two characters are "OK" on success; the rest of the reply is
' shown either way, and a failure ends the click. Each branch needs a different jenisizin value
' ("S-3", "N-4", "S-1"). Option Compare Text makes those tests and every "OK" prefix test
' case-insensitive.
Option Compare Text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports System.Text
Imports System.Security.Cryptography
Imports Renci.SshNet

Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception is passed to fSaveErrorLog. That includes a reply or errmsg shorter than two
    ''' characters reaching Substring(0, 2). Every early Exit Sub skips the closing HideFindPanel
    ''' and re-enable steps.
    ''' </summary>
    Private Sub btnScanSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanSignature.Click
        Try

            'menyimpan sign
            Dim nonsppdfszscan As String = ""
            Dim sql As String = ""
            Dim bDelete As Long = 0
            Dim nmdok_cari As String = ""
            Dim errmsg As String = ""
            Dim cobascan As String = ""
            Dim fileTTD As String = ""
            Dim dt2 As New DataTable
            Dim exopt As New TextExportOptions(Chr(9))
            Dim dp As New WIA.CommonDialog

            Dim dbscan As Object
            Dim textfilez As String
            Dim strss As StreamWriter
            Dim ArrList As ArrayList
            Dim serialID As String
            Dim hasils() As String
            Dim hasil() As String

            If (vgLJnsawal = "1") Then
                If (jenisizin = "S-3") Then
                    'save dokumen
                    If Not System.IO.Directory.Exists(vgPth + "TTD") Then
                        ' This shows a message and ends the click before anything is scanned.
                        Dim dirresultNonSp As DialogResult = XtraMessageBox.Show("Folder TTD belum ada di : " + vgPth + "TTD")
                        Exit Sub
                    End If
                    sql = "select b.NO_SURAT,a.NO_DOK,a.NO_JENIS,no_file as nmdokF " + Chr(13) + _
                    "FROM M_DOKUMEN a " + Chr(13) + _
                    "inner join m_surat b on a.no_dok=b.no_dok and b.aktif = '1' " + Chr(13)
                    ' The user number is passed through fTeksSql so that any apostrophe in it is
                    ' doubled inside the quoted literal.
                    sql = sql & "WHERE a.aktif='1' and a.stat='1' and a.no_dok='" & fTeksSql(noUser) & "'"

                    dt2 = CL0401.fOpenTable(sql, vgConn, vgOraCmd, vgOraTrans(0), errmsg, Nothing)

                    ' fOpenTable reports through errmsg; anything not starting with "OK" is shown
                    ' and the click ends before the scanner is opened.
                    If (errmsg.Substring(0, 2) <> "OK") Then
                        Dim hasil_err As DialogResult = XtraMessageBox.Show(Me, "Err=" + errmsg.Trim, "Info - " + Text)
                        Exit Sub
                    End If
                    If (dt2.Rows.Count > 0) Then
                        nmdok_cari = dt2.Rows(0)("NMDOKF")
                    End If
                    'cek authentikasi
                    Dim auth As Integer = 0
                    ' With authentication checked, the file name carries the no_ser of the
                    ' selected row. Each row whose pilihan equals 1 overwrites auth, so the last
                    ' such row wins, and Val gives 0 when none is chosen. Example: recId "R01"
                    ' with rows 3 and 5 both chosen gives "R01_5.jpg" in vgPth\TTD.
                    If (chkScanAuth.Checked = True) Then
                        If (grViewNSDlAuthSign.RowCount > 0) Then
                            For xx As Integer = 0 To grViewNSDlAuthSign.RowCount - 1
                                If (grViewNSDlAuthSign.GetRowCellValue(xx, "pilihan") = 1D) Then
                                    auth = Val(grViewNSDlAuthSign.GetRowCellValue(xx, "no_ser"))
                                End If
                            Next
                        End If
                        nonsppdfszscan = vgPth + "TTD\" + recId.Trim + "_" & auth & ".jpg"
                        nonsppdfssigns = recId.Trim + "_" & auth & ".jpg"
                    Else
                        nonsppdfszscan = vgPth + "TTD\" + recId.Trim + ".jpg"
                        nonsppdfssigns = recId.Trim + ".jpg"
                    End If
                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    ' An existing file for the same name is deleted only if the user answers Yes.
                    ' Answering No ends the click and keeps the old file.
                    If (File.Exists(nonsppdfszscan)) Then
                        Dim tnypesan As DialogResult = XtraMessageBox.Show("Sudah Ada Signature, Buat Baru? ", "Info - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If tnypesan = Windows.Forms.DialogResult.Yes Then
                            Kill(nonsppdfszscan)
                        Else
                            Exit Sub
                        End If
                    End If
                    ' With CancelError set to False, cancelling the scan dialog returns Nothing
                    ' instead of raising, and the click then ends: no file is written and nothing
                    ' is sent.
                    dbscan = dp.ShowAcquireImage(DeviceType:=WIA.WiaDeviceType.UnspecifiedDeviceType, Intent:=WIA.WiaImageIntent.UnspecifiedIntent, Bias:=WIA.WiaImageBias.MaximizeQuality, FormatID:="{B96B3CAE-0728-11D3-9D7B-0000F81EF32E}", AlwaysSelectDevice:=False, UseCommonUI:=True, CancelError:=False)
                    If dbscan Is Nothing Then Exit Sub
                    dbscan.SaveFile(nonsppdfszscan)
                    'simpan nilai input efile
                    cobascan = Format(Now, "hh:mm:ss")
                    ' The certificate list is named after no_user of the focused client row. It is
                    ' written into the TTD folder, overwriting any earlier file and using the
                    ' system default encoding, and then copied to vgPth itself.
                    fileTTD = vgPth + "ttd_" + grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "no_user").ToString.Trim + ".txt"
                    textfilez = "ttd_" + grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "no_user").ToString.Trim + ".txt"
                    strss = New StreamWriter(vgPth + "TTD/" + textfilez, False, System.Text.Encoding.Default)
                    Dim teksan As String = ""
                    If (File.Exists(fileTTD)) Then
                        Kill(fileTTD)
                    End If
                    ' One line per certificate row, fields joined by "#" as
                    ' id_ttd#no_ser#no_serti#nm_ttd#status, for example "A1#3#S9#X#1". The loop
                    ' stops at the first row with an empty id_ttd, so later rows are never
                    ' written. A closing marker line ends the list.
                    For xx As Integer = 0 To grViewNSDlAuthSign.RowCount - 1
                        If (grViewNSDlAuthSign.GetRowCellValue(xx, "id_ttd").ToString.Trim = "") Then
                            Exit For
                        End If
                        teksan = ""
                        teksan &= grViewNSDlAuthSign.GetRowCellValue(xx, "id_ttd") + "#"
                        teksan += grViewNSDlAuthSign.GetRowCellValue(xx, "no_ser").ToString + "#"
                        teksan &= grViewNSDlAuthSign.GetRowCellValue(xx, "no_serti") + "#"
                        teksan &= grViewNSDlAuthSign.GetRowCellValue(xx, "nm_ttd") + "#"
                        teksan &= grViewNSDlAuthSign.GetRowCellValue(xx, "status")
                        strss.WriteLine(teksan)
                    Next
                    strss.WriteLine("[END CERTIFICATE SIGNATURE]")
                    strss.Close()
                    File.Copy(vgPth + "TTD/" + textfilez, fileTTD, True)
                    ' Only users whose vgUserInfo(16) is not "SADM" are held to 41000 bytes. A
                    ' larger scan ends the click after the text files are written but before any
                    ' command is sent. The scan file stays on disk, and only the variable is
                    ' cleared.
                    If vgUserInfo(16) <> "SADM" Then
                        If FileLen(nonsppdfszscan) > 41000 Then
                            Dim sizefilescan As DialogResult = XtraMessageBox.Show("File Yang Di Minta Ukuran melebihi 40 kb!", "Info - " + Text)
                            ImgCl.Image = Nothing
                            nonsppdfszscan = ""
                            Exit Sub
                        End If
                    End If
                    ArrList = New ArrayList
                    ArrList.Add("hapus_sign")
                    ArrList.Add("FILE_LOC~")
                    ArrList.Add("NO_USER~" + grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "no_user").ToString.Trim)
                    serialID = ""
                    ' The first command sends "hapus_sign" followed by key~value items, with
                    ' FILE_LOC given an empty value. The split fields are used only to take the
                    ' message from the first field on failure; on success the whole reply minus
                    ' "OK" is shown.
                    serialID = CL0401.fSendCom("hitung_signNSC", ArrList, vgConn, vgOraCmd, vgOraTrans(0), 1)

                    hasils = Split(serialID, Chr(9), , CompareMethod.Text)
                    If Not (serialID.Substring(0, 2) = "OK") Then
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(hasils(0).Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(serialID.Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                    End If
                    ArrList = Nothing
                    ArrList = New ArrayList
                    ' The text list is uploaded before the image. The image is copied under sign/
                    ' with the short name and uploaded from there. Either upload failing ends the
                    ' click before kirim_sign, leaving the earlier command already sent.
                    If Not fUploadFile(vgPth, textfilez) Then
                        Exit Sub
                    End If
                    File.Copy(nonsppdfszscan, vgPth + "sign/" + nonsppdfssigns, True)
                    If Not fUploadFile(vgPth, "sign/" + nonsppdfssigns) Then
                        Exit Sub
                    End If
                    ArrList.Add("hapus_sign")
                    ArrList.Add("PNO_DOK~" + pnoDok)
                    ArrList.Add("NO_USER~" & noUser)
                    ArrList.Add("REC_ID~" + recId.Trim)
                    ArrList.Add("STAT~1")
                    ArrList.Add("USER_ID~" + vgUserId)
                    ArrList.Add("FILE_NAME~" + textfilez)
                    ' jenis tells the server whether the authenticated naming was used ("1") or
                    ' not ("0"). no_urut carries the same auth number that went into the file
                    ' name, 0 when unauthenticated.
                    ArrList.Add("jenis~" & IIf(chkScanAuth.Checked = True, "1", "0"))
                    ArrList.Add("no_urut~" & auth)
                    serialID = ""
                    serialID = CL0401.fSendCom("kirim_sign", ArrList, vgConn, vgOraCmd, vgOraTrans(0), 1)

                    hasil = Split(serialID, Chr(9), , CompareMethod.Text)
                    If Not (serialID.Substring(0, 2) = "OK") Then
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(hasil(0).Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(serialID.Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                    End If
                    ' The scan is copied into memory and the loaded file is disposed, so the
                    ' displayed scan does not keep the file open on disk while it is shown.
                    Using imgScan As Image = Image.FromFile(vgPth + "TTD\" + nonsppdfssigns)
                        AxImgMain.Image = New Bitmap(imgScan)
                    End Using
                    ' Kill here gets the bare file name, so it resolves against the process
                    ' working directory, not vgPth.
                    If System.IO.File.Exists(nonsppdfssigns) Then
                        Kill(nonsppdfssigns)
                    End If
                End If
            End If

            'holder change
            If (vgLJnsHolder = "1") Then
                If (jenisizin = "N-4") Then
                    If Not System.IO.Directory.Exists(vgPth + "SIGN") Then
                        Dim dirresultHolder As DialogResult = XtraMessageBox.Show("Folder TTD belum ada di : " + vgPth + "SIGN")
                        Exit Sub
                    End If
                    dt2 = Nothing
                    ' count(*) always yields one row, so bDelete ends up as the number of active
                    ' M_SIGN rows for the user. For example, two rows give "HAPUS~2" in the
                    ' simpan_sign command.
                    sql = "select count(*) as JML from M_SIGN " + Chr(13)
                    sql = sql & "where aktif='1' and no_user='" & fTeksSql(noUser) & "'"
                    dt2 = CL0401.fOpenTable(sql, vgConn, vgOraCmd, vgOraTrans(0), errmsg, Nothing)
                    If (errmsg.Substring(0, 2) <> "OK") Then
                        XtraMessageBox.Show(Me, "Err=" + errmsg.Trim, "Error")
                        Exit Sub
                    End If
                    If (dt2.Rows.Count > 0) Then
                        bDelete = dt2.Rows(0)("JML")
                    End If
                    ' The holder scan itself is produced by fSaveScan(1). The path below is built
                    ' from the form-level nonsppdfssigns as it stands when that call returns.
                    If Not fSaveScan(1) Then
                        Exit Sub
                    End If
                    nonsppdfszscan = vgPth + "SIGN\" + nonsppdfssigns
                    ' The file goes by SFTP to remote folder "/sign/" on vgSftpHost. CInt on
                    ' vgSftpPort raises if the setting is not numeric, which lands in the Catch.
                    If Not fKirimFile(nonsppdfszscan, vgSftpHost, Nothing, Nothing, CInt(vgSftpPort), "/sign/") Then
                        Dim kirimGagal As DialogResult = MessageBox.Show("Gagal kirim file")
                        Exit Sub
                    End If
                    Dim ArrListHolder As New ArrayList
                    Dim serialHolder As String
                    Dim hasilHolder() As String
                    Dim hasilHolder2() As String
                    ArrListHolder.Add("hapus_sign")
                    ArrListHolder.Add("HAPUS~" & bDelete)
                    ArrListHolder.Add("NO_USER~" & noUser)
                    ' HOLDER_ID and HOLDER~1 are added to both holder commands only while the
                    ' holder-change box is checked.
                    If chkboholderchange.Checked Then
                        ArrListHolder.Add("HOLDER_ID~" & holderId)
                        ArrListHolder.Add("HOLDER~1")
                    End If
                    serialHolder = ""
                    serialHolder = CL0401.fSendCom("simpan_sign", ArrListHolder, vgConn, vgOraCmd, vgOraTrans(0), 1)

                    hasilHolder = Split(serialHolder, Chr(9), , CompareMethod.Text)
                    If Not (serialHolder.Substring(0, 2) = "OK") Then
                        XtraMessageBox.Show(hasilHolder(0).Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(serialHolder.Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                    End If
                    ArrListHolder = Nothing
                    ArrListHolder = New ArrayList
                    ArrListHolder.Add("hapus_sign")
                    ArrListHolder.Add("NO_USER~" & noUser)
                    ArrListHolder.Add("SIGN~1")
                    ArrListHolder.Add("TIPE~H")
                    ArrListHolder.Add("AKTIF~" & 1)
                    If chkboholderchange.Checked Then
                        ArrListHolder.Add("HOLDER_ID~" & holderId)
                        ArrListHolder.Add("HOLDER~1")
                    End If
                    serialHolder = ""
                    ' update_sign is sent only after simpan_sign succeeded. It marks the user's
                    ' signature as present (SIGN~1), of type H, and active.
                    serialHolder = CL0401.fSendCom("update_sign", ArrListHolder, vgConn, vgOraCmd, vgOraTrans(0), 1)

                    hasilHolder2 = Split(serialHolder, Chr(9), , CompareMethod.Text)
                    If Not (serialHolder.Substring(0, 2) = "OK") Then
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(hasilHolder2(0).Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(serialHolder.Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                    End If
                    Using imgScan As Image = Image.FromFile(vgPth + "SIGN\" + nonsppdfssigns)
                        AxImgMain.Image = New Bitmap(imgScan)
                    End Using
                    If System.IO.File.Exists(nonsppdfssigns) Then
                        Kill(nonsppdfssigns)
                    End If
                End If
            End If

            'foto
            If (vgLJnsFoto = "1") Then
                If (jenisizin = "S-1") Then
                    If Not System.IO.Directory.Exists(vgPth + "FOTO") Then
                        Dim dirresultFoto As DialogResult = XtraMessageBox.Show("Folder TTD belum ada di : " + vgPth + "FOTO")
                        Exit Sub
                    End If
                    ' Photos are saved as PNG in vgPth\FOTO under the trimmed user number, and an
                    ' existing file is replaced only on Yes.
                    nonsppdfszscan = vgPth + "FOTO\" + Trim(noUser) + ".png"
                    nonsppdfssigns = Trim(noUser) + ".png"
                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    If (File.Exists(nonsppdfszscan)) Then
                        Dim tnypesan As DialogResult = XtraMessageBox.Show("Sudah Ada Signature, Buat Baru? ", "Info - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If tnypesan = Windows.Forms.DialogResult.Yes Then
                            Kill(nonsppdfszscan)
                        Else
                            Exit Sub
                        End If
                    End If
                    Dim dbscanFoto As Object = dp.ShowAcquireImage(DeviceType:=WIA.WiaDeviceType.UnspecifiedDeviceType, Intent:=WIA.WiaImageIntent.UnspecifiedIntent, Bias:=WIA.WiaImageBias.MaximizeQuality, FormatID:="{B96B3CAF-0728-11D3-9D7B-0000F81EF32E}", AlwaysSelectDevice:=False, UseCommonUI:=True, CancelError:=False)
                    If dbscanFoto Is Nothing Then Exit Sub
                    dbscanFoto.SaveFile(nonsppdfszscan)
                    Dim ArrListFoto As New ArrayList
                    Dim serialFoto As String
                    Dim hasilFoto() As String
                    Dim hasilFoto2() As String
                    ArrListFoto.Add("hapus_sign")
                    ' Unlike the holder branch, the photo branch always sends HAPUS~0 without
                    ' counting rows. It sends this record before the photo is uploaded, so an
                    ' upload failure leaves the simpan_sign already done.
                    ArrListFoto.Add("HAPUS~" & 0)
                    ArrListFoto.Add("NO_USER~" & noUser)
                    serialFoto = CL0401.fSendCom("simpan_sign", ArrListFoto, vgConn, vgOraCmd, vgOraTrans(0), 1)

                    hasilFoto = Split(serialFoto, Chr(9), , CompareMethod.Text)
                    If Not (serialFoto.Substring(0, 2) = "OK") Then
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(hasilFoto(0).Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(serialFoto.Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                    End If
                    If Not fUploadFile(vgPth, "FOTO/" + nonsppdfssigns) Then
                        Exit Sub
                    End If
                    ArrListFoto = Nothing
                    ArrListFoto = New ArrayList
                    ArrListFoto.Add("hapus_sign")
                    ArrListFoto.Add("NO_USER~" & noUser)
                    ArrListFoto.Add("FOTO~1")
                    ArrListFoto.Add("AKTIF~" & 1)
                    serialFoto = ""
                    ' update_foto follows a successful upload and flags the photo as present and
                    ' active.
                    serialFoto = CL0401.fSendCom("update_foto", ArrListFoto, vgConn, vgOraCmd, vgOraTrans(0), 1)

                    hasilFoto2 = Split(serialFoto, Chr(9), , CompareMethod.Text)
                    If Not (serialFoto.Substring(0, 2) = "OK") Then
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(hasilFoto2(0).Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ttdRemote As DialogResult = XtraMessageBox.Show(serialFoto.Substring(2), "Info - " + Text, MessageBoxButtons.OK)
                    End If
                    Using imgScan As Image = Image.FromFile(vgPth + "FOTO\" + nonsppdfssigns)
                        AxImgMain.Image = New Bitmap(imgScan)
                    End Using
                    If System.IO.File.Exists(nonsppdfssigns) Then
                        Kill(nonsppdfssigns)
                    End If
                End If
            End If
            ' Reached only when no branch exited early, including when no branch ran at all.
            grViewClient.HideFindPanel()
            btnScanSignature.Enabled = True
        Catch ex As Exception
            fSaveErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles every apostrophe so the value can sit inside a single-quoted SQL literal, for
    ''' example a'b becomes a''b. Nothing gives an empty string, which in the queries above matches
    ''' no_dok or no_user = ''.
    ''' </summary>
    Private Shared Function fTeksSql(ByVal nilai As String) As String
        If nilai Is Nothing Then
            Return ""
        End If
        Return nilai.Replace("'", "''")
    End Function

End Class
