' Rebuilds the form's upload-document tabs from the rows a query returns, unpacking each row's two
' archives to disk and showing the files inside them. LoadUploadedDocDetailInfo clears the old
' tabs and runs the query supplied by the sender's first control. It copies the result into
' dtDocInDate, then deletes the files that the previous dtDocInDate pointed to. For each row it
' builds a top-level tab with two nested tabs, writes the binary and static archives into a
' per-row folder under the application directory, and unzips them, showing PDFs in viewer tabs and
' other files in an image slider. dtDocInDate gains one row per extra extracted file and records
' the image paths, which the next call uses for deletion; Option Compare Text makes string
' comparisons here, including the Select Case on extensions, case-insensitive.
Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraTab

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps ProfileRequestType values to DocUploadInfo entries, which supply each document tab's
    ''' name part, icon and code.
    ''' </summary>
    Private m_entDocUploadInfo As DictionaryCollection
    ''' <summary>
    ''' Holds the loaded document rows plus four added columns, two of them the paths of extracted
    ''' image files; it is kept between calls so the next load can delete those files.
    ''' </summary>
    Private dtDocInDate As DataTable
    ''' <summary>
    ''' After a load this holds the title of the last row processed.
    ''' </summary>
    Private p_strDocSourceName As String
    ''' <summary>
    ''' Untyped and late-bound; after a load it refers to the last PDF tab added under a folder tab.
    ''' </summary>
    Private objDocRowInfo


    ''' <summary>
    ''' Precondition: sender's first control must implement IDataOperations, because TryCast returns
    ''' Nothing otherwise and reading GetDocumentImageQuery then throws.
    ''' </summary>
    Private Sub LoadUploadedDocDetailInfo(ByVal sender As XtraTabPage)
        If sender Is Nothing Then Exit Sub
        ' The old table is kept aside so that its recorded file paths can still be deleted after
        ' dtDocInDate is replaced.
        Dim prevDocInDate As DataTable = dtDocInDate
        dtDocInDate = Nothing
        Dim _SelectIndex As Integer = 0
        ' The pages are copied to a list first because Clear empties the collection. Each removed
        ' page and its header bitmap (created per load at the Bitmap line below) is then disposed.
        Dim oldPages As New List(Of XtraTabPage)(tabCtrlUploadDoc.TabPages.Cast(Of XtraTabPage)())
        tabCtrlUploadDoc.TabPages.Clear()
        For Each oldPage As XtraTabPage In oldPages
            Dim oldImage As Image = oldPage.Image
            oldPage.Dispose()
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Next
        Dim _dtdocInfo As DataTable
        Dim _qrystr As String
        _qrystr = TryCast(sender.Controls(0), IDataOperations).GetDocumentImageQuery
        _dtdocInfo = CCMDBManger.getDataTable(_qrystr, CCMDBManger.GetSingletonConnStringV2)
        dtDocInDate = _dtdocInfo.Clone
        ' Copy replaces the result of Clone, so dtDocInDate owns its own rows. That lets
        ' _dtdocInfo be disposed at the end without affecting dtDocInDate.
        dtDocInDate = _dtdocInfo.Copy
        ' Appended after the query's columns; the positional copies below treat these first two
        ' added columns as indexes 8 and 9.
        dtDocInDate.Columns.Add(LTxT(CttString._TXT_DOCFILEPATH))
        dtDocInDate.Columns.Add(LTxT(CttString._TXT_DOCFILEPATHstatic))
        Dim cln3 As DataColumn = dtDocInDate.Columns.Add(LTxT(CttString._TXT_EMPTY))
        Dim cln5 As DataColumn = dtDocInDate.Columns.Add(LTxT(CttString._TXT_DOCFOLDER))

        ' The files recorded by the previous load are deleted.
        If prevDocInDate IsNot Nothing AndAlso prevDocInDate.Rows.Count > 0 Then
            Dim dedline, flpth As String
            dedline = "" : flpth = ""

            For preocin As Integer = 0 To prevDocInDate.Rows.Count - 1
                ' Both path columns are read as strings, so a DBNull or empty value yields a path
                ' that File.Exists rejects and nothing is deleted.
                dedline = prevDocInDate.Rows(preocin)(LTxT(CttString._TXT_DOCFILEPATH)).ToString()
                flpth = prevDocInDate.Rows(preocin)(LTxT(CttString._TXT_DOCFILEPATHstatic)).ToString()
                If IO.File.Exists(dedline) Then IO.File.Delete(dedline)
                If IO.File.Exists(flpth) Then IO.File.Delete(flpth)
            Next
        End If

        If _dtdocInfo IsNot Nothing Then
            If _dtdocInfo.Rows.Count > 0 Then
                Dim tbpg As XtraTabPage
                ' rowdoc is Object, so the column lookups on it are late-bound.
                For Each rowdoc In _dtdocInfo.Rows
                    ' idx is also the position of this row's copy in dtDocInDate, because Copy
                    ' keeps the order and extra rows are only appended after the original ones.
                    Dim idx As Integer = _dtdocInfo.Rows.IndexOf(rowdoc)
                    tbpg = tabCtrlUploadDoc.TabPages.Add()
                    ' Enum.Parse throws if the category code names no ProfileRequestType member.
                    ' This line is outside the Try below, so such a row ends the whole method.
                    Dim docdet = CType(m_entDocUploadInfo.Item([Enum].Parse(GetType(ProfileRequestType), rowdoc(LTxT(CttString._TXT_DOCCATEGORIECODE)))), DocUploadInfo)
                    tbpg.Name = String.Format(LTxT(CttString._TXT_TAB_DOCI), docdet.tostringer)
                    tbpg.Text = rowdoc(LTxT(CttString._TXT_DOCTITLE_CAPTION))
                    tbpg.Appearance.Header.Font = New Drawing.Font(CCMClientsDBConfig.getFontname, 7.8)
                    ' The icon is scaled to 18 by 18 pixels; this bitmap is what the next load
                    ' disposes with the page.
                    tbpg.Image = New Bitmap(docdet.Imgicon, New Size(18, 18))
                    tbpg.Tag = docdet.code.ToString()

                    p_strDocSourceName = ""
                    p_strDocSourceName = rowdoc(LTxT(CttString._TXT_DOCTITLE_CAPTION))
                    ' Add the first TabPage for DOC image
                    Dim tabPageDOCImage As XtraTabPage

                    ' Create the second TabControl for nested tab pages

                    tabCtrl_DOCForm = New XtraTabControl
                    tabCtrl_DOCForm.Dock = System.Windows.Forms.DockStyle.Fill
                    tbpg.Controls.Add(tabCtrl_DOCForm)

                    AddHandler tabCtrl_DOCForm.SelectedPageChanged, AddressOf tabCtrl_DOCForm_SelectedPageChanged

                    ' Add nested tab pages to the second TabControl
                    tabPageDOCImage = tabCtrl_DOCForm.TabPages.Add()
                    Dim tabPageDOCPdfiIDX As XtraTabPage = tabCtrl_DOCForm.TabPages.Add()


                    tabPageDOCImage.Name = String.Format(LTxT(CttString._TXT_DOCNAME_Image), docdet.tostringer)
                    tabPageDOCImage.Text = LTxT(CttString._TXT_EMPTY)
                    tabPageDOCImage.Appearance.Header.Font = New Drawing.Font(CCMClientsDBConfig.getFontname, 7.8)
                    tabPageDOCImage.Image = ImgColIcons.Images.Item(7)
                    tabPageDOCImage.Tag = docdet.code.ToString()


                    tabPageDOCPdfiIDX.Name = String.Format(LTxT(CttString._TXT_DOCNAME_PDF_IDX), docdet.tostringer)
                    tabPageDOCPdfiIDX.Text = LTxT(CttString._TXT_DOCFOLDER)
                    tabPageDOCPdfiIDX.Appearance.Header.Font = New Drawing.Font(CCMClientsDBConfig.getFontname, 7.8)
                    tabPageDOCPdfiIDX.Image = ImgColIcons.Images.Item(6)
                    tabPageDOCPdfiIDX.Tag = docdet.code.ToString()


                    ' The image-page control receives the files from the binary archive, and the
                    ' folder-page control receives those from the static archive.
                    Dim Tab_pdf_control_image As New XtraTabControl() With {.Dock = DockStyle.Fill}
                    tabPageDOCImage.Controls.Add(Tab_pdf_control_image)
                    Dim Tab_dossier_control_image As New XtraTabControl() With {.Dock = DockStyle.Fill}
                    tabPageDOCPdfiIDX.Controls.Add(Tab_dossier_control_image)
                    ' The path is BaseDirectory\Documents\<code>\<row>\<tab title>. The title becomes
                    ' the archive's file name and the code and row become its folder. For example,
                    ' base C:\App\, code 3, row 0 and title Passport give the file
                    ' C:\App\Documents\3\0\Passport, which is unpacked into C:\App\Documents\3\0.
                    Dim FolderName As String = String.Format("{0}Documents\{2}\{3}\{1}", AppDomain.CurrentDomain.BaseDirectory, tbpg.Text, docdet.code.ToString(), idx)
                    ' This uses the same format and arguments as FolderName, so fi_dyn and
                    ' fi_static name the same file and the same folder.
                    Dim Foldernamestatic As String = String.Format("{0}Documents\{2}\{3}\{1}", AppDomain.CurrentDomain.BaseDirectory, tbpg.Text, docdet.code.ToString(), idx)
                    Dim fi_dyn = New FileInfo(FolderName)
                    Dim fi_static = New FileInfo(Foldernamestatic)
                    Dim _dirNm As New DirectoryInfo(fi_dyn.Directory.FullName)
                    ' Each row starts from an empty folder of its own, so files left by an earlier
                    ' load of the same row are removed.
                    If _dirNm.Exists Then _dirNm.Delete(True)
                    _dirNm.Create()
                    Try
                        Dim _lst As List(Of FileInfo)
                        Dim _itmcnt As Integer = 0

                        ' The binary is written to a file named after the tab title, with no
                        ' extension, and then unzipped next to itself.
                        If Not IsDBNull(rowdoc(LTxT(CttString._TXT_DOCFILEPATHbinary))) Then

                            Using dynamiqueFs As New FileStream(fi_dyn.FullName, FileMode.Create, FileAccess.Write)
                                ' TryCast yields Nothing for a non-Byte() value, and MemoryStream
                                ' then throws ArgumentNullException; the Catch below reports it
                                ' and moves to the next row.
                                Using msDyn As New MemoryStream(TryCast(rowdoc(LTxT(CttString._TXT_DOCFILEPATHbinary)), Byte()))
                                    msDyn.WriteTo(dynamiqueFs)
                                End Using
                                dynamiqueFs.Close()
                            End Using

                            Dim archiver As New Archive
                            Dim Success As Boolean = archiver.UnZipToDirectory(fi_dyn.FullName, fi_dyn.Directory.FullName, Archive.OverWrite.Never)

                            Dim listfile() = _dirNm.GetFiles()
                            ' The archive file itself and names ending in .db.tmp are left out, so
                            ' _itmcnt counts only the extracted content.
                            _lst = (From li In listfile Where Not li.Name.EndsWith(".db.tmp", StringComparison.OrdinalIgnoreCase) AndAlso li.FullName <> fi_dyn.FullName Select li).ToList()
                            _itmcnt = _lst.Count()
                            ' The original row stands for the first file, and this loop adds one
                            ' row per extra file. For example, 3 extracted files add 2 rows.
                            ' Values are copied by position from the current document's row. This
                            ' relies on the query returning eight columns, so that indexes 8 and 9
                            ' are the path columns added above.
                            For nonkmerow As Integer = 1 To _itmcnt - 1
                                Dim ddoc As DataRow = dtDocInDate.NewRow
                                ddoc(0) = dtDocInDate.Rows(idx)(0)
                                ddoc(1) = dtDocInDate.Rows(idx)(1)
                                ddoc(2) = dtDocInDate.Rows(idx)(2)
                                ddoc(3) = dtDocInDate.Rows(idx)(3)
                                ddoc(4) = dtDocInDate.Rows(idx)(4)
                                ddoc(5) = dtDocInDate.Rows(idx)(5)
                                ddoc(6) = dtDocInDate.Rows(idx)(6)
                                ddoc(7) = dtDocInDate.Rows(idx)(7)
                                ' The new rows' other added columns stay DBNull, which ToString
                                ' turns into an empty string in the scan below.
                                ddoc(8) = ""
                                ddoc(9) = ""
                                dtDocInDate.Rows.Add(ddoc)
                            Next
                            Dim imsliderpdf As New DevExpress.XtraEditors.Controls.ImageSlider() With {.Dock = DockStyle.Fill}
                            For Each item In _lst
                                ' Because of Option Compare Text, an extension such as .PDF also
                                ' matches this case.
                                Select Case item.Extension  ' if it is pfd the import in the image slider is not correct
                                    Case ".pdf"
                                        ' PDF.
                                        Dim pdfViewer As New DevExpress.XtraPdfViewer.PdfViewer With {.Dock = DockStyle.Fill}
                                        ' The PDF is copied into memory so the viewer does not
                                        ' keep the file open, which lets the file be deleted right
                                        ' after.
                                        Using pdfstream As New FileStream(item.FullName, FileMode.Open)
                                            Dim pdfMem As New MemoryStream()
                                            pdfstream.CopyTo(pdfMem)
                                            pdfMem.Position = 0
                                            pdfViewer.LoadDocument(pdfMem)
                                        End Using
                                        Dim tab = Tab_pdf_control_image.TabPages.Add
                                        tab.Text = item.Name
                                        tab.Controls.Add(pdfViewer)
                                        If IO.File.Exists(item.FullName) Then IO.File.Delete(item.FullName)
                                    Case Else
                                        ' The Preview tab is created once, on the first non-PDF
                                        ' file, since the slider gets a parent only then.
                                        If (imsliderpdf.Parent Is Nothing) Then
                                            Dim tab = Tab_pdf_control_image.TabPages.Add()
                                            tab.Text = LTxT(CttString._TXT_PREVIEW)
                                            If Not tab.Controls.Contains(imsliderpdf) Then tab.Controls.Add(imsliderpdf)
                                        End If
                                        Using Img = New FileStream(item.FullName, FileMode.Open)
                                            ' Copying into a new Bitmap detaches the image from
                                            ' the stream, so the stream can be closed while the
                                            ' slider keeps showing it.
                                            Dim indx As Integer = imsliderpdf.Images.Add(New Bitmap(Bitmap.FromStream(Img)))
                                            Img.Close()
                                        End Using
                                        dtDocInDate.Rows(_SelectIndex).Item(LTxT(CttString._TXT_EMPTY)) = LTxT(CttString._TXT_EMPTY)
                                        dtDocInDate.Rows(_SelectIndex).Item(LTxT(CttString._TXT_DOCFILEPATH)) = item.FullName.ToString()
                                        ' _SelectIndex is not reset between documents. For one
                                        ' document with 3 images, rows 0, 1 and 2 receive the
                                        ' paths in turn and _SelectIndex ends at 3; with a single
                                        ' file it stays at 0.
                                        If (_itmcnt > 1) Then _SelectIndex += 1
                                End Select

                            Next
                            archiver = Nothing
                        End If

                        Dim _dirNmstatic As New DirectoryInfo(fi_static.Directory.FullName)
                        ' This is the same folder as _dirNm, so the files extracted from the
                        ' binary archive are removed before the static archive is unpacked.
                        If _dirNmstatic.Exists Then _dirNmstatic.Delete(True)
                        _dirNmstatic.Create()
                        If Not IsDBNull(rowdoc(LTxT(CttString._TXT_DOCFILEPATHstaticbinary))) Then
                            Using staticFs As New FileStream(fi_static.FullName, FileMode.Create, FileAccess.Write)
                                Using msstatic As New MemoryStream(TryCast(rowdoc(LTxT(CttString._TXT_DOCFILEPATHstaticbinary)), Byte()))
                                    msstatic.WriteTo(staticFs)
                                End Using
                                staticFs.Close()
                            End Using

                            Dim archiverstatic As New Archive
                            Dim Successstatic As Boolean = archiverstatic.UnZipToDirectory(fi_static.FullName, fi_static.Directory.FullName, Archive.OverWrite.Never)

                            Dim listfilestatic() = _dirNmstatic.GetFiles()
                            _lst = (From li In listfilestatic Where Not li.Name.EndsWith(".db.tmp", StringComparison.OrdinalIgnoreCase) AndAlso li.FullName <> fi_static.FullName Select li).ToList()
                            _itmcnt = _lst.Count()
                            ' Without a binary archive the original row is still free and takes
                            ' the first static file, so one fewer row is added. For example, 2
                            ' static files add 1 row, or 2 rows when the binary archive exists.
                            If (IsDBNull(rowdoc(LTxT(CttString._TXT_DOCFILEPATHbinary)))) Then
                                _itmcnt -= 1
                            End If
                            For nonkmerow As Integer = 1 To _itmcnt
                                Dim ddoc As DataRow = dtDocInDate.NewRow
                                ddoc(0) = dtDocInDate.Rows(idx)(0)
                                ddoc(1) = dtDocInDate.Rows(idx)(1)
                                ddoc(2) = dtDocInDate.Rows(idx)(2)
                                ddoc(3) = dtDocInDate.Rows(idx)(3)
                                ddoc(4) = dtDocInDate.Rows(idx)(4)
                                ddoc(5) = dtDocInDate.Rows(idx)(5)
                                ddoc(6) = dtDocInDate.Rows(idx)(6)
                                ddoc(7) = dtDocInDate.Rows(idx)(7)
                                ddoc(8) = ""
                                ddoc(9) = ""
                                dtDocInDate.Rows.Add(ddoc)
                            Next
                            Dim imsliderstatic As New DevExpress.XtraEditors.Controls.ImageSlider() With {.Dock = DockStyle.Fill}
                            For Each pdf In _lst
                                Select Case pdf.Extension
                                    Case ".pdf"
                                        ' PDF.
                                        Dim pdfViewer As New DevExpress.XtraPdfViewer.PdfViewer With {.Dock = DockStyle.Fill}
                                        Using pdfstream As New FileStream(pdf.FullName, FileMode.Open)
                                            Dim pdfMem As New MemoryStream()
                                            pdfstream.CopyTo(pdfMem)
                                            pdfMem.Position = 0
                                            pdfViewer.LoadDocument(pdfMem)
                                        End Using
                                        ' objDocRowInfo is Object, so Name, Text and Controls are
                                        ' resolved at run time.
                                        objDocRowInfo = Tab_dossier_control_image.TabPages.Add
                                        objDocRowInfo.Name = pdf.Name
                                        objDocRowInfo.Text = pdf.Name
                                        objDocRowInfo.Controls.Add(pdfViewer)
                                        If IO.File.Exists(pdf.FullName) Then IO.File.Delete(pdf.FullName)
                                    Case Else
                                        If (imsliderstatic.Parent Is Nothing) Then
                                            Dim tab = Tab_dossier_control_image.TabPages.Add()
                                            tab.Text = LTxT(CttString._TXT_PREVIEW)
                                            If Not tab.Controls.Contains(imsliderstatic) Then tab.Controls.Add(imsliderstatic)
                                        End If
                                        Using Img = New FileStream(pdf.FullName, FileMode.Open)
                                            imsliderstatic.Images.Add(New Bitmap(Bitmap.FromStream(Img)))
                                            Img.Close()
                                        End Using
                                        ' This runs only when the binary pass left _SelectIndex at
                                        ' 0. The loop tests the row at _SelectIndex, not at tbl,
                                        ' so it steps past leading rows whose _TXT_EMPTY column
                                        ' holds a non-empty string and stops at the first row
                                        ' where it is empty.
                                        If _SelectIndex = 0 Then
                                            For tbl As Integer = 0 To dtDocInDate.Rows.Count - 1
                                                ' For one document with no binary archive and 2
                                                ' images, row 0's column is DBNull, which reads as
                                                ' empty, so the first image goes to row 0 and the
                                                ' second to the added row 1.
                                                If (Not dtDocInDate.Rows(_SelectIndex).Item(LTxT(CttString._TXT_EMPTY)).ToString() = "") Then
                                                    _SelectIndex += 1
                                                End If
                                            Next
                                        End If
                                        dtDocInDate.Rows(_SelectIndex).Item(LTxT(CttString._TXT_DOCFOLDER)) = LTxT(CttString._TXT_DOCFOLDER)
                                        dtDocInDate.Rows(_SelectIndex).Item(LTxT(CttString._TXT_DOCFILEPATHstatic)) = pdf.FullName.ToString()
                                        ' This advances only while the adjusted count is at least
                                        ' 1, so with no binary archive and a single static file
                                        ' every image writes to the same row.
                                        If Not _itmcnt < 1 Then _SelectIndex += 1
                                End Select
                            Next
                            archiverstatic = Nothing
                        End If
                        ' Check if the DOC image is of type binary
                        If (Not IsDBNull(rowdoc(LTxT(CttString._TXT_DOCFILEPATHbinary)))) Then
                            Using dynamiqueFs As New FileStream(fi_dyn.FullName, FileMode.Create, FileAccess.Write)
                                Using msDyn As New MemoryStream(TryCast(rowdoc(LTxT(CttString._TXT_DOCFILEPATHbinary)), Byte()))
                                    msDyn.WriteTo(dynamiqueFs)
                                End Using
                                dynamiqueFs.Close()
                            End Using
                            Dim archiver As New Archive
                            Dim _lDyn As Boolean = archiver.UnZipToDirectory(fi_dyn.FullName, fi_dyn.Directory.FullName, Archive.OverWrite.Never)
                            archiver = Nothing
                        End If


                    Catch ex As Exception
                        CCMDBManger.ReportError(ex, Me)
                    Finally

                    End Try
                Next
            End If
        End If
        If _dtdocInfo IsNot Nothing Then
            ' Only the query result is disposed; dtDocInDate keeps its own copy of the rows.
            _dtdocInfo.Dispose()
        End If
    End Sub
End Class
