' Builds the document-viewing tabs for the current record and holds small file and output helpers.
' LoadDocumentImages reads rows from the query that GetDocImgQueryCommon supplies, writes each
' row's FormZip bytes to a fixed folder under the application's base directory and extracts them.
' It shows the extracted PDFs as viewer tabs and other files in an ImageSlider on an Images tab.
' Along the way it fills the form-level dtImagePath table with one row per kept file, plus one per
' extra TIFF page, recording where each image lives on disk. GenerateFile runs eight file creators
' in a fixed order under one shared qualifier, and GetOutputPath looks up an Oracle directory
' object.
Option Compare Text
Imports System.IO
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraTab

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DocumentDownloadforPCR"

    ''' <summary>
    ''' Rebuilds tabCtrlUploadDoc from scratch. Every call clears its pages and replaces dtImagePath
    ''' with an empty copy of the query's schema plus four text columns, so nothing from an earlier
    ''' call survives in either. Each source row is handled in its own Try, so a failing row is
    ''' reported through CatchOperations and the loop goes on with the next one.
    ''' </summary>
    Private Sub LoadDocumentImages()
        Dim blnFirstTab As Boolean = False
        Dim currfilename As String = ""
        Dim scancolIndx As Integer = 0
        Dim ScanColumnsId As Integer = 0
        Dim FirstTabload As Boolean
        Dim DtDocumentForm As DataTable
        Dim rowno As Integer
        Dim ClmRowNo As Integer
        FirstTabload = False
        dtImagePath = Nothing
        rowno = 0
        tabCtrlUploadDoc.TabPages.Clear()
        Dim strDocImgQueryCommon As String = GetDocImgQueryCommon()
        DtDocumentForm = GetDataTable(strDocImgQueryCommon)
        ' Clone copies the columns but no rows, and the four added columns follow the query's own
        ' columns in order.
        dtImagePath = DtDocumentForm.Clone
        dtImagePath.Columns.Add("ImagepathForm")
        dtImagePath.Columns.Add("ImagepathDoc")
        dtImagePath.Columns.Add("Form")
        dtImagePath.Columns.Add("Document")
        Dim ZipFileNameForm As String
        Dim ZipFileNameDoc As String
        Dim cntr As Integer
        Dim dirinfo As DirectoryInfo
        Dim FilePathZip As String
        Dim fi As FileInfo
        Dim FileZipvalue
        Dim tabpgForm As DevExpress.XtraTab.XtraTabPage
        Dim tabpgDocument As DevExpress.XtraTab.XtraTabPage
        Dim subFiles As FileInfo()
        Dim DirList As List(Of DirectoryInfo)
        Dim subdirectories As DirectoryInfo()
        Dim dirCount As Integer
        Dim fiList As List(Of FileInfo)
        Dim fiListCount As Integer
        Dim filcntr As Integer
        Dim NewRow As DataRow
        Dim zip As CCMService.Entity.Archive
        Dim Imageslider1 As ImageSlider
        Dim Ctr3 As Integer
        Dim FullPath1 As String
        Dim datadir As DirectoryInfo
        Dim RowIndx As Integer
        Dim fi1 As FileInfo
        Dim pdfViewer As PdfViewer
        Dim tab As XtraTabPage
        Dim multiTiffFrameExists As Boolean
        Dim img As Image
        Dim dim1 As FrameDimension
        Dim pageCount As Integer
        Dim tabimg As XtraTabPage
        Dim I As Integer
        Dim tabimg1 As XtraTabPage
        Dim ee As Exception
        Dim zip1 As CCMService.Entity.Archive
        Dim ex As Exception
        If dtImagePath.Rows.Count > 0 Then
            ZipFileNameForm = ""
            ZipFileNameDoc = ""
            For cntr = 0 To dtImagePath.Rows.Count - 1 'Setting Datable for removing old export file 
                ZipFileNameForm = dtImagePath.Rows(cntr)("ImagepathForm").ToString
                ZipFileNameDoc = dtImagePath.Rows(cntr)("ImagepathDoc").ToString
                If System.IO.File.Exists(ZipFileNameForm) = True Then
                    System.IO.File.Delete(ZipFileNameForm)
                End If
                If System.IO.File.Exists(ZipFileNameDoc) = True Then
                    System.IO.File.Delete(ZipFileNameDoc)
                End If
            Next
        End If
        If Not (DtDocumentForm Is Nothing) Then
            If DtDocumentForm.Rows.Count > 0 Then
                ' FileZipvalue is declared without a type, so FileZipvalue("FormZip") is resolved
                ' at run time as the DataRow indexer. rowno counts in step with this loop, and the
                ' row-copy code below indexes by it.
                For Each FileZipvalue In DtDocumentForm.Rows
                    ClmRowNo = DtDocumentForm.Rows.IndexOf(FileZipvalue)

                    ' Each source row gets its own outer Upload Document tab holding a new inner
                    ' tab control. tabCtrl_DOCForm is overwritten each time, so after the loop it
                    ' refers to the last row's control.
                    tabpgForm = tabCtrlUploadDoc.TabPages.Add()
                    tabpgForm.Name = String.Format("tabpg_{0}", "Upload Document")
                    tabpgForm.Text = "Upload Document"
                    tabpgForm.Appearance.Header.Font = New Font("Bookman Old Style", 7.8!)
                    tabCtrl_DOCForm = New DevExpress.XtraTab.XtraTabControl
                    tabCtrl_DOCForm.Dock = System.Windows.Forms.DockStyle.Fill
                    tabpgForm.Controls.Add(tabCtrl_DOCForm)
                    tabpgDocument = tabCtrl_DOCForm.TabPages.Add()
                    tabpgDocument.Name = String.Format("tabpg_{0}_FormScan", "Form")
                    tabpgDocument.Text = "Form"
                    tabpgDocument.Appearance.Header.Font = New Font("Bookman Old Style", 7.8!)
                    Dim tabCtrlFormIssues As New DevExpress.XtraTab.XtraTabControl()
                    tabCtrlFormIssues.Dock = System.Windows.Forms.DockStyle.Fill
                    tabpgDocument.Controls.Add(tabCtrlFormIssues)
                    ' The resulting path does not vary with the row: with a base directory of
                    ' C:\App\ it is C:\App\Upload Document\Form\FORM.zip.
                    FilePathZip = String.Format("{0}{1}{2}\FORM.zip", System.AppDomain.CurrentDomain.BaseDirectory, tabpgForm.Text, "\Form", CurrentPCRRequestNo.ToString)
                    fi = New FileInfo(FilePathZip)
                    dirinfo = New DirectoryInfo(fi.Directory.FullName)
                    Try
                        If Not IsDBNull(FileZipvalue("FormZip")) Then
                            ' The whole folder is deleted recursively and recreated, so files
                            ' extracted for an earlier row are gone before this row's archive is
                            ' written.
                            If dirinfo.Exists Then dirinfo.Delete(True)
                            dirinfo.Create()
                            '-------------opening filezip----------------
                            Using fsupvw As New FileStream(fi.FullName, FileMode.Create, FileAccess.Write)
                                ' TryCast yields Nothing when the column does not hold a Byte
                                ' array, and the MemoryStream constructor then throws, which lands
                                ' in the Catch below.
                                Using memsupvw As New MemoryStream(TryCast(FileZipvalue("FormZip"), Byte()))
                                    memsupvw.WriteTo(fsupvw)
                                End Using
                                fsupvw.Close()
                            End Using
                            zip = New CCMService.Entity.Archive
                            zip.UnZipToDirectory(fi.FullName, fi.Directory.FullName, CCMService.Entity.Archive.OverWrite.Always)

                            '-------------Merging all the directory for scanned doucment image
                            subdirectories = dirinfo.GetDirectories()
                            ' Only the first subdirectory whose name contains Form is entered,
                            ' because Math.Min caps the loop at one pass. With no such
                            ' subdirectory, files are read from the extraction folder itself.
                            ' dirinfo is reassigned in the loop, so later steps work in the chosen
                            ' folder.
                            DirList = (From x As DirectoryInfo In subdirectories Where x.ToString.Contains("Form") Select x).ToList()
                            dirCount = Math.Min(DirList.Count(), 1)
                            '-----------------checking subdirectory is there to fetch file
                            For Ctr3 = 0 To dirCount - 1
                                FullPath1 = dirinfo.FullName + "\" + DirList.Item(0).ToString
                                datadir = New DirectoryInfo(FullPath1)
                                dirinfo = datadir
                            Next Ctr3

                            subFiles = dirinfo.GetFiles()
                            ' Only files whose names contain the letter e are kept. The order of
                            ' fiList sets the order of tabs and slider images and also which
                            ' appended row each file maps to.
                            fiList = (From files As FileInfo In subFiles Where files.Name.Contains("e") Select files).ToList
                            fiListCount = fiList.Count
                            '-----------------inserting value in datatable
                            For filcntr = 0 To fiListCount - 1
                                ' One row per kept file is appended up front, copying the source
                                ' row's first eight values and blanking positions 8 and 9. The
                                ' loop below then fills the path columns of these rows.
                                NewRow = dtImagePath.NewRow
                                NewRow(0) = DtDocumentForm.Rows(rowno)(0)
                                NewRow(1) = DtDocumentForm.Rows(rowno)(1)
                                NewRow(2) = DtDocumentForm.Rows(rowno)(2)
                                NewRow(3) = DtDocumentForm.Rows(rowno)(3)
                                NewRow(4) = DtDocumentForm.Rows(rowno)(4)
                                NewRow(5) = DtDocumentForm.Rows(rowno)(5)
                                NewRow(6) = DtDocumentForm.Rows(rowno)(6)
                                NewRow(7) = DtDocumentForm.Rows(rowno)(7)
                                NewRow(8) = ""
                                NewRow(9) = ""
                                dtImagePath.Rows.Add(NewRow)
                            Next filcntr
                            Imageslider1 = New ImageSlider()
                            Imageslider1.Dock = System.Windows.Forms.DockStyle.Fill
                            ' RowIndx points at the first row appended for this archive. For
                            ' example, with 3 rows already present and 2 files kept, the count is
                            ' 5 and RowIndx starts at 3, then advances once per file.
                            RowIndx = dtImagePath.Rows.Count - fiListCount
                            For Each fi1 In fiList
                                ' With Option Compare Text in effect, Select Case compares these
                                ' strings case-insensitively, so .PDF or .TIF reach the same
                                ' branches as their lower-case forms.
                                Select Case fi1.Extension
                                    Case Is = ".pdf"
                                        pdfViewer = New PdfViewer()
                                        pdfViewer.Dock = System.Windows.Forms.DockStyle.Fill
                                        ' The PDF is copied into a MemoryStream that the viewer
                                        ' keeps, so the FileStream can close and the file can be
                                        ' deleted right after loading. PDF files set no path in
                                        ' dtImagePath.
                                        Using fs As New FileStream(fi1.FullName, FileMode.Open)
                                            Dim pdfMem As New MemoryStream()
                                            fs.CopyTo(pdfMem)
                                            pdfMem.Position = 0
                                            pdfViewer.LoadDocument(pdfMem)
                                        End Using
                                        tab = tabCtrlFormIssues.TabPages.Add()
                                        tab.Text = fi1.Name
                                        tab.Controls.Add(pdfViewer)
                                        If System.IO.File.Exists(fi1.FullName) = True Then
                                            System.IO.File.Delete(fi1.FullName)
                                        End If
                                    Case ".tif", ".tiff"
                                        ' The shared Images tab is created only while the slider
                                        ' has not been placed on a tab yet.
                                        If Imageslider1.Parent Is Nothing Then
                                            tabimg = tabCtrlFormIssues.TabPages.Add()
                                            tabimg.Text = "Images"
                                            If Not (tabimg.Controls.Contains(Imageslider1)) Then
                                                tabimg.Controls.Add(Imageslider1)
                                            End If
                                        End If
                                        ' Image.FromFile keeps the file locked until the image is
                                        ' disposed, which is why img.Dispose follows the page
                                        ' loop; without it the folder could not be deleted when
                                        ' the next row is processed.
                                        img = Image.FromFile(fi1.FullName)
                                        ' The first frame dimension is used to count and select
                                        ' pages, so a single-page TIFF gives a count of 1 and one
                                        ' pass.
                                        dim1 = New FrameDimension(img.FrameDimensionsList(0))
                                        pageCount = img.GetFrameCount(dim1)
                                        multiTiffFrameExists = False
                                        For I = 0 To pageCount - 1
                                            Using mem As New MemoryStream()
                                                img.SelectActiveFrame(dim1, I)
                                                ' Pages are named Tiff + row index + page index.
                                                ' For example, the file at row 1 with three pages
                                                ' gives Tiff10.jpg, Tiff11.jpg and Tiff12.jpg.
                                                img.Save(fi1.DirectoryName + "\Tiff" + RowIndx.ToString.Trim + I.ToString.Trim + ".jpg", ImageFormat.Jpeg)
                                                img.Save(mem, ImageFormat.Jpeg)
                                                ' Wrapping the decoded image in New Bitmap makes a
                                                ' copy that no longer depends on mem, which is
                                                ' disposed at End Using.
                                                Imageslider1.Images.Add(New Bitmap(Image.FromStream(mem)))

                                                ' The first page updates the row already appended
                                                ' for this file. Each later page appends a new row
                                                ' at the end of the table copying that row's values,
                                                ' with position 9 set to the page's JPEG path and
                                                ' position 11 to Form. A three-page file thus gives
                                                ' one updated row and two appended ones.
                                                If multiTiffFrameExists = True Then
                                                    dtImagePath.Rows.Add(dtImagePath.Rows(RowIndx)(0), dtImagePath.Rows(RowIndx)(1), dtImagePath.Rows(RowIndx)(2), dtImagePath.Rows(RowIndx)(3), dtImagePath.Rows(RowIndx)(4), dtImagePath.Rows(RowIndx)(5), dtImagePath.Rows(RowIndx)(6), dtImagePath.Rows(RowIndx)(7), dtImagePath.Rows(RowIndx)(8), fi1.DirectoryName + "\Tiff" + RowIndx.ToString.Trim + I.ToString.Trim + ".jpg", dtImagePath.Rows(RowIndx)(10), "Form", dtImagePath.Rows(RowIndx)(12))
                                                Else
                                                    dtImagePath.Rows(RowIndx)("Form") = "Form"
                                                    dtImagePath.Rows(RowIndx)("ImagepathForm") = fi1.DirectoryName + "\Tiff" + RowIndx.ToString.Trim + I.ToString.Trim + ".jpg"
                                                End If
                                                multiTiffFrameExists = True
                                            End Using
                                            ' ScanColumnsId counts every image page placed after
                                            ' the very first one, across TIFF and other files.
                                            If blnFirstTab = True Then
                                                ScanColumnsId = ScanColumnsId + 1
                                            End If
                                            blnFirstTab = True
                                        Next
                                        img.Dispose()
                                    ' Any other extension is read as an image. If decoding throws,
                                    ' the empty Catch leaves it out of the slider, but its row is
                                    ' still marked Form with the file's path.
                                    Case Else
                                        If Imageslider1.Parent Is Nothing Then
                                            tabimg1 = tabCtrlFormIssues.TabPages.Add()
                                            tabimg1.Text = "Images"
                                            If Not (tabimg1.Controls.Contains(Imageslider1)) Then
                                                tabimg1.Controls.Add(Imageslider1)
                                            End If
                                        End If
                                        Using fss As New FileStream(fi1.FullName, FileMode.Open)
                                            Try
                                                Imageslider1.Images.Add(New Bitmap(Image.FromStream(fss)))
                                                fss.Close()
                                            Catch ee
                                            End Try
                                        End Using
                                        If blnFirstTab = True Then
                                            ScanColumnsId = ScanColumnsId + 1
                                        End If
                                        dtImagePath.Rows(RowIndx)("Form") = "Form"
                                        dtImagePath.Rows(RowIndx)("ImagepathForm") = fi1.FullName.ToString
                                        blnFirstTab = True
                                End Select
                                RowIndx = RowIndx + 1
                            Next
                            zip = Nothing
                        End If
                        ' The same archive bytes are written and extracted again into the folder
                        ' with overwriting, which puts back on disk the PDF files deleted while
                        ' their tabs were built.
                        If Not IsDBNull(FileZipvalue("FormZip")) Then
                            Using fsupvw As New FileStream(fi.FullName, FileMode.Create, FileAccess.Write)
                                Using memsupvw As New MemoryStream(TryCast(FileZipvalue("FormZip"), Byte()))
                                    memsupvw.WriteTo(fsupvw)
                                End Using
                                fsupvw.Close()
                            End Using
                            zip1 = New CCMService.Entity.Archive
                            zip1.UnZipToDirectory(fi.FullName, fi.Directory.FullName, CCMService.Entity.Archive.OverWrite.Always)
                            zip1 = Nothing
                        End If
                    Catch ex
                        CatchOperations(ex, Me)
                    Finally
                    End Try
                    ' rowno advances even when the row's archive is null or processing failed, so
                    ' it stays aligned with the For Each position.
                    rowno = rowno + 1
                Next
            End If
        End If
        ' Only the query result is disposed; dtImagePath stays on the form for other code to read.
        If Not (DtDocumentForm Is Nothing) Then
            DtDocumentForm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Has no declared return type, so it returns a boxed True or False as Object.
    ''' StreamWriter(path) creates or overwrites the file, and any error is reported through
    ''' CatchOperations and gives False.
    ''' </summary>
    Private Function WriteDataToFile(ByVal pFilePath As String, ByVal pFileData As String)
        Try
            Using writer As New StreamWriter(pFilePath)
                writer.Write(pFileData)
            End Using
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function GenerateFile() As Boolean
        Try
            WaitForm.Instance.UpdateStatus("Generating File...")
            ' One GUID with its hyphens removed, 32 hexadecimal characters, is passed to every
            ' creator so the files from one run share a qualifier.
            Dim FileQualifier = Guid.NewGuid.ToString().Replace("-", "")

            ' Creators run in this order, and the chain stops at the first one returning False, so
            ' the files after it are not created.
            If Not (CreatePIndexFile(FileQualifier)) Then Return False
            If Not (CreateBankFile(FileQualifier)) Then Return False
            If Not (CreateDpFile(FileQualifier)) Then Return False
            If Not (CreateSegmentFile(FileQualifier)) Then Return False
            If Not (createchangedtfile(FileQualifier)) Then Return False
            If Not (CreateChequeFile(FileQualifier)) Then Return False
            If Not (CreateUserDefinedFile(FileQualifier)) Then Return False
            If Not (createkradirectordetailsfile(FileQualifier)) Then Return False
            Return True
        Catch ex As Exception
            ' After an exception the function ends without a Return, so it yields the Boolean
            ' default, False.
            CatchOperations(ex)
        Finally
        End Try
    End Function

    Private Function GetOutputPath() As String
        Try
            ' The query selects directory_name while filtering on directory_name = 'CMOUTPUT', so
            ' a match returns that name itself, not a filesystem path. No match, or a null table,
            ' gives an empty string.
            Dim oDataTable As DataTable = GetDataTable("select directory_name as VALUE from dba_directories where dba_directories.directory_name='CMOUTPUT' and owner='SYS'")
            If Not (oDataTable Is Nothing) Then
                If oDataTable.Rows.Count > 0 Then
                    Return CheckForNull(Of String)(oDataTable.Rows(0)(0))
                Else
                    Return String.Empty
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            ' On an exception the function ends without a Return and yields Nothing rather than an
            ' empty string.
            CatchOperations(ex, Me)
        Finally
        End Try
    End Function

#End Region



End Class
