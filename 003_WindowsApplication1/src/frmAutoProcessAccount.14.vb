' Builds a batch statement as a list of fragments, runs it through ExecuteSQLByGUI and, when the
' reply starts with "BE", cuts values out of the reply text to name files. It then moves a TIFF
' between share folders, may launch an external imaging program, waits, and looks for a .txt file
' named after the parsed value. That file and the files listed by LIST_NO_REKENING are gathered
' into one folder, which is archived and passed to openarchieve and AddLogArc. Option Compare Text
' makes this file's =, <> and InStr comparisons case-insensitive, so the "BE" test and the
' "VALUES" search ignore case.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read by AutoInputSKPDNasabah with Trim, so it must be set to a non-null value before that
    ''' call. When ctlUser is blank, only its first six characters are used, e.g. "ABCDEFGH" gives
    ''' "ABCDEF".
    ''' </summary>
    Private p_NOMOR_FAS As String

    ''' <summary>
    ''' Returns (False, message) at each point that stops the run. Only the last step returns True,
    ''' and its message carries the value from AddLogArc. Any exception not caught by an inner
    ''' handler reaches the outer Catch.
    ''' </summary>
    Private Function AutoInputSKPDNasabah(ByVal con As OracleConnection, ByVal p_NOMOR_SKPD As String, ByVal p_ID_MSTR_USER As Integer, ByVal p_ID_MSTR_LDLAM_STATUS As Integer) As Tuple(Of Boolean, String)
        Try

            Logger.WriteLog(LogCategory.Debug, "AUTO INPUT SK NASABAH")
            Dim Err As New ArrayList
            Dim hasil As String
            Dim isReplaced As Boolean
            Dim start As Integer
            Dim finish As Integer
            Dim le As Integer
            Dim RecNo As Integer
            Dim NomorRekeing As String
            Dim NoRekening As String
            Dim FileSKPD As String
            Dim NOMOR_SKPD As String
            Dim NomorFAS As String
            Dim pesan As String
            Dim vDirDirtoList As String
            Dim pdfTmp As Object
            Dim FileShareTiffFolder As String
            Dim fileTIFF As String
            Dim destSource As String
            Dim DirSourceFile As String
            Dim DirDestFile As String
            Dim sFile As String
            Dim files1 As String()
            Dim vDirSourceList As String
            Dim vfilearch As String
            Dim vfilearchtarget As String
            Dim vfile As String
            Dim vDirDstList As String
            Dim vCek_content As String
            Dim datarekeing As ArrayList

            ' The fragments are added in a fixed order and sent as one list, so their position in
            ' Err is part of the statement.
            With Err
                .Add("BEGIN " & vbCrLf & _
                     "UPDATE TAGIHAN_AIR " & vbCrLf & _
                     "SET NO_FAKTUR_LAMA = (CASE " & vbCrLf & _
                     "WHEN NO_FAKTUR_LAMA IS NULL THEN ''")
                .Add("")
                .Add("")
                .Add("" & ctlIdUser)
                .Add("")
                .Add("")
                If ctlUser.Trim() = String.Empty Then
                    If Not (p_NOMOR_FAS.Trim().Length < 6) Then
                        .Add("" & p_NOMOR_FAS.Substring(0, 6))
                    Else
                        .Add("" & p_NOMOR_FAS)
                    End If
                Else
                    .Add("" & p_NOMOR_FAS.Trim())
                End If
                .Add("ID_MSTR_LDLAM_STATUS   = '" & p_ID_MSTR_LDLAM_STATUS)
                .Add("")
                .Add("" & ctlNamaUser)
                .Add("")
                .Add("")
                .Add("")
                .Add("" & 1)
                .Add("END;")
            End With

            Logger.WriteLog(LogCategory.Debug, "" & ctlIdUser)
            Logger.WriteLog(LogCategory.Debug, "")
            Logger.WriteLog(LogCategory.Debug, "")
            Logger.WriteLog(LogCategory.Debug, "" & p_NOMOR_FAS.Trim())
            Logger.WriteLog(LogCategory.Debug, "" & p_ID_MSTR_LDLAM_STATUS)
            Logger.WriteLog(LogCategory.Debug, "" & ctlNamaUser)
            Logger.WriteLog(LogCategory.Debug, "")

            hasil = String.Empty
            ' The result is a text reply. Both the success check and the file names that follow
            ' come from parsing this string.
            hasil = ExecuteSQLByGUI("MSTRUSER", Err, ctlUser, ctlPassword, ctlServer(0), 1L, con)


            ' A reply shorter than two characters makes Substring throw, which lands in the outer
            ' Catch.
            If hasil.Substring(0, 2) <> "BE" Then
                Logger.WriteLog(LogCategory.Debug, "Gagal Update No SKPD ke dalam Tagihan Air : " & hasil)
                Return New Tuple(Of Boolean, String)(False, "Gagal Update No SKPD ke dalam Tagihan Air " & hasil.Trim)
            Else
                Logger.WriteLog(LogCategory.Debug, "Berhasil Update No SKPD ke dalam Tagihan Air : " & hasil)

                isReplaced = False
                RecNo = 0
                NomorRekeing = String.Empty
                NoRekening = String.Empty
                NOMOR_SKPD = String.Empty
                NomorFAS = String.Empty

                ' start is the 1-based position of the first "VALUES". finish and le are the
                ' distances to the second and third occurrences. Each slice begins one character
                ' after an occurrence's "V" and ends before the next occurrence. For "VALUES A
                ' VALUES B VALUES", NomorFAS is "ALUES A" and NomorRekeing is "ALUES B". With
                ' fewer than three occurrences a length goes negative and Mid throws.
                start = InStr(hasil, "VALUES")
                finish = InStr(start + 1, hasil, "VALUES") - start
                le = InStr(start + finish + 1, hasil, "VALUES") - (start + finish)
                NomorRekeing = Trim(Mid(hasil, start + finish + 1, le - 1))
                NomorFAS = Trim(Mid(hasil, start + 1, finish - 1))
                RecNo = Val(Trim(NomorRekeing))
                ' FileSKPD is the same slice as NomorFAS, so the TIFF name and the .txt search
                ' below share one value.
                FileSKPD = Trim(Mid(hasil, start + 1, finish - 1))
                NOMOR_SKPD = "" & p_NOMOR_SKPD.Trim() & ".tif"

                FileShareTiffFolder = String.Empty
                fileTIFF = String.Empty
                destSource = String.Empty

                ' With a branch code, trailing slashes are removed and the code plus "/" is
                ' appended, e.g. "//srv/tiff/" and "01" give "//srv/tiff/01/". Without one,
                ' ShareTiffFolder must already end in a separator for the concatenation below.
                If ctlKodeCabang.Trim() = String.Empty Or ctlKodeCabang = "" Then
                    FileShareTiffFolder = Trim(ShareTiffFolder)
                Else
                    FileShareTiffFolder = Trim(ShareTiffFolder).TrimEnd("/"c) & "/" & ctlKodeCabang.Trim() & "/"
                End If

                fileTIFF = FileShareTiffFolder & FileSKPD
                destSource = CtlShareTiffFolder & "\" & FileSKPD

                ' The source is deleted only after a copy and only when the two paths differ, so a
                ' file already in place is not removed.
                If UCase(fileTIFF) <> UCase(destSource) Then
                    isReplaced = True
                    ACopy(fileTIFF, destSource)
                    ADelete(fileTIFF)
                End If

                ' Both names point to the destination directory, so the .txt search and the
                ' archive folder are both there.
                DirSourceFile = Path.GetDirectoryName(destSource)
                DirDestFile = Path.GetDirectoryName(destSource) & ""
                Logger.WriteLog(LogCategory.Debug, "" & DirSourceFile)

                ' When ctlBackupSKPD is empty the imaging program is started on the moved TIFF;
                ' otherwise only the message text is built.
                If ctlBackupSKPD = "" Then
                    IO.File.Copy(destSource, destSource & "")
                    makeskpd(destSource)
                    pesan = "Call Make.exe(" & "NomorRekeing = " & NomorFAS & " " & "fileTIFF = " & destSource & ")"
                Else
                    pesan = "Call Make.exe(" & "NomorRekeing = " & NomorFAS & " " & "fileTIFF = " & destSource
                End If

                ' makeskpd does not wait for the process to exit, so this fixed 5000 ms pause is
                ' the only delay before the directory is searched for its output. A slower program
                ' leaves no .txt and the method returns False.
                System.Threading.Thread.Sleep(5000)

                sFile = String.Empty
                files1 = New String() {}
                Try

                    files1 = Directory.GetFiles(DirSourceFile, NomorFAS & ".txt")

                Catch ex As Exception
                    Logger.WriteLog(LogCategory.Debug, "Data Failed to Archieve  >>>" & ex.Message)
                    Return New Tuple(Of Boolean, String)(False, "Archieve Gagal >>" & ex.Message)
                End Try

                ' With matches, sFile ends holding the name of the last entry returned.
                If files1.Length = 0 Then
                    Logger.WriteLog(LogCategory.Debug, "Gagal Archive : Tidak Ada File di " & DirSourceFile)
                    Return New Tuple(Of Boolean, String)(False, "Archieve Gagal >>")
                Else
                    For Each item As String In files1
                        sFile = Path.GetFileName(item)
                        Logger.WriteLog(LogCategory.Debug, "Proses  openarchieve : " & sFile)
                        Logger.WriteLog(LogCategory.Debug, "Proses file : " & sFile)
                    Next
                End If

                ' The folder is named after the .txt file, extension included. For "X.txt" in D,
                ' the copy goes to D\X.txt\X.txt and the archive to D\X.txt.rar.
                vDirSourceList = DirDestFile & "\" & sFile
                vfilearch = sFile & ".rar"
                vfilearchtarget = DirDestFile & "\" & sFile & ".rar"
                vfile = DirSourceFile & "\" & sFile

                If Not Directory.Exists(DirDestFile & "\" & sFile) Then
                    Directory.CreateDirectory(DirDestFile & "\" & sFile)
                End If

                vDirDstList = DirDestFile & "\" & sFile & "\" & sFile
                ' Overwrite is on, so a repeated run replaces the earlier copy instead of
                ' throwing.
                IO.File.Copy(vfile, vDirDstList, True)
                vDirDirtoList = DirDestFile & "\" & sFile & "\"

                vCek_content = Replace(NomorFAS, "'", "")
                ' Takes the last five characters after quotes are removed. For "123456789" this
                ' gives "56789". A value shorter than five characters throws here.
                NoRekening = vCek_content.Substring(vCek_content.Length - 5, 5)

                ' The five characters are prefixed with an apostrophe before LIST_NO_REKENING
                ' splits on ",". Each returned entry is treated as a file name, copied from the
                ' share folder into the archive folder. An empty list copies nothing.
                NOMOR_SKPD = "'" & NoRekening.PadLeft(5, "0"c)
                datarekeing = LIST_NO_REKENING(NOMOR_SKPD, ",", "")
                For ib = 0 To datarekeing.Count - 1
                    pdfTmp = datarekeing(ib).ToString
                    fileTIFF = FileShareTiffFolder + pdfTmp
                    destSource = vDirDirtoList + pdfTmp
                    ACopy(fileTIFF, destSource)
                Next


                Dim cl As New Archive

                ' This runs after every copy into vDirSourceList, so the archive includes the .txt
                ' and all listed files.
                cl.AddToArchive(vfilearchtarget, vDirSourceList, CompressionLevel.Optimal, False)

                Logger.WriteLog(LogCategory.Debug, "Archieved")

                Try
                    ' A failure here returns a fixed message without logging the exception text.
                    openarchieve(vfilearch, vfilearchtarget, NoRekening, CStr(p_ID_MSTR_LDLAM_STATUS))
                Catch ex As Exception
                    Return New Tuple(Of Boolean, String)(False, "Archieve Gagal")
                End Try

                Try

                    Dim vPassword As String

                    ' This is the only path that returns True.
                    vPassword = AddLogArc(NoRekening, CStr(p_ID_MSTR_LDLAM_STATUS))
                    Logger.WriteLog(LogCategory.Debug, "Arsip dengan password //")
                    Return New Tuple(Of Boolean, String)(True, "Arsip dengan password //" & vPassword)

                Catch ex As Exception
                    Return New Tuple(Of Boolean, String)(False, "Archieve Gagal")

                End Try

            End If
        Catch ex As Exception
            ' Parsing, copy, directory and Substring errors from above end here, logged with the
            ' SKPD number and stack trace.
            Logger.WriteLog(LogCategory.Exception, "" & p_NOMOR_SKPD & " ReInput Gagal. >>>>>>>>> " & ex.Message & ">>>>>>>>>>" & ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, "Archieve Gagal >>" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Starts ctlIMAGING with the given path as its whole argument string and returns at once
    ''' without waiting. If the executable is missing it only logs, and the caller continues either
    ''' way.
    ''' </summary>
    Private Sub makeskpd(ByVal pSourceFile As String)
        If Not IO.File.Exists(ctlIMAGING) Then
            Logger.WriteLog(LogCategory.Exception, "TIDAK ADA FILE IMAGING")
            Return
        End If

        Using ProcessObj As New Diagnostics.Process
            ProcessObj.StartInfo.FileName = ctlIMAGING
            ProcessObj.StartInfo.Arguments = pSourceFile
            Dim b As Boolean = ProcessObj.Start()
        End Using
    End Sub

End Class
