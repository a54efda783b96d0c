' Loads document archives for each row of a query into nested tab pages, and keeps a table of the
' files it extracted. It also offers helpers that save text, run a chain of import steps and read
' the newest rule version. BindDocumentImage unpacks each row's FILE_DATA under the application
' folder, shows PDFs in viewers and images in a slider, and records one detail row per file or
' extra image frame in CLM_DetailsDataTable. That table survives between calls, so the next call
' can delete the files it lists before rebuilding the view. The import helper runs its steps in a
' fixed order with one shared directory name and stops at the first failure. Option Compare Text
' makes the string comparisons here ignore case.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPdfViewer
Imports System.Drawing.Imaging
Imports CCMService.Entity

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows copy the document query's columns plus image path, JSON path, category and custom JSON.
    ''' It is replaced on each BindDocumentImage call, and the replaced table is then used to find
    ''' files to delete.
    ''' </summary>
    Dim CLM_DetailsDataTable As DataTable

    Private Sub BindDocumentImage()
        Dim totalImage As Boolean = False
        Dim category As String = ""
        Dim counttab As Integer = 0
        Dim counttabImg As Integer = 0
        Dim JsonIsset As Boolean = False
        ' The old table is held here because the field is reset next, yet the image and JSON paths
        ' it recorded are still needed for the cleanup below.
        Dim previousDetails As DataTable = CLM_DetailsDataTable
        CLM_DetailsDataTable = Nothing
        Dim i As Integer = 0
        ' Dropping every outer tab means each call rebuilds the whole view from the query result.
        tabCtrlUploadDoc.TabPages.Clear()
        Dim dt As DataTable = DataHandlerOracle.ExecuteReader(GetDocImgQueryCommon(), Nothing)

        ' Clone copies columns but no rows. The thirteen-value Rows.Add further down implies nine
        ' query columns, which puts DOC_IMG_PATH at index 9, DOC_JSON_PATH at 10, CATEGORY at 11
        ' and CUSTOM_JSON at 12.
        CLM_DetailsDataTable = dt.Clone
        Dim col_07 As DataColumn = CLM_DetailsDataTable.Columns.Add(DocImageTable.DOC_IMG_PATH)
        Dim col_08 As DataColumn = CLM_DetailsDataTable.Columns.Add(DocImageTable.DOC_JSON_PATH)
        Dim col_09 As DataColumn = CLM_DetailsDataTable.Columns.Add("CATEGORY")
        Dim col_10 As DataColumn = CLM_DetailsDataTable.Columns.Add("CUSTOM_JSON")

        ''Clear folder
        If previousDetails IsNot Nothing AndAlso previousDetails.Rows.Count > 0 Then
            Dim ImgIMG_PATH As String = ""
            Dim ImgJSON_PATH As String = ""
            ' Only files that still exist are deleted. DBNull paths become empty strings through
            ' ToString, and File.Exists returns False for those.
            For RowZ As Integer = 0 To previousDetails.Rows.Count - 1
                ImgIMG_PATH = previousDetails.Rows(RowZ)(DocImageTable.DOC_IMG_PATH).ToString
                ImgJSON_PATH = previousDetails.Rows(RowZ)(DocImageTable.DOC_JSON_PATH).ToString
                If File.Exists(ImgIMG_PATH) Then
                    File.Delete(ImgIMG_PATH)
                End If
                If File.Exists(ImgJSON_PATH) Then
                    File.Delete(ImgJSON_PATH)
                End If
            Next
        End If

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                For Each row As Object In dt.Rows
                    ' IndexOf gives the same position as the counter i, which is used below to
                    ' copy source values into detail rows.
                    Dim rowIndex As Integer = dt.Rows.IndexOf(row)
                    Dim TabDoc As DevExpress.XtraTab.XtraTabPage = tabCtrlUploadDoc.TabPages.Add()
                    ' Every outer tab gets the same name and caption, and the caption is also part
                    ' of the extraction path, so the row index is what keeps the rows' folders
                    ' apart.
                    TabDoc.Name = String.Format("tab_{0}", "CertByEmp")
                    TabDoc.Text = "CertByEmp"
                    TabDoc.Appearance.Header.Font = New Font("Tahoma", 7.8)

                    ' The form field is replaced for each row, so after the loop it refers to the
                    ' control on the last row's tab.
                    tabCtrl_DOCForm = New DevExpress.XtraTab.XtraTabControl
                    tabCtrl_DOCForm.Dock = DockStyle.Fill

                    TabDoc.Controls.Add(tabCtrl_DOCForm)

                    Dim TabDOCImage As DevExpress.XtraTab.XtraTabPage = tabCtrl_DOCForm.TabPages.Add()
                    TabDOCImage.Name = String.Format("tab_{0}", "CATEGORY")
                    TabDOCImage.Text = "CATEGORY"
                    TabDOCImage.Appearance.Header.Font = New Font("Tahoma", 7.8)

                    Dim tabCtrl_DOCImage As New DevExpress.XtraTab.XtraTabControl
                    tabCtrl_DOCImage.Dock = DockStyle.Fill

                    TabDOCImage.Controls.Add(tabCtrl_DOCImage)

                    ' With a base directory of C:\App\, the first row and request R1, this gives
                    ' C:\App\CertByEmp\CertOFCOV\0\R1. The archive is written to that file and
                    ' unpacked into its parent folder. CurrentPCRRequestNo must be set, since
                    ' calling ToString on Nothing throws.
                    Dim path = String.Format("{0}{1}\{2}\{3}\{4}", AppDomain.CurrentDomain.BaseDirectory, TabDoc.Text, "CertOFCOV", rowIndex, CurrentPCRRequestNo.ToString)
                    Dim destRar As New FileInfo(path) ''Path of created Archive to save
                    Dim desti As New DirectoryInfo(destRar.Directory.FullName)

                    Try
                        ' Rows without archive data get empty tabs and no detail rows.
                        If Not IsDBNull(row(DocImageTable.FILE_DATA)) Then

                            ' The folder depends on the row and the request number, so each row
                            ' clears only what an earlier load extracted for that row.
                            If desti.Exists Then  ''Clean before upload 
                                desti.Delete(True)
                            End If

                            desti.Create()
                            Using str = New FileStream(destRar.FullName, FileMode.Create, FileAccess.Write)
                                ' If FILE_DATA is not a Byte array, TryCast yields Nothing and the
                                ' MemoryStream constructor throws; the catch below reports this
                                ' and moves on to the next row.
                                Using memoryStream = New MemoryStream(TryCast(row(DocImageTable.FILE_DATA), Byte()))
                                    memoryStream.WriteTo(str)
                                End Using
                                str.Close()
                            End Using

                            Dim zipArc As New Archive
                            Dim extaccr As Boolean = zipArc.UnZipToDirectory(destRar.FullName, destRar.Directory.FullName, Archive.OverWrite.Yes)
                            Dim dirs As DirectoryInfo() = desti.GetDirectories()
                            Dim listDir = (From dir In dirs
                                           Where dir.Exists
                                           Select dir).ToList()


                            ' When the archive unpacks into subfolders, the files are read from
                            ' the first one listed, and every pass of the loop assigns that same
                            ' folder. With no subfolder, the files come straight from the
                            ' extraction folder.
                            Dim countDirictoris As Integer = dirs.Count
                            For inDir As Integer = 0 To countDirictoris - 1
                                Dim path2 = destRar.Directory.FullName & "\" & listDir(0).ToString
                                Dim di2 As New System.IO.DirectoryInfo(path2)
                                desti = di2
                            Next


                            Dim files As FileInfo() = desti.GetFiles()
                            Dim listfile = (From fil In files Where fil.Exists Select fil).ToList()
                            Dim countfile = listfile.Count

                            ' One detail row per file is appended first, copying the first eight
                            ' source columns from row i and blanking indices 8 and 9. The file
                            ' loop below then fills in the category and path on these rows.
                            For ifile As Integer = 0 To countfile - 1
                                Dim newrow As DataRow = CLM_DetailsDataTable.NewRow
                                newrow(0) = dt.Rows(i)(0)
                                newrow(1) = dt.Rows(i)(1)
                                newrow(2) = dt.Rows(i)(2)
                                newrow(3) = dt.Rows(i)(3)
                                newrow(4) = dt.Rows(i)(4)
                                newrow(5) = dt.Rows(i)(5)
                                newrow(6) = dt.Rows(i)(6)
                                newrow(7) = dt.Rows(i)(7)
                                newrow(8) = ""
                                newrow(9) = ""
                                CLM_DetailsDataTable.Rows.Add(newrow)
                            Next

                            Dim xImg As New ImageSlider
                            xImg.Dock = DockStyle.Fill
                            ' cuntf starts at the first detail row added for this archive. With
                            ' three rows already present and two files, the table holds five rows
                            ' and cuntf is 3. It advances once per file at the end of each pass.
                            Dim cuntf As Integer = CLM_DetailsDataTable.Rows.Count - countfile
                            For Each fil As FileInfo In listfile
                                Dim cat As String = fil.Extension
                                ' Under Option Compare Text the match ignores case, so .PDF and
                                ' .Jpg take the same branches as their lower-case forms.
                                Select Case cat
                                    Case ".pdf"
                                        Dim pdfViewer As New PdfViewer
                                        pdfViewer.Dock = DockStyle.Fill

                                        Using xstream As FileStream = New FileStream(fil.FullName, FileMode.Open)
                                            pdfViewer.LoadDocument(xstream)
                                        End Using
                                        Dim tbPDF As DevExpress.XtraTab.XtraTabPage = tabCtrl_DOCImage.TabPages.Add()
                                        tbPDF.Text = fil.Name
                                        tbPDF.Controls.Add(pdfViewer)
                                        ' The extracted PDF is deleted once its viewer has loaded
                                        ' it; the second unpack after this loop writes the
                                        ' archive's contents out again.
                                        If File.Exists(fil.FullName) Then
                                            File.Delete(fil.FullName)
                                        End If

                                    Case ".jpg", ".png"
                                        ' The shared Image tab is created only while the inner
                                        ' control has no pages, so it appears only when an image
                                        ' file comes before any PDF tab.
                                        If tabCtrl_DOCImage.TabPages.Count = 0 Then
                                            Dim Imgtb = tabCtrl_DOCImage.TabPages.Add()
                                            Imgtb.Text = "Image"
                                            If Not Imgtb.Controls.Contains(xImg) Then
                                                Imgtb.Controls.Add(xImg)
                                            End If
                                        End If

                                        ' FromFile keeps the file open until the Dispose after the
                                        ' frame loop. Multi-page formats report more than one
                                        ' frame in the first frame dimension.
                                        Dim img As Image = Image.FromFile(fil.FullName)
                                        Dim frameDimensions As New FrameDimension(img.FrameDimensionsList(0))
                                        Dim intNumOfPages As Integer = img.GetFrameCount(frameDimensions) ''No. of pages
                                        Dim imgExist As Boolean = False
                                        For x As Integer = 0 To intNumOfPages - 1
                                            Using ms As New MemoryStream
                                                img.SelectActiveFrame(frameDimensions, x)
                                                ' The frame file name joins cuntf and x; for
                                                ' example, detail row 2, frame 0 is saved as 20.jpg next
                                                ' to the source.
                                                img.Save(fil.DirectoryName & "\" & cuntf.ToString().Trim() & x.ToString().Trim() & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                                                ' Reloading the JPEG from memory and copying it into
                                                ' a new Bitmap gives the slider an image that
                                                ' depends on neither the disposed stream nor img.
                                                img.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                                                Using frameImg As Image = Image.FromStream(ms)
                                                    xImg.Images.Add(New Bitmap(frameImg))
                                                End Using

                                                ' The first frame fills the file's own detail row,
                                                ' and each later frame appends a copy of that row
                                                ' with its own frame path. A three-frame image
                                                ' therefore yields one updated row and two new ones.
                                                If imgExist Then
                                                    CLM_DetailsDataTable.Rows.Add(
                                                        CLM_DetailsDataTable.Rows(cuntf)(0),
                                                        CLM_DetailsDataTable.Rows(cuntf)(1),
                                                        CLM_DetailsDataTable.Rows(cuntf)(2),
                                                        CLM_DetailsDataTable.Rows(cuntf)(3),
                                                        CLM_DetailsDataTable.Rows(cuntf)(4),
                                                        CLM_DetailsDataTable.Rows(cuntf)(5),
                                                        CLM_DetailsDataTable.Rows(cuntf)(6),
                                                        CLM_DetailsDataTable.Rows(cuntf)(7),
                                                        CLM_DetailsDataTable.Rows(cuntf)(8),
                                                        fil.DirectoryName & "\" & cuntf.ToString().Trim() & x.ToString().Trim() & ".jpg",
                                                        CLM_DetailsDataTable.Rows(cuntf)(10),
                                                        "CATEGORY",
                                                        CLM_DetailsDataTable.Rows(cuntf)(12)
                                                    )
                                                Else
                                                    CLM_DetailsDataTable.Rows(cuntf)("CATEGORY") = "CATEGORY"
                                                    CLM_DetailsDataTable.Rows(cuntf)(DocImageTable.DOC_IMG_PATH) = fil.DirectoryName & "\" & cuntf.ToString().Trim() & x.ToString().Trim() & ".jpg"
                                                End If
                                                imgExist = True
                                            End Using
                                            ' counttab rises on every frame except the very first
                                            ' one processed in the whole call, because JsonIsset
                                            ' is never reset. It indexes the rows updated in the
                                            ' Case Else branch.
                                            If JsonIsset Then
                                                counttab += 1
                                            End If
                                            JsonIsset = True

                                        Next
                                        img.Dispose()

                                    Case Else
                                        If tabCtrl_DOCImage.TabPages.Count = 0 Then
                                            Dim Imgtb = tabCtrl_DOCImage.TabPages.Add()
                                            Imgtb.Text = "Image"
                                            If Not Imgtb.Controls.Contains(xImg) Then
                                                Imgtb.Controls.Add(xImg)
                                            End If
                                        End If

                                        ' Load errors are swallowed, so an unreadable file adds no
                                        ' slider image but still has its row updated below.
                                        Using ms As New FileStream(fil.FullName, FileMode.Open)
                                            Try
                                                Using srcImg As Image = Image.FromStream(ms)
                                                    xImg.Images.Add(New Bitmap(srcImg))
                                                End Using
                                                ms.Close()
                                            Catch ex As Exception
                                            End Try
                                        End Using

                                        ' counttab is shared across all source rows. If the first
                                        ' two files of the call take this branch, they update rows
                                        ' 0 and 1. DOC_IMG_PATH records the extracted file itself,
                                        ' which the next call deletes.
                                        If JsonIsset Then
                                            counttab += 1
                                        End If
                                        CLM_DetailsDataTable.Rows(counttab)("CATEGORY") = "CATEGORY"
                                        CLM_DetailsDataTable.Rows(counttab)(DocImageTable.DOC_IMG_PATH) = fil.FullName.ToString
                                        JsonIsset = True
                                End Select
                                cuntf += 1
                            Next
                            zipArc = Nothing
                        End If

                        ' The same bytes are written and unpacked a second time into the same
                        ' folder, so that folder again holds the archive's contents after the
                        ' display loop, including any PDF deleted above.
                        If Not IsDBNull(row(DocImageTable.FILE_DATA)) Then

                            Using str = New FileStream(destRar.FullName, FileMode.Create, FileAccess.Write)
                                Using memoryStream = New MemoryStream(TryCast(row(DocImageTable.FILE_DATA), Byte()))
                                    memoryStream.WriteTo(str)
                                End Using
                                str.Close()
                            End Using
                            Dim zipArc2 As New Archive
                            Dim extaccr2 As Boolean = zipArc2.UnZipToDirectory(destRar.FullName, destRar.Directory.FullName, Archive.OverWrite.Yes)
                            zipArc2 = Nothing
                        End If

                    Catch ex As Exception
                        ' A failure on one row is reported against this form and the loop
                        ' continues with the next row. i still advances, which keeps it equal to
                        ' rowIndex.
                        DataHandlerOracle.HandleException(ex, Me)
                    End Try

                    i += 1
                Next
            End If
        End If
        ' dt is needed only while binding; CLM_DetailsDataTable holds its own rows with values
        ' copied from dt.
        If Not dt Is Nothing Then
            dt.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Creates or overwrites the file at FullPath with strData and returns a boxed True. On error
    ''' it reports against the form and returns False, so callers reading the result must convert
    ''' from Object.
    ''' </summary>
    Private Function SaveTextToFile(ByVal FullPath As String, ByVal strData As String) As Object
        Try
            Using sw As StreamWriter = New StreamWriter(FullPath)
                sw.Write(strData)
            End Using
        Catch ex As Exception
            DataHandlerOracle.HandleException(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function BeginImportAllProject() As Boolean
        Try

            WaitForm.Instance.NoteLbl = True

            ' A single 32-character hex name, a GUID with its dashes removed, is passed to every
            ' step, so all steps in this run share one extraction directory name.
            Dim extractDirec As String = Guid.NewGuid().ToString().Replace("-", "")

            ' Steps run in this fixed order, and the first one that returns False ends the chain
            ' before the later steps run. Earlier steps are not undone here.
            If Not ImportProjectTransaction(extractDirec) Then
                Return False
            End If

            If Not ImportPayerTransaction(extractDirec) Then
                Return False
            End If
            If Not ImportProviderTransaction(extractDirec) Then
                Return False
            End If
            If Not ImportCompanyDrugListTransaction(extractDirec) Then
                Return False
            End If
            If Not ImportCompanyMapGroupTransaction(extractDirec) Then
                Return False
            End If
            If Not ImportCompanyRateTransaction(extractDirec) Then
                Return False
            End If
            If Not ImportCompanyDetailTransaction(extractDirec) Then
                Return False
            End If

            If Not ImportCompanyTransaction(extractDirec) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Exceptions are reported without an owner form and become False, the same result as a
            ' failed step.
            DataHandlerOracle.HandleException(ex, Nothing)
            Return False
        End Try
    End Function

    Private Function ReadyTimeToExtractFromMapping() As String
        Try
            ' Rows are sorted newest CREATED_DATE first, so row 0 holds the most recent non-null
            ' ICD_VERSION.
            Dim dt As DataTable = DataHandlerOracle.ExecuteReader("SELECT ICD_VERSION FROM MSTRULE  WHERE ICD_VERSION IS NOT NULL ORDER BY CREATED_DATE DESC", Nothing)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Return CType(DataHandlerOracle.GetSafeValue(Of String)(dt.Rows(0)(0)), String)
                End If
            End If
            ' An empty table, or a Nothing result from ExecuteReader, gives an empty string.
            Return String.Empty
        Catch ex As Exception
            ' After an exception is reported the function ends without a Return, so the caller
            ' gets Nothing rather than an empty string.
            DataHandlerOracle.HandleException(ex, Me)
        End Try
    End Function

End Class
