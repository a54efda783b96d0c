' Exports the stored documents of the grid's checked rows as one PDF per account in a chosen
' folder. processexportdata first moves a spreadsheet into that folder. When document export is
' enabled, it fetches the blobs, writes them into one working subfolder per account (unpacking
' archives), and calls ProccessFolder for each distinct holder, account and type row.
' ProccessFolder recurses into subfolders, then merges every file of the folder in sorted name
' order into "<folder>.pdf" beside it, through AddPdf and AddImage, which append pages to one
' shared iTextSharp document and writer. Option Compare Text makes every = and <> string
' comparison here case-insensitive.
Option Compare Text

Imports System.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraBars.Alerter

Partial Public Class frmexpdata
Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Base name of the main document file. ProccessFolder matches "&lt;name&gt;.pdf" against it
    ''' ignoring case, and it is also passed to getkradocexport.
    ''' </summary>
    Private mcs_pdffile As String
    Private mcs_jpgFile As String
    ''' <summary>
    ''' mcs_mp3, mcs_mp4, mcs_pages_holder1 and mcs_pages_holder3 hold comma-separated page numbers
    ''' that AddPdf keeps from the main document. ProccessFolder chooses among them by holder number
    ''' and entity type.
    ''' </summary>
    Private mcs_mp3 As String
    Private mcs_ocr As String
    Private mcs_mp4 As String
    Private mcs_zip As String
    Private mcs_pages_holder3 As String
    Private mcs_other As String
    Private mcs_pages_holder1 As String
    ''' <summary>
    ''' When False, processexportdata stops after moving the spreadsheet and exports no documents.
    ''' </summary>
    Private mbo_exp_nh As Boolean
    ''' <summary>
    ''' Builds the SQL text for the document query from the selected keys and the file name fields.
    ''' </summary>
    Private _clsintf As TORVEDOR.clsImportExport

    Private Sub processexportdata(ByVal cs_exp_folder As String, ByVal cs_pathxls As String, ByVal cs_filexls As String)
        Dim cls_wait As New DevExpress.Utils.WaitDialogForm("Đang thực hiện tải dữ liệu...", "Vui lòng chờ trong giây lát...")
        Dim cs_SQL As String
        cs_SQL = ""
        Dim _Archive As New CCMService.Entity.Archive
        If Not System.IO.Directory.Exists(cs_exp_folder) Then
            Dim di As IO.DirectoryInfo = IO.Directory.CreateDirectory(cs_exp_folder)
        End If
        If System.IO.File.Exists(cs_pathxls) Then
            ' Copy does not overwrite, so an existing file of that name throws. This runs outside
            ' the main Try, so the error reaches the caller after the wait dialog is closed.
            Try
                System.IO.File.Copy(cs_pathxls, cs_exp_folder & "\" & cs_filexls)
                System.IO.File.Delete(cs_pathxls)
            Catch
                cls_wait.Dispose()
                Throw
            End Try
        End If
        Try
            If Not mbo_exp_nh Then
                cls_wait.Dispose()
                Exit Sub
            End If

            Dim cs_crdt_acctnbr As String = ""
            Dim dt_obj As New DataTable
            Dim dsext50 As String = ""
            Dim dssql As String = ""
            Dim lvtype As String = ""
            ' In both states of chkSelectAll, only rows whose CHON cell is 1 are collected.
            ' Checked rows with LNDOCSEQ 5 and 9 give "'5','9'". If nothing is checked, the empty
            ' string is passed on as it is.
            If chkSelectAll.Checked = False Then
                For I = 0 To Me.grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(I, "CHON") = 1 Then
                        If dsext50 = "" Then
                            dsext50 = dsext50 & ("'" & grVwMain.GetRowCellValue(I, "LNDOCSEQ") & "'")
                        Else
                            dsext50 = dsext50 & (",'" & grVwMain.GetRowCellValue(I, "LNDOCSEQ") & "'")
                        End If
                    End If
                Next
            Else
                For I = 0 To Me.grVwMain.RowCount - 1
                    If grVwMain.GetRowCellValue(I, "CHON") = 1 Then
                        If dsext50 = "" Then
                            dsext50 = dsext50 & ("'" & grVwMain.GetRowCellValue(I, "LNDOCSEQ") & "'")
                        Else
                            dsext50 = dsext50 & (",'" & grVwMain.GetRowCellValue(I, "LNDOCSEQ") & "'")
                        End If
                    End If
                Next
            End If
            cs_SQL = _clsintf.getkradocexport(sys_str_system_type_id, 2, dsext50, mcs_pdffile, mcs_jpgFile, mcs_ocr, mcs_zip, mcs_other, sys_str_system_type_name)
            dt_obj = CheckTable(cs_SQL, sys_str_system_type_name)
            Dim item_fileplace As String = ""
            Dim item_name As String = ""
            For I = 0 To dt_obj.Rows.Count - 1
                ' Each result row gets a working folder named after its account number, and rows
                ' of the same account share that folder.
                cs_crdt_acctnbr = dt_obj.Rows(I).Item("CRDT_ACCTNBR")
                item_fileplace = dt_obj.Rows(I).Item("CONTENTID").ToString.Trim
                item_name = dt_obj.Rows(I).Item("PRVPHOTO_FOLD_SEQ_NUM").ToString.Trim
                If Not System.IO.Directory.Exists(cs_exp_folder & "\" & cs_crdt_acctnbr) Then
                    System.IO.Directory.CreateDirectory(cs_exp_folder & "\" & cs_crdt_acctnbr)
                End If
                Dim blob As Byte() = dt_obj.Rows(I).Item("BLOB_CONT")
                Dim fs As FileStream
                ' Under Option Compare Text, "PDF" or "JPEG" match here too. Content of type jpeg
                ' is saved as jpeg.PDF, which ProccessFolder later places as an image instead of
                ' reading it as a PDF.
                If item_fileplace = "pdf" Or item_fileplace = "jpeg" Then
                    fs = New FileStream(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "PDF", FileMode.Create, FileAccess.ReadWrite)
                    fs.Write(blob, 0, blob.Length)
                    fs.Close()
                    fs = Nothing
                Else
                    ' IndexOf > 0 needs ORIGINAL after the first character, so a name starting
                    ' with it falls to the next checks. Here the blob is an archive. It is
                    ' unpacked into the account folder. The extracted file named by the
                    ' upper-cased name with ORIGINAL replaced by ".pdf" (e.g. "SCANORIGINAL"
                    ' becomes "SCAN.pdf") is copied to "<CONTENTID>.PDF" unless that file already
                    ' exists. Then the archive and the extracted file are deleted.
                    If UCase(item_name).IndexOf("ORIGINAL") > 0 Then
                        fs = New FileStream(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "ZIP", FileMode.Create, FileAccess.ReadWrite)
                        fs.Write(blob, 0, blob.Length)
                        fs.Close()
                        fs = Nothing
                        Dim wasunzipped As Boolean
                        wasunzipped = _Archive.UnZipToDirectory(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "ZIP", cs_exp_folder & "\" & cs_crdt_acctnbr, CCMService.Entity.Archive.OverWrite.Always)
                        If Not System.IO.File.Exists(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "PDF") Then
                            System.IO.File.Copy(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & UCase(item_name).Replace("ORIGINAL", ".pdf"), cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "PDF")
                        End If
                        System.IO.File.Delete(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "ZIP")
                        System.IO.File.Delete(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & UCase(item_name).Replace("ORIGINAL", ".pdf"))
                    ElseIf UCase(item_name).Contains("SIGNEE") Then
                        ' The signature image goes to "<account>.jpg" in the export folder itself,
                        ' beside the merged PDF. It is therefore not merged and survives the later
                        ' deletion of the account folder.
                        fs = New FileStream(cs_exp_folder & "\" & cs_crdt_acctnbr & ".jpg", FileMode.Create, FileAccess.ReadWrite)
                        fs.Write(blob, 0, blob.Length)
                        fs.Close()
                        fs = Nothing
                    Else
                        fs = New FileStream(cs_exp_folder & "\" & cs_crdt_acctnbr & "\" & item_fileplace.ToString.Trim & "." & "PDF", FileMode.Create, FileAccess.ReadWrite)
                        fs.Write(blob, 0, blob.Length)
                        fs.Close()
                        fs = Nothing
                    End If
                End If
            Next
            Dim cs_acct_folder As String = ""
            Dim cs_crdt_holder_Type As String = ""
            Dim arrDis As String() = {"CRDT_HLDR_NBR", "CRDT_ACCTNBR", "CRDT_HLDR_TYPE"}
            Dim temp As New DataTable
            ' Distinct (holder number, account, holder type) rows. One account can appear under
            ' several holder numbers. Each of those rows merges the same folder into the same
            ' "<account>.pdf", and each call rebuilds that file, replacing the one before.
            temp = dt_obj.DefaultView.ToTable(True, arrDis)
            For n = 0 To temp.Rows.Count - 1
                cs_crdt_acctnbr = temp.Rows(n).Item("CRDT_ACCTNBR")
                cs_crdt_holder_Type = temp.Rows(n).Item("CRDT_HLDR_TYPE")
                cs_acct_folder = cs_exp_folder & "\" & cs_crdt_acctnbr
                ProccessFolder(cs_acct_folder, temp.Rows(n).Item("CRDT_HLDR_NBR"), cs_crdt_holder_Type)
            Next
            ' Folders are deleted in a separate pass after every merge, because several rows of
            ' temp can point at the same account folder. Deleting inside the first loop would
            ' leave later rows of that account nothing to merge.
            For a = 0 To temp.Rows.Count - 1
                cs_crdt_acctnbr = temp.Rows(a).Item("CRDT_ACCTNBR")
                cs_acct_folder = cs_exp_folder & "\" & cs_crdt_acctnbr
                If System.IO.Directory.Exists(cs_acct_folder) Then
                    System.IO.Directory.Delete(cs_acct_folder, True)
                End If
            Next
            cls_wait.Dispose()
        Catch ex As Exception
            ' Any failure during the export closes the wait dialog and is reported through
            ' ShowError rather than passed to the caller.
            cls_wait.Dispose()
            ShowError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Counts the files directly in the folder, not those in subfolders and not PDF pages.
    ''' ProccessFolder uses the count only to skip empty folders. Two PDFs plus one subfolder's
    ''' merged PDF give 3.
    ''' </summary>
    Public Function GetPageCount(ByVal sFolderPath As String) As Integer
        Dim pagecout As Integer = 0
        For Each fileitem As String In System.IO.Directory.GetFiles(sFolderPath)
            Dim fdi As New FileInfo(fileitem)
            pagecout = pagecout + 1
        Next
        Return pagecout
    End Function
    ''' <summary>
    ''' Merges the files of sFolderPath into "&lt;folder name&gt;.pdf" in its parent folder, so the
    ''' output never lies inside the folder being read. lnholder and lckraentity choose the page
    ''' list applied to the main document.
    ''' </summary>
    Public Sub ProccessFolder(ByVal sFolderPath As String, ByVal lnholder As Integer, ByVal lckraentity As String)

        Try
            Dim lberrordeleting As Boolean = False
            Dim foldernfo As IO.DirectoryInfo
            foldernfo = New IO.DirectoryInfo(sFolderPath)
            Dim asPdfPath As String = foldernfo.Parent.FullName & "\" & foldernfo.Name & ".pdf"
            Dim strerrortext As String = ""
            Dim numberpages As Integer
            ' A locked existing output is reported in a message box, and lberrordeleting then
            ' blocks the merge for this folder. Its subfolders are still processed.
            If System.IO.File.Exists(asPdfPath) Then
                Try
                    File.Delete(asPdfPath)
                Catch ex As Exception
                    strerrortext = strerrortext & " oh.. file" & asPdfPath & " IS LOCKED. plz close it. press ok on this message to continue."
                    lberrordeleting = True
                    MsgBox(strerrortext)
                End Try

            End If
            ' Subfolders, such as ones made by unpacking, each get their own PDF beside them,
            ' which is then merged with the other files of this folder.
            Dim subfolders As String() = System.IO.Directory.GetDirectories(sFolderPath)
            For Each subfolder As String In subfolders
                Dim intpos As Integer = subfolder.LastIndexOf("\")
                Dim S As String = subfolder.Substring(intpos + 1)
                ProccessFolder(subfolder, lnholder, lckraentity)
            Next
            numberpages = GetPageCount(sFolderPath)
            If numberpages > 0 And lberrordeleting = False Then
                strerrortext = strerrortext & vbCrLf & " creating from folder " & sFolderPath & " with " & CStr(numberpages) & " pages" & vbCrLf

                Dim sFiles As String() = System.IO.Directory.GetFiles(sFolderPath)
                Dim pdfdoc As iTextSharp.text.Document = New iTextSharp.text.Document
                Dim fsPdfOut As New FileStream(asPdfPath, FileMode.Create)
                Dim PDFwrt As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(pdfdoc, fsPdfOut)
                pdfdoc.Open()

                ' Files are added in sorted path order, which sets the page order of the result.
                Array.Sort(sFiles)
                For Each sfile As String In sFiles
                    Dim fdi As New FileInfo(sfile)
                    Try
                        ' For the main document, holder 1 uses mcs_mp3 for entity "PB" and
                        ' mcs_pages_holder1 otherwise, holder 2 uses mcs_mp4 and holder 3 uses
                        ' mcs_pages_holder3. For any other holder number this file is left out.
                        If UCase(fdi.Name) = mcs_pdffile & ".pdf" Then
                            If lnholder = 1 Then
                                If lckraentity = "PB" Then
                                    AddPdf(sfile, pdfdoc, PDFwrt, mcs_mp3)
                                Else
                                    AddPdf(sfile, pdfdoc, PDFwrt, mcs_pages_holder1)
                                End If
                            ElseIf lnholder = 2 Then
                                AddPdf(sfile, pdfdoc, PDFwrt, mcs_mp4)
                            ElseIf lnholder = 3 Then
                                AddPdf(sfile, pdfdoc, PDFwrt, mcs_pages_holder3)
                            End If
                        ElseIf UCase(fdi.Name) = "JPEG.PDF" Or UCase(fdi.Name) = "JPG.PDF" Then
                            AddImage(sfile, pdfdoc, PDFwrt, "")

                        Else
                            AddPdf(sfile, pdfdoc, PDFwrt)
                        End If

                    Catch ex As Exception
                        strerrortext = strerrortext & sfile & " gave error:" & ex.Message & " skipping to next file"
                        ShowError(ex, Me)
                    End Try
                Next
                Try
                    pdfdoc.Close()
                    PDFwrt.Close()
                Catch ex As Exception
                    strerrortext = strerrortext & ex.Message & " skipping to next file"
                    Try
                        fsPdfOut.Close()
                        File.Delete(asPdfPath)
                    Catch ex2 As Exception

                    End Try
                End Try
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Appends pages of sInFilePath to the open document through oPdfWriter. ipagelist is a
    ''' comma-separated list of 1-based page numbers matched as exact text, so "1,3" keeps pages 1
    ''' and 3 of a four-page file. An empty list keeps every page.
    ''' </summary>
    Public Sub AddPdf(ByVal sInFilePath As String, ByRef oPdfDoc As iTextSharp.text.Document, ByRef oPdfWriter As iTextSharp.text.pdf.PdfWriter, Optional ByRef ipagelist As String = "")
        Try
            Dim oContent As iTextSharp.text.pdf.PdfContentByte = oPdfWriter.DirectContent

            Dim oPDFReader As iTextSharp.text.pdf.PdfReader
            Try
                oPDFReader = New iTextSharp.text.pdf.PdfReader(sInFilePath)
            Catch ex As Exception
                Dim divide As MsgBoxResult = MsgBox(ex.Message & " lay hinh cua pdf tu file nay " & sInFilePath)
                Exit Sub
            End Try


            Dim iPageNo As Integer, iMax As Integer = oPDFReader.NumberOfPages - 1

            Dim oPage As iTextSharp.text.pdf.PdfImportedPage

            Dim iPageRotation As Integer
            iPageNo = 0
            Dim arrsplit() As String
            If ipagelist <> "" Then
                arrsplit = ipagelist.ToString.Split(",")
            End If

            While iPageNo <= iMax

                ' The counter is raised before use, so pages run from 1 to NumberOfPages and
                ' Continue While cannot loop forever.
                iPageNo = iPageNo + 1
                If ipagelist <> "" Then
                    If arrsplit.Count > 0 Then
                        If Not (arrsplit.Contains(CStr(iPageNo))) Then
                            Continue While
                        End If
                    End If
                End If
                iPageRotation = oPDFReader.GetPageRotation(iPageNo)
                oPage = oPdfWriter.GetImportedPage(oPDFReader, iPageNo)

                ' The size is set before NewPage because it applies to the next page created.
                ' Using the size with rotation gives the new page the source's upright shape.
                Dim backtrue As Boolean = oPdfDoc.SetPageSize(oPDFReader.GetPageSizeWithRotation(iPageNo))
                Dim backtruef As Boolean = oPdfDoc.NewPage()
                ' For a quarter-turn page, the matrix maps (x, y) to (y, h − x), which turns the
                ' content and lifts it by h, the rotated height. A 595×842 page rotated 90 becomes
                ' an 842×595 page with h = 595, so (595, 0) lands at (0, 0) and (0, 842) at (842,
                ' 595). Other rotations are placed without a transform.
                If iPageRotation = 90 Or iPageRotation = 270 Then
                    oContent.AddTemplate(oPage, 0, -1, 1, 0, 0, oPDFReader.GetPageSizeWithRotation(iPageNo).Height)
                Else
                    oContent.AddTemplate(oPage, 1, 0, 0, 1, 0, 0)
                End If
            End While
            oPDFReader.Close()




        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Places one image on a new page sized to the image's width and height, at (1, 1). It has no
    ''' error handling of its own, so failures reach the per-file catch in ProccessFolder.
    ''' </summary>
    Public Sub AddImage(ByVal sInFilePath As String, ByRef oPdfDoc As iTextSharp.text.Document, ByRef oPdfWriter As iTextSharp.text.pdf.PdfWriter, ByVal sExt As String)
        Dim oContent As iTextSharp.text.pdf.PdfContentByte = oPdfWriter.DirectContent
        Dim oImage As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(sInFilePath)
        oImage.SetAbsolutePosition(1, 1)
        Dim isizisnull As Boolean = oPdfDoc.SetPageSize(New iTextSharp.text.Rectangle(oImage.Width, oImage.Height))
        Dim newpage As Boolean = oPdfDoc.NewPage()
        oContent.AddImage(oImage)
    End Sub
End Class
