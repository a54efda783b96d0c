' Turns the grid rows marked select = 'Y' into mail-merged PDF letters and related uploads.
' impDocumentName builds each PDF's relative file name, and GenPrintingLetterRichEdit and
' UploadPath call it once per selected row with the letter combo's text. RichEdit2_Tick waits for
' the thread in P_thread to stop, then resets the shared progress globals glCount, giRecNo and
' gbQuit, shows a status form and starts the batch export chosen by RichEdit2. Option Compare Text
' makes the string = and Select Case comparisons below case-insensitive, so "big5" matches "Big5".
Option Compare Text
Imports DevExpress.XtraRichEdit.API
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.Utils
Imports System.Windows.Forms
Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Background thread that RichEdit2_Tick polls. If it is still Nothing when the timer ticks,
    ''' the handler reports the error and the timer stays enabled.
    ''' </summary>
    Dim P_thread As System.Threading.Thread
    ''' <summary>
    ''' Language key that picks the export routine in RichEdit2_Tick and turns on the upload in
    ''' GenPrintingLetterRichEdit.
    ''' </summary>
    Dim RichEdit2 As String

    ''' <summary>
    ''' Known language keys map to a language subfolder plus a fixed letter title. Any other key
    ''' keeps its own text, with "PDF-" turned into "_". For example, "PDF-Notice" with code "K7"
    ''' gives "_Notice_K7.pdf". On an exception the error is shown and the function returns Nothing.
    ''' </summary>
    Private Function impDocumentName(ByVal cpLang As String,
                                    ByVal cpCodeNo As String) As String
        Try
            Dim lsV As String = ""
            Select Case cpLang
                Case "English"
                    lsV = "Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "Big5"
                    lsV = "PDF-B5\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "GB"
                    lsV = "PDF-GB\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "Dutch"
                    lsV = "PDF-DU\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "German"
                    lsV = "PDF-DE\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "French"
                    lsV = "PDF-FR\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "BigWeb"
                    lsV = "PDF-Big\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case "GBWeb"
                    lsV = "PDF-GBWeb\Summons to Jury Service_" & cpCodeNo & ".pdf"
                Case Else
                    lsV = Replace(cpLang, "PDF-", "_") & "_" & cpCodeNo & ".pdf"
            End Select
            ' A name containing ".pdf.pdf" loses that whole substring, and any "*" is removed from
            ' the result.
            lsV = lsV _
                .Replace(".pdf.pdf", "") _
                .Replace("*", "")
            Return lsV

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Function
    Private Sub RichEdit2_Tick(sender As Object, e As EventArgs) Handles lotimernew.Tick

        Try
            ' Waits until the earlier thread has finished before the batch starts. Disabling the
            ' timer first keeps later ticks from starting a second batch.
            If P_thread.ThreadState = Threading.ThreadState.Stopped Then
                lotimernew.Enabled = False
                P_thread.Abort()

                Dim dtQueue As New DataTable
                Dim dtAll As New DataTable
                Dim rowsAll() As DataRow
                dtAll = DirectCast(grconData.DataSource, DataTable)
                rowsAll = dtAll.Select("select='Y'")
                ' CopyToDataTable throws when no row is selected, so that case ends in ErrorMsg
                ' with the timer already off.
                dtQueue = rowsAll.CopyToDataTable

                ' Progress globals are set before the status form and export thread start, which
                ' both run after this point.
                glCount = dtQueue.Rows.Count
                giRecNo = 0
                gbQuit = False

                ' Create a new instance of the form to be opened
                Dim P_frmStatus As New frmProcessStatus
                ' Show the child form.
                P_frmStatus.MdiParent = P_MDI
                P_frmStatus.Text = "Create Letters"
                P_frmStatus.StartPosition = FormStartPosition.Manual
                ' Width / 4 is a Double that is rounded when stored in the Integer. A form 800
                ' wide at X = 100 puts the status form at X = 300.
                Dim iLeft As Integer = Me.Location.X + (Me.Width / 4)
                Dim iTop As Integer = Me.Location.Y + (Me.Height / 4)
                P_frmStatus.Location = New Point(iLeft, iTop)
                P_frmStatus.Show()
                Dim P_threadExport As System.Threading.Thread
                ' The "Big5" key uses ExportToPdfBatch; every other key uses
                ' ExportToPdfBatchColaba.
                If RichEdit2 = "Big5" Then
                    P_threadExport = New System.Threading.Thread(AddressOf ExportToPdfBatch)
                    P_threadExport.Start()
                Else
                    P_threadExport = New System.Threading.Thread(AddressOf ExportToPdfBatchColaba)
                    P_threadExport.Start()
                End If

            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try

    End Sub
    Private Sub GenPrintingLetterRichEdit()
        Try
            Dim dtQueue As New DataTable
            Dim dtAll As New DataTable
            Dim rowsAll() As DataRow
            Dim rowsBig5() As DataRow
            Dim cReportName As String = String.Empty
            Dim cReportName2 As String = String.Empty
            Dim newPdfFileName As String = String.Empty
            Dim filePath As String = String.Empty
            Dim strCodeNo As String = String.Empty
            Dim iPDF As Long = 0

            dtAll = DirectCast(grconData.DataSource, DataTable)
            rowsAll = dtAll.Select("select='Y'")
            If rowsAll.Length > 0 Then dtQueue = rowsAll.CopyToDataTable
            If dtQueue.Rows.Count = 0 Then
                Dim xSave As DialogResult
                xSave = XtraMessageBox.Show("No records selected.", Me.Text)
                Exit Sub
            End If
            Dim P_folderNew As String
            P_folderNew = Application.StartupPath & "\"

            ' Each selected row becomes one PDF in the startup folder. The merge source is the
            ' rows of the queue that match this row's Jury_Code in the personkey column. For
            ' "Summons" the generation must match as well.
            For i As Integer = 0 To dtQueue.Rows.Count - 1
                strCodeNo &= dtQueue.Rows(i)("personkey").ToString.Trim & ","
                Select Case CboLetterName.Text.Trim
                    Case "Summons"
                        ' Builds a code such as J5_2_ followed by a 14-digit timestamp. "Summons"
                        ' is not a key in impDocumentName, so the name becomes
                        ' "Summons_J5_2_…pdf".
                        newPdfFileName = impDocumentName(CboLetterName.Text.Trim, dtQueue.Rows(i)("Jury_Code").ToString.Trim & "_" & dtQueue.Rows(i)("generation").ToString.Trim & "_" & Now.ToString("yyyyMMddHHmmss"))
                        If dtQueue.Rows(i)("generation").ToString.Trim = "" Then
                            rowsBig5 = dtQueue.Select("personkey ='" & dtQueue.Rows(i)("Jury_Code") & " '")
                        Else
                            rowsBig5 = dtQueue.Select("personkey ='" & dtQueue.Rows(i)("Jury_Code") & "' AND generation ='" & dtQueue.Rows(i)("generation") & "'")
                        End If
                    Case Else
                        newPdfFileName = impDocumentName(CboLetterName.Text.Trim, dtQueue.Rows(i)("personkey").ToString.Trim & "_" & Now.ToString("yyyyMMddHHmmss"))
                        rowsBig5 = dtQueue.Select("personkey ='" & dtQueue.Rows(i)("Jury_Code") & "'")
                End Select

                ' If no row matches, CopyToDataTable throws and the loop stops for all remaining
                ' rows.
                RichEditControl2.Options.MailMerge.DataSource = rowsBig5.CopyToDataTable
                RichEditControl2.Options.MailMerge.ViewMergedData = True
                RichEditControl2.ExportToPdf(P_folderNew & newPdfFileName)
                If RichEdit2 = "Big5" Then
                    Using client As New System.Net.WebClient
                    ' Under the debugger the file goes to a local-host endpoint. Otherwise the URL
                    ' comes from glProcessImageWS, with the service file name replaced by
                    ' "DeleteThumbnail".
                    If System.Diagnostics.Debugger.IsAttached Then
                        Dim staticImage = client.UploadFile("http://127.0.0.1/ImportImage/DeleteThumbnail", P_folderNew & newPdfFileName)
                    Else
                        client.UploadFile(glProcessImageWS.Replace("FrmMergeQueueService.svc", "DeleteThumbnail"), P_folderNew & newPdfFileName)
                    End If
                    End Using
                End If
                iPDF = iPDF + 1
                giRecNo = iPDF + 1
            Next

            ' Resets the shared progress globals once every row has been exported.
            glCount = dtQueue.Rows.Count
            giRecNo = 0
            gbQuit = False

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub UploadPath(kFilepath As String)
        Dim lsCodeNo As String
        Dim cCodeName As String
        Dim dtQueue As New DataTable
        Dim dtAll As New DataTable
        Dim rowsAll() As DataRow
        dtAll = DirectCast(grconData.DataSource, DataTable)
        rowsAll = dtAll.Select("select='Y'")
        If rowsAll.Length > 0 Then dtQueue = rowsAll.CopyToDataTable

        ' Rebuilds each selected row's document name with the current time and Jury_Code, then
        ' hands the row's thumbnail name and a path under the ImagePath app setting to
        ' UploadImageProcImage.
        If dtQueue.Rows.Count > 0 Then
            For i As Integer = 0 To dtQueue.Rows.Count - 1
                Select Case CboLetterName.Text.Trim
                    Case "Summons"
                        lsCodeNo = impDocumentName(CboLetterName.Text.Trim, dtQueue.Rows(i)("Jury_Code").ToString.Trim & "_" & dtQueue.Rows(i)("generation").ToString.Trim & "_" & Now.ToString("yyyyMMddHHmmss"))
                    Case Else
                        lsCodeNo = impDocumentName(CboLetterName.Text.Trim, dtQueue.Rows(i)("Jury_Code").ToString.Trim & "_" & Now.ToString("yyyyMMddHHmmss"))
                End Select
                ' A DBNull codeno makes this assignment throw, and nothing in this method catches
                ' it.
                Dim ThumbnailName As String = dtQueue.Rows(i)("codeno")
                Logger.WriteLog(LogCategory.Info, "UploadPath ThumbnailName old: " & ThumbnailName)

                ' The length check uses the trimmed value, but the substring below uses the
                ' untrimmed one. Trailing spaces therefore end up in the last ten characters.
                If ThumbnailName.Trim.Length < 10 Then
                    Continue For
                End If

                ' Keeps the last ten characters behind "L99". For example, "AB1234567890" becomes
                ' "L991234567890".
                ThumbnailName = "L99" & ThumbnailName.Substring(ThumbnailName.Length - 10)
                Logger.WriteLog(LogCategory.Info, "UploadPath ThumbnailName new : " & ThumbnailName)

                Dim jurorThumbnail As String = System.Configuration.ConfigurationManager.AppSettings("ImagePath") & "\" & lsCodeNo

                UploadImageProcImage(ThumbnailName, cCodeName, jurorThumbnail, lsCodeNo)
            Next
        End If
    End Sub
End Class
