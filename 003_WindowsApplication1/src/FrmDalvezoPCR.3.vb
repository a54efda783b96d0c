' Rebuilds the document tab strip of the PCR form from database rows: each row returned by the
' current tab's image query becomes a header tab with SOCIETA' and ARCHIVIO sub-tabs. The row's
' ResponseFile and Response3000 bytes are written under the application's _Temp folder, extracted
' there, and each extracted PDF is shown in its own PdfViewer tab. Alongside the UI,
' mdtDocumentFiles receives the query's schema plus path and marker columns, with one row per
' displayed file in the order the files are shown. Option Compare Text makes the string
' comparisons below case-insensitive, including the ".PDF" extension filters and Select Case, so
' ".pdf" files match too. moPcrManager must be set before the method runs, because each row's
' profile lookup goes through it outside any Try.
Option Compare Text

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.IO
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.XtraTab
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.IO.Compression
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraPdfViewer

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Source of the PcrDocumento entries, keyed by ProfileRequestType, that give each header tab
    ''' its name, icon and ID.
    ''' </summary>
    Dim moPcrManager As Managepcr

    ''' <summary>
    ''' Per-file table filled in step with the viewer tabs; it is rebuilt from the query schema on
    ''' every non-Nothing call.
    ''' </summary>
    Dim mdtDocumentFiles As DataTable

    Dim mcDocumentDescription As String

    ''' <summary>
    ''' Declared as Object, so the Name and Controls.Add calls on it are resolved late, at run time.
    ''' </summary>
    Dim moDocumentTabPage As Object

    ''' <summary>
    ''' Holds only the inner tab control of the last row built; every earlier inner control keeps
    ''' its own handler added below.
    ''' </summary>
    Private WithEvents tabCtrl_DOCForm As DevExpress.XtraTab.XtraTabControl

    ''' <summary>
    ''' The first control on TabPage must implement IDataOperations, since the query that drives the
    ''' whole rebuild comes from it.
    ''' </summary>
    Private Sub createTblDOCALLEGATI(ByVal TabPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal inizializzazione As Boolean = False)

        Dim res As Boolean = False
        Dim FileName As String = ""
        Dim f As Integer = 0
        Dim i As Integer = 0
        Dim gf_AppendRowDetPratica As Boolean = False

        ' The pages are copied into a list before Clear empties the collection. Disposing a page
        ' also disposes its child controls (nested tabs and PdfViewers), and the header Bitmap
        ' this method creates for each page is disposed with it.
        Dim oldPages As New List(Of XtraTabPage)(tabCtrlUploadDoc.TabPages.Cast(Of XtraTabPage)())
        tabCtrlUploadDoc.TabPages.Clear()
        For Each oldPage As XtraTabPage In oldPages
            Dim oldImage As Image = oldPage.Image
            oldPage.Dispose()
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Next

        ' With Nothing the tabs are cleared, but mdtDocumentFiles keeps its previous table,
        ' because it is reset only after this check.
        If TabPage Is Nothing Then
            Exit Sub
        End If

        Dim wquery_docupload As String = ""

        mdtDocumentFiles = Nothing

        Dim k As Integer = 0

        ' TryCast yields Nothing when the first control does not implement IDataOperations, and
        ' the property call then throws outside the Try, so the exception reaches the caller.
        wquery_docupload = TryCast(TabPage.Controls.Item(0), IDataOperations).GetDocumentImageQuery

        Dim dt1 As DataTable = ExFillDatatable(wquery_docupload, CONNECTION_STRING)

        ' Clone copies only the schema, so the table starts empty and later rows line up
        ' one-to-one with displayed files. When the query returns eight columns, the added
        ' FilePath and ZipPath land at indexes 8 and 9, which the drow(8) and drow(9) assignments
        ' rely on.
        mdtDocumentFiles = dt1.Clone

        Dim dc As DataColumn = Nothing

        dc = mdtDocumentFiles.Columns.Add("FilePath")
        dc = mdtDocumentFiles.Columns.Add("ZipPath")

        mdtDocumentFiles.Columns.Add("SOCIETA'")
        dc = mdtDocumentFiles.Columns.Add("ARCHIVIO")


        ' Cancella i file e gli zip in Tempo
        If mdtDocumentFiles.Rows.Count > 0 Then

            Dim sRowFilePath As String = ""
            Dim sRowZipPath As String = ""


            For c As Integer = 0 To mdtDocumentFiles.Rows.Count - 1

                sRowFilePath = mdtDocumentFiles.Rows(c)("FilePath").ToString()
                sRowZipPath = mdtDocumentFiles.Rows(c)("ZipPath").ToString()

                If File.Exists(sRowFilePath) = True Then  ' cancello il filename root
                    File.Delete(sRowFilePath)
                End If

                If File.Exists(sRowZipPath) = True Then  ' cancello il filename zip
                    File.Delete(sRowZipPath)
                End If

            Next

        End If


        If Not dt1 Is Nothing Then

            If dt1.Rows.Count > 0 Then

                For Each dr As Object In dt1.Rows

                    ''''''''''''''''''''''''''''''''''''''''
                    ' Aggiunge le pagine PCR3000 con i giusti tabs
                    ''''''''''''''''''''''''''''''''''''''''

                    Dim r As Integer = dt1.Rows.IndexOf(dr)

                    Dim tpHeader As DevExpress.XtraTab.XtraTabPage = tabCtrlUploadDoc.TabPages.Add
                    ' Enum.Parse throws if TipoProfilo names no ProfileRequestType member, and the
                    ' dictionary lookup throws if the key is absent. Both happen outside the Try,
                    ' so they abort the rest of the rebuild and leave the header tabs already
                    ' added.
                    Dim PcrDataDocumento As PcrDocumento = CType(moPcrManager.ProfileRequestTypeDictionary(System.Enum.Parse(GetType(ProfileRequestType), CStr(dr("TipoProfilo")))), PcrDocumento)

                    tpHeader.Name = String.Format("tp{0}", PcrDataDocumento.K_RequestType)

                    tpHeader.Text = CStr(dr("Descrizione"))
                    tpHeader.Appearance.Header.Font = New Font("Tahoma", 7.8F)
                    ' This Bitmap is created per page and is disposed at the start of the next
                    ' rebuild.
                    tpHeader.Image = New Bitmap(PcrDataDocumento.Icona, New Size(18, 18))
                    tpHeader.Tag = PcrDataDocumento._ID.ToString

                    mcDocumentDescription = ""

                    mcDocumentDescription = CStr(dr("Descrizione"))


                    ' Each row gets its own inner tab control with the selection handler attached.
                    ' Assigning the field again does not detach the handler from the previous
                    ' control.
                    tabCtrl_DOCForm = New DevExpress.XtraTab.XtraTabControl()
                    tabCtrl_DOCForm.Dock = DockStyle.Fill
                    tpHeader.Controls.Add(tabCtrl_DOCForm)

                    AddHandler tabCtrl_DOCForm.SelectedPageChanged, AddressOf OnSelectedPageChanged

                    Dim tpSocieta As DevExpress.XtraTab.XtraTabPage = tabCtrl_DOCForm.TabPages.Add
                    Dim tpRecapito As DevExpress.XtraTab.XtraTabPage = tabCtrl_DOCForm.TabPages.Add

                    tpSocieta.Name = String.Format("tpSocieta{0}", PcrDataDocumento.K_RequestType)
                    tpSocieta.Text = "SOCIETA'"
                    tpSocieta.Appearance.Header.Font = New Font("Tahoma", 7.8F)
                    tpSocieta.Image = ImgColIcons.Images(7)
                    tpSocieta.Tag = PcrDataDocumento._ID.ToString

                    tpRecapito.Name = String.Format("tpRecapito{0}", PcrDataDocumento.K_RequestType)
                    tpRecapito.Text = "ARCHIVIO"
                    tpRecapito.Appearance.Header.Font = New Font("Tahoma", 7.8F)
                    tpRecapito.Image = ImgColIcons.Images(6)
                    tpRecapito.Tag = PcrDataDocumento._ID.ToString

                    Dim tabCtrl As New DevExpress.XtraTab.XtraTabControl
                    tabCtrl.Dock = DockStyle.Fill
                    tpSocieta.Controls.Add(tabCtrl)


                    Dim tabCtrl1 As New DevExpress.XtraTab.XtraTabControl
                    tabCtrl1.Dock = DockStyle.Fill
                    tpRecapito.Controls.Add(tabCtrl1)

                    'L'immagine dell'allegato creato dalla richiesta
                    Dim pathFilenameCreati As String = String.Format("{0}_Temp\{1}\{2}\{3}.zip", AppDomain.CurrentDomain.BaseDirectory, tpHeader.Text, "Societa", PcrDataDocumento._ID.ToString)
                    ' Both paths sit under BaseDirectory plus _Temp, in a folder named after the
                    ' header text, so Descrizione must be usable as a folder name. For example, ID
                    ' 42 gives _Temp\<Descrizione>\Societa\42.zip and
                    ' _Temp\<Descrizione>\Recapito\42.pdf, and the .pdf file receives
                    ' Response3000's raw bytes.
                    Dim pathFilenameSocieta As String = String.Format("{0}_Temp\{1}\{2}\{3}.pdf", AppDomain.CurrentDomain.BaseDirectory, tpHeader.Text, "Recapito", PcrDataDocumento._ID.ToString)
                    Dim fi_creati As New FileInfo(pathFilenameCreati)
                    Dim fiSocieta_creati As New FileInfo(pathFilenameSocieta)

                    Dim di_creati As New DirectoryInfo(fi_creati.Directory.FullName)

                    Try

                        ' Ribalto le richieste
                        If Not IsDBNull(dr("ResponseFile")) Then

                            ' Deleting the Societa folder recursively first removes files
                            ' extracted on an earlier call, so GetFiles below lists only this
                            ' archive's contents plus the archive itself.
                            If di_creati.Exists Then
                                di_creati.Delete(True)
                            End If

                            di_creati.Create()

                            Using fwFRIBALTO As New FileStream(fi_creati.FullName, FileMode.Create, FileAccess.Write)

                                Using txtfwFRIBALTO As New MemoryStream(TryCast(dr("ResponseFile"), Byte()))
                                    txtfwFRIBALTO.WriteTo(fwFRIBALTO)
                                End Using

                                fwFRIBALTO.Close()

                            End Using

                            Dim oarchi_creati As New Archive
                            oarchi_creati.UnZipToDirectory(fi_creati.FullName, fi_creati.Directory.FullName, Archive.OverWrite.No)

                            Dim arrFiles_creati As FileInfo() = di_creati.GetFiles()

                            ' The comparison is case-insensitive under Option Compare Text; the
                            ' .zip written above is excluded by its extension.
                            Dim targetFiles As List(Of FileInfo) = arrFiles_creati.Where(Function(f1) f1.Extension = ".PDF").Select(Function(f1) f1).ToList

                            Dim nImgs As Integer = targetFiles.Count
                            ' One row is appended per PDF before any is filled, so the fill loop
                            ' below always finds row f already present.
                            For Img As Integer = 0 To nImgs - 1
                                Dim drow As DataRow = mdtDocumentFiles.NewRow

                                ' i counts the dt1 rows processed, so dt1.Rows(i) is the current
                                ' row dr; only its first eight columns are copied.
                                drow(0) = dt1.Rows(i)(0)
                                drow(1) = dt1.Rows(i)(1)
                                drow(2) = dt1.Rows(i)(2)
                                drow(3) = dt1.Rows(i)(3)
                                drow(4) = dt1.Rows(i)(4)
                                drow(5) = dt1.Rows(i)(5)
                                drow(6) = dt1.Rows(i)(6)
                                drow(7) = dt1.Rows(i)(7)

                                drow(8) = ""
                                drow(9) = ""

                                mdtDocumentFiles.Rows.Add(drow)

                            Next

                            Dim imgSliderCreati As New ImageSlider
                            imgSliderCreati.Dock = DockStyle.Fill

                            For Each fiImmaginiCreati As FileInfo In targetFiles

                                Select Case fiImmaginiCreati.Extension
                                    Case ".PDF"

                                        Dim pdfpcr_3000 As New PdfViewer()
                                        pdfpcr_3000.Dock = DockStyle.Fill

                                        ' f is the index of the last row written. The first file
                                        ' of the whole call writes row 0, and every later file
                                        ' moves f forward by one before writing. For example, two
                                        ' SOCIETA' PDFs and then three ARCHIVIO PDFs fill rows 0-1
                                        ' and then rows 2-4, across all dt1 rows.
                                        If gf_AppendRowDetPratica = True Then
                                            f += 1
                                        End If
                                        mdtDocumentFiles.Rows(f)("SOCIETA'") = "SOCIETA'"
                                        mdtDocumentFiles.Rows(f)("FilePath") = fiImmaginiCreati.FullName.ToString
                                        gf_AppendRowDetPratica = True

                                        pdfpcr_3000.LoadDocument(fiImmaginiCreati.FullName)

                                        ' The new tab gets the file name as Name but no Text, and
                                        ' the viewer fills it.
                                        moDocumentTabPage = tabCtrl.TabPages.Add
                                        moDocumentTabPage.Name = fiImmaginiCreati.Name
                                        moDocumentTabPage.Controls.Add(pdfpcr_3000)

                                    Case Else

                                        If imgSliderCreati.Parent Is Nothing Then

                                            Dim tpImageSliderCreati As XtraTabPage = tabCtrl.TabPages.Add
                                            tpImageSliderCreati.Text = "IMMAGINI"

                                            If Not tpImageSliderCreati.Controls.Contains(imgSliderCreati) Then
                                                tpImageSliderCreati.Controls.Add(imgSliderCreati)
                                            End If

                                        End If

                                        Using fwIMMAGINI As New FileStream(fiImmaginiCreati.FullName, FileMode.Open)
                                            Try
                                                imgSliderCreati.Images.Add(New Bitmap(Image.FromStream(fwIMMAGINI)))
                                                fwIMMAGINI.Close()

                                            Catch ex1 As Exception
                                            End Try
                                        End Using

                                        If gf_AppendRowDetPratica = True Then
                                            f += 1
                                        End If


                                        mdtDocumentFiles.Rows(f)("SOCIETA'") = "SOCIETA'"
                                        mdtDocumentFiles.Rows(f)("FilePath") = fiImmaginiCreati.FullName.ToString

                                        gf_AppendRowDetPratica = True
                                End Select


                            Next

                            oarchi_creati = Nothing

                        End If

                        'Modulo dei dati della società
                        Dim di As New DirectoryInfo(fiSocieta_creati.Directory.FullName)
                        res = True

                        ' Ribalto le risposte ai modelli
                        If Not IsDBNull(dr("Response3000")) Then

                            ' The Recapito folder is recreated for the same reason as the Societa
                            ' folder, so only this row's Response3000 contents are listed.
                            If di.Exists Then
                                di.Delete(True)
                            End If

                            di.Create()

                            Using fr As New FileStream(fiSocieta_creati.FullName, FileMode.Create, FileAccess.Write)

                                Using txtfr As New MemoryStream(TryCast(dr("Response3000"), Byte()))
                                    txtfr.WriteTo(fr)
                                End Using

                                fr.Close()

                            End Using

                            Dim oarchi1 As New Archive
                            ' The archive is extracted next to itself, into the folder that holds
                            ' the .pdf file just written.
                            Dim res1 As Boolean = oarchi1.UnZipToDirectory(fiSocieta_creati.FullName, fiSocieta_creati.Directory.FullName, Archive.OverWrite.No)

                            Dim arrFiles As FileInfo() = di.GetFiles()

                            ' The archive itself carries a .pdf extension, so it is excluded by
                            ' full path; otherwise it would pass the filter and be loaded as a
                            ' document.
                            Dim targetFiles As List(Of FileInfo) = arrFiles.Where(Function(f1) f1.Extension = ".PDF" AndAlso f1.FullName <> fiSocieta_creati.FullName).Select(Function(f1) f1).ToList

                            Dim nImgs As Integer = targetFiles.Count
                            ' ARCHIVIO rows are appended after the SOCIETA' rows of the same dt1
                            ' row, and f carries on from where the SOCIETA' loop stopped.
                            For Img As Integer = 0 To nImgs - 1
                                Dim drow As DataRow = mdtDocumentFiles.NewRow

                                drow(0) = dt1.Rows(i)(0)
                                drow(1) = dt1.Rows(i)(1)
                                drow(2) = dt1.Rows(i)(2)
                                drow(3) = dt1.Rows(i)(3)
                                drow(4) = dt1.Rows(i)(4)
                                drow(5) = dt1.Rows(i)(5)
                                drow(6) = dt1.Rows(i)(6)
                                drow(7) = dt1.Rows(i)(7)

                                drow(8) = ""
                                drow(9) = ""

                                mdtDocumentFiles.Rows.Add(drow)
                            Next

                            Dim imgSliderDocument As New ImageSlider
                            imgSliderDocument.Dock = DockStyle.Fill

                            For Each fiImmagini As FileInfo In targetFiles

                                Select Case fiImmagini.Extension
                                    Case ".PDF"

                                        Dim pdfpcr_3000 As New PdfViewer()
                                        pdfpcr_3000.Dock = DockStyle.Fill

                                        If gf_AppendRowDetPratica = True Then
                                            f += 1
                                        End If
                                        ' ARCHIVIO files record their extracted path in ZipPath,
                                        ' and SOCIETA' files record theirs in FilePath. The other
                                        ' path column keeps the "" set when the row was appended.
                                        mdtDocumentFiles.Rows(f)("ARCHIVIO") = "ARCHIVIO"
                                        mdtDocumentFiles.Rows(f)("ZipPath") = fiImmagini.FullName.ToString
                                        gf_AppendRowDetPratica = True

                                        pdfpcr_3000.LoadDocument(fiImmagini.FullName)

                                        moDocumentTabPage = tabCtrl1.TabPages.Add
                                        moDocumentTabPage.Name = fiImmagini.Name
                                        moDocumentTabPage.Controls.Add(pdfpcr_3000)

                                    Case Else

                                        If imgSliderDocument.Parent Is Nothing Then

                                            Dim tpImageSlider As XtraTabPage = tabCtrl1.TabPages.Add
                                            tpImageSlider.Text = "IMMAGINI"

                                            If Not tpImageSlider.Controls.Contains(imgSliderDocument) Then
                                                tpImageSlider.Controls.Add(imgSliderDocument)
                                            End If

                                        End If

                                        Using fwIMMAGINI As New FileStream(fiImmagini.FullName, FileMode.Open)

                                            Dim idx As Integer = imgSliderDocument.Images.Add(New Bitmap(Image.FromStream(fwIMMAGINI)))

                                            fwIMMAGINI.Close()

                                        End Using

                                        If k = 0 Then
                                            For rRow As Integer = 0 To mdtDocumentFiles.Rows.Count - 1
                                                If mdtDocumentFiles.Rows(k)("SOCIETA'").ToString <> "" Then
                                                    k = k + 1
                                                End If
                                            Next
                                        End If

                                        If gf_AppendRowDetPratica = True Then
                                            f += 1
                                        End If

                                        mdtDocumentFiles.Rows(f)("ARCHIVIO") = "ARCHIVIO"
                                        mdtDocumentFiles.Rows(f)("ZipPath") = fiImmagini.FullName.ToString
                                        gf_AppendRowDetPratica = True

                                End Select
                            Next

                            oarchi1 = Nothing
                        End If

                        ' The ResponseFile bytes are written again to the same .zip path, which
                        ' FileMode.Create truncates. They are then extracted again into the
                        ' Societa folder, which is not deleted this time, with OverWrite.No as in
                        ' the first extraction.
                        If Not IsDBNull(dr("ResponseFile")) Then

                            Dim oarchSocietaZip As Archive

                            Using fwSOCIETA As New FileStream(fi_creati.FullName, FileMode.Create, FileAccess.Write)

                                Using txtfwSOCIETA As New MemoryStream(TryCast(dr("ResponseFile"), Byte()))

                                    txtfwSOCIETA.WriteTo(fwSOCIETA)

                                End Using

                                fwSOCIETA.Close()

                            End Using

                            oarchSocietaZip = New Archive
                            oarchSocietaZip.UnZipToDirectory(fi_creati.FullName, fi_creati.Directory.FullName, Archive.OverWrite.No)

                            oarchSocietaZip = Nothing

                        End If

                    Catch ex As Exception
                        ' A failure in one row is reported through ManageErr and the loop moves
                        ' on. Rows already appended to mdtDocumentFiles, the value of f and the
                        ' partly built header tab all remain.
                        ManageErr(ex, Me)
                    Finally

                    End Try

                    FileName = mcDocumentDescription

                    ' i is incremented outside the Try, so it stays aligned with dr even when a
                    ' row fails.
                    i = i + 1

                Next


            End If
        End If

        ' mdtDocumentFiles was built with Clone, so it keeps its rows after the source table is
        ' disposed.
        If Not dt1 Is Nothing Then
            dt1.Dispose()
        End If

    End Sub
End Class
