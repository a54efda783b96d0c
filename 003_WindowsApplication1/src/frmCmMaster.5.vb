' Drives the CM master grid: moving through rows reloads the workflow grid and the navigator, a
' chosen upload file is previewed, and stored documents are opened or saved from their bytes. The
' key handlers use the grid's data-source row index both to pick a dtMaster row and to set
' dnFillDisplay.Position, and strActivityMode decides whether grid keys and the upload checkbox
' have any effect. Opening and downloading both write the stored bytes to CommonFolderPath as "CM
' Master_" plus the CM number, then open or copy that file. Option Compare Text makes every string
' equality and inequality test here case-insensitive, including the mode checks and the path
' comparison before copying.
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports CCMService.Entity
Imports GarmeLio
Imports TORVEDOR.ClsUtilities
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports Oracle.ManagedDataAccess.Client
Imports clientlevel.clientlevel
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPdfViewer
Imports System.Net.NetworkInformation
Imports System.Runtime.CompilerServices
Imports TORVEDOR

Partial Public Class frmCmMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The key handlers index this table by the grid's data-source row index, so its rows must line
    ''' up with the rows bound to grvwCmMaster.
    ''' </summary>
    Dim dtMaster As DataTable
    ''' <summary>
    ''' "Add" or "Edit" stops KeyDown from reloading, an empty value makes chkUploadFormat changes
    ''' do nothing, and the value is also passed to getDocumentMaster when downloading.
    ''' </summary>
    Dim strActivityMode As String
    Dim pc As PictureEdit
    ''' <summary>
    ''' Hosts either the PDF viewer or the picture editor; btnLoadDoc_Click removes both before
    ''' adding one, so only one preview is shown at a time.
    ''' </summary>
    Private pcCtrl As PopupContainerControl
    Dim PDf As PdfViewer
    ''' <summary>
    ''' File name without its folder, from SafeFileName, of the last file picked through btnLoadDoc.
    ''' </summary>
    Dim CurrentDocument As String
    ''' <summary>
    ''' Full path of the last document written out by a double-click on the grid.
    ''' </summary>
    Dim TempDoc As String
    Dim foldingid As Integer
    Dim obj As TORVEDOR.clsMasterother

    ''' <summary>
    ''' KeyDown uses the row focused at that moment, while the ProcessGridKey handler below works
    ''' out the row that Up or Down will move to.
    ''' </summary>
    Private Sub frmCmMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grCMMasterDetails.KeyDown
        Try
            If strActivityMode = "Add" Or strActivityMode = "Edit" Then
                Exit Sub
            Else

                Dim Row As Integer
                Row = grvwCmMaster.GetFocusedDataSourceRowIndex()

                ' The index is negative when no data row is focused, for example when the grid is
                ' empty.
                If Row < 0 Then
                    Exit Sub
                End If

                ' Column 0 of the row is what the workflow grid is loaded by. If data-source row 3
                ' is focused, dtMaster.Rows(3)(0) is loaded and the navigator moves to position 3,
                ' so both stay on the same record.
                Call FillWorkflowgrid(dtMaster.Rows(Row)(0))
                dnFillDisplay.Position = Row
            End If
        Catch ex As Exception
            Call getException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike KeyDown, this handler does not check strActivityMode. The row handle is converted
    ''' back to a data-source index, so a sorted grid still reaches the right dtMaster row.
    ''' </summary>
    Private Sub grv_KeyDown(sender As Object, e As KeyEventArgs) Handles grCMMasterDetails.ProcessGridKey
        Try
            Dim Row As Integer
            Row = grvwCmMaster.GetFocusedDataSourceRowIndex()

            If Row < 0 Then
                Exit Sub
            End If

            If (e.KeyCode = Keys.Down) Then
                If Not (grvwCmMaster.IsLastRow) Then
                    ' Loads the row the Down key moves to; the IsLastRow check keeps the next row
                    ' handle within the view, and IsFirstRow does the same for the previous one below.
                    Row = grvwCmMaster.GetDataSourceRowIndex(grvwCmMaster.FocusedRowHandle + 1)
                    Call FillWorkflowgrid(dtMaster.Rows(Row)(0))
                    dnFillDisplay.Position = Row
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not (grvwCmMaster.IsFirstRow) Then
                    Row = grvwCmMaster.GetDataSourceRowIndex(grvwCmMaster.FocusedRowHandle - 1)
                    Call FillWorkflowgrid(dtMaster.Rows(Row)(0))
                    dnFillDisplay.Position = Row
                End If
            End If
        Catch ex As Exception
            Call getException(ex, Me)
        End Try
    End Sub

    Private Sub frmCmMaster_Load() Handles Me.GridReady
        Call GvaluepasstoGrid(grvwCmMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Only the maximized state changes anything: frmMenu's logo and motto controls are sent behind
    ''' the other controls. The Normal and Minimized branch does nothing.
    ''' </summary>
    Private Sub frmCmMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
    ''' <summary>
    ''' Ties the form to the frmMenu bar item mnudocmaster through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnudocmaster
        End Get
    End Property

    Private Sub chkUploadFormat_CheckedChanged(sender As Object, e As EventArgs) Handles chkUploadFormat.CheckedChanged
        ' With no activity mode the checkbox leaves btnLoadDoc and pcDocument as they are.
        If strActivityMode = "" Then Exit Sub
        If chkUploadFormat.Checked = True Then
            btnLoadDoc.Enabled = True
            pcDocument.Enabled = True
        Else
            btnLoadDoc.Enabled = False
            pcDocument.Enabled = False
        End If
    End Sub

    Private Sub btnLoadDoc_Click(sender As Object, e As EventArgs) Handles btnLoadDoc.Click
        ' Both viewers are removed before the dialog opens, so cancelling it leaves the preview
        ' empty.
        pcCtrl.Controls.Remove(PDf)
        pcCtrl.Controls.Remove(pc)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Excel Files | *.xls; *.xlsx; *.xlsm | Word Documents (*.doc, *.docx) | *.doc; *.docx| PDF Files | *.pdf |Image Files (.jpeg,.jpg,.bmp) |*.jpeg; *.jpg;*.bmp"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' The button caption keeps the full path; grvwCmMaster_DoubleClick reads it back from
            ' there.
            btnLoadDoc.Text = OpenFileDialog1.FileName
            CurrentDocument = OpenFileDialog1.SafeFileName
            ' Matches ".PDF" anywhere in the full path, case-insensitively; image files are
            ' loaded as an image and other choices are not previewed.
            If UCase(OpenFileDialog1.FileName).IndexOf(".PDF") > 0 Then
                PDf.Dock = DockStyle.Fill
                pcCtrl.Controls.Add(PDf)
                PDf.LoadDocument(OpenFileDialog1.FileName)
            ElseIf Array.IndexOf(New String() {".JPEG", ".JPG", ".BMP"}, UCase(Path.GetExtension(OpenFileDialog1.FileName))) >= 0 Then
                pc.Dock = DockStyle.Fill
                pc.Image = Image.FromFile(OpenFileDialog1.FileName)
                pcCtrl.Controls.Add(pc)
            End If
        End If
    End Sub

    Private Sub pcDocument_DoubleClick(sender As Object, e As EventArgs) Handles pcDocument.DoubleClick
        Try
            Dim stream As New MemoryStream()
            Dim obj = sender.Type()
            If obj = "PdfView" Then
                If PDf.PageCount > 0 Then
                Else
                End If
            End If
            If stream.Length > 0 Then

                FrmViewPDF.PdfViewer1.LoadDocument(stream)
                Dim re As DialogResult
                re = FrmViewPDF.ShowDialog(Me)
            End If
        Catch ex As Exception
            Call getException(ex, Me)
        End Try
    End Sub
    Private Sub grvwCmMaster_DoubleClick(sender As Object, e As EventArgs) Handles grvwCmMaster.DoubleClick
        Dim objArchivedetail As New CCMService.Entity.Archive
        Dim pdfstrname As String = ""
        Dim x As Byte() = New Byte(2047) {}

        Try

            Dim PdfPath As String = btnLoadDoc.Text
            ' A DBNull cell means the row has no stored document, so nothing is written or opened.
            If IsDBNull(grvwCmMaster.GetRowCellValue(grvwCmMaster.FocusedRowHandle, "DocumentName")) Then
                Exit Sub
            Else
                x = grvwCmMaster.GetRowCellValue(grvwCmMaster.FocusedRowHandle, "DocumentName")
                pdfstrname = "CM Master_" & grvwCmMaster.GetRowCellValue(grvwCmMaster.FocusedRowHandle, "CMNumber_vchr")
                ' The old file is deleted first because FileMode.OpenOrCreate does not truncate,
                ' so a shorter new document would otherwise keep the old file's trailing bytes.
                If (System.IO.File.Exists(CommonFolderPath & "\" & pdfstrname)) Then System.IO.File.Delete(CommonFolderPath & "\" & pdfstrname)
                Dim fs As New FileStream(CommonFolderPath & "\" & pdfstrname, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                fs.Write(x, 0, x.Length)
                fs.Close()
                fs = Nothing
                TempDoc = CommonFolderPath & "\" & pdfstrname


                If x.Length < 0 Then
                    Exit Sub
                End If

                ' The branch depends only on the CM number, since it is the only variable part of
                ' the name. "CM01.pdf" gives "CM Master_CM01.pdf" and takes the PDF route; any
                ' other value goes to frmVSign as an image.
                If UCase(TempDoc).IndexOf(".PDF") > 0 Then
                    If My.Computer.FileSystem.FileExists(TempDoc) Then

                        Try
                            ' Each fallback runs only if the previous one throws: Acrobat Reader
                            ' by executable name, then Foxit at a fixed path, then the in-app
                            ' viewer.
                            Process.Start("AcroRd32.exe", """" & TempDoc & """")
                        Catch ex As Exception
                            Try
                                Dim P As Process = Process.Start("C:\Program Files (x86)\Foxit Software\Foxit Reader\FoxitReader.exe", """" & TempDoc & """")
                            Catch ex2 As Exception
                                ' The bytes are read into memory first, so the in-app viewer does
                                ' not keep the temp file open.
                                Dim ms As New MemoryStream(File.ReadAllBytes(TempDoc))
                                Dim pdfForm As FrmViewPDF = FrmViewPDF
                                FrmViewPDF.PdfViewer1.LoadDocument(ms)
                                FrmViewPDF.Show()
                                pdfForm = Nothing
                            End Try
                        End Try

                    Else
                        Dim msgresult = MsgBox("Document not found in the specified key path. Kindly contact system administrator.")
                    End If
                Else
                    ' Any non-PDF file is handed to frmVSign's loadimagefromfile and shown with
                    ' the caption "View".
                    Dim frm = frmVSign
                    Dim w = frm.loadimagefromfile(TempDoc)
                    frm.Text = ("View")
                    frm.Show()
                    frm = Nothing
                End If

            End If

        Catch ex As Exception
            Call getException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Uses only the first row that getDocumentMaster returns for mode 6 and foldingid. It writes
    ''' that row's bytes to the temp folder and then offers a save dialog to copy them elsewhere.
    ''' </summary>
    Private Sub BtnDownload_Click(sender As Object, e As EventArgs) Handles BtnDownload.Click
        'Download Document Variables
        Dim sFichierNom As String = ""
        Dim srcpath As String = ""
        Dim DownLoadFileName As String = ""
        Dim pdfDownloadname As String = ""

        Dim x As Byte() = New Byte(2047) {}
        Dim xmlDoc As String
        Dim dtDownLoad As New DataTable
        xmlDoc = obj.getDocumentMaster(gUserId, 6, "", foldingid, "", strActivityMode, gLoginUser)

        dtDownLoad = dsGetData(xmlDoc, gLoginUser)
        If dtDownLoad.Rows.Count > 0 Then
            If Not IsDBNull(dtDownLoad.Rows(0)("Documentname")) Then
                sFichierNom = "CM Master_" & dtDownLoad.Rows(0)("CMNumber_vchr")

                pdfDownloadname = CommonFolderPath & "\" & sFichierNom
                ' The file is deleted before writing for the same reason as the double-click
                ' handler: OpenOrCreate would leave old trailing bytes.
                If (System.IO.File.Exists(pdfDownloadname)) Then System.IO.File.Delete(pdfDownloadname)
                Dim drDownload As DataRow = dtDownLoad.Rows(0)
                Dim b As Byte()
                Dim fs As New FileStream(pdfDownloadname, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                b = dtDownLoad.Rows(0)("Documentname")
                fs.Write(b, 0, b.Length)
                fs.Close()
                fs = Nothing
                b = Nothing
                drDownload = Nothing
                With frmMenu

                    .Cmdlg.Title = "Download Bill Details"
                    .Cmdlg.InitialDirectory = CommonFolderPath
                    .Cmdlg.FileName = sFichierNom
                    .Cmdlg.CheckFileExists = False
                    .Cmdlg.CheckPathExists = True
                    ' Cancelling the dialog leaves the temp copy in CommonFolderPath.
                    If .Cmdlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                End With
                ' After the dialog is accepted, an empty name ends without copying.
                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Sub
                Else
                    srcpath = pdfDownloadname
                    DownLoadFileName = frmMenu.Cmdlg.FileName
                    ' Both paths are made absolute before comparing, and Option Compare Text makes
                    ' the test ignore case. Saving onto the temp file itself therefore skips
                    ' File.Copy, which would fail when copying a file onto itself.
                    If Path.GetFullPath(DownLoadFileName) <> Path.GetFullPath(srcpath) Then File.Copy(srcpath, DownLoadFileName, True)
                End If
            End If
        End If

    End Sub

End Class
