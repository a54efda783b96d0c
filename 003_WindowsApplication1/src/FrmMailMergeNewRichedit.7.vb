' Sends one merged letter per grid row by email, through SmtpClient or late-bound Outlook
' automation as chosen by a global mail type, optionally zipping each saved letter first with
' Chilkat. The outcome for each row is written to an XML log under the startup folder. When the
' send runs off the UI thread, it then marshals to ShowEmailDisplay, which reports completion,
' opens frmEmailDisplay if the folder held in m_SpritingName exists, and re-enables the mail
' button. Option Compare Text makes the = and InStr string tests below case-insensitive.
Option Compare Text

Imports System.Net.Mail
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Text

Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraRichEdit.Layout.Engine

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Services
Imports System.Text.Json
Imports Renci.SshNet
Imports GarmeLio.FrmMain


Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Folder path that ShowEmailDisplay checks with Dir before it opens the display dialog.
    ''' </summary>
    Dim m_SpritingName As String

    ''' <summary>
    ''' ShowEmailDisplay is invoked only when InvokeRequired is true, so the completion display
    ''' appears only when this runs on a worker thread; on the UI thread the sending and logging
    ''' happen but nothing is shown.
    ''' </summary>
    Private Sub sendEmailUsingMSOutlook()
        Dim lngRow As Long
        Dim strEmail As String
        Dim blnDone As Boolean = False
        Dim objFile As Object
        Dim blnResult As Boolean = False
        Dim objNamespace, objFolder, objAttachments, objMail, objRecipient As Object
        Dim intPos As Integer
        Dim strRecipient As String
        Dim lngUnlock As Long
        Dim strFilePath As String = ""
        Dim strError As String = ""
        Dim strFileName As String = ""
        Dim dtMerge As New DataTable
        dtMerge = RichEditControl1.Options.MailMerge.DataSource
        Dim objOutlook As New Microsoft.Office.Interop.Outlook.Application
        Dim dtGrid As New DataTable
        Dim drSelected() As DataRow
        Dim strAttachment As String = ""
        Dim objZip As New Chilkat.Zip
        dtGrid = grconData.DataSource
        ' Every grid row is copied into a new table that replaces the rich-edit merge source.
        ' CopyToDataTable throws InvalidOperationException when there are no rows, so an empty
        ' grid gets an empty copy of its columns and stops at the Count check.
        drSelected = dtGrid.Select("")
        dtMerge = If(drSelected.Length > 0, drSelected.CopyToDataTable(), dtGrid.Clone())
        objNamespace = objOutlook.GetNamespace("")
        objFolder = CallByName(objNamespace, "", CallType.Method, 4)
        If dtMerge.Rows.Count > 0 Then
            ' The Try/Finally closes the log writer even when an exception escapes the row loop.
            Dim xmlWriter As New XmlTextWriter(Application.StartupPath & "", Encoding.Default)
            Try
            xmlWriter.WriteStartDocument(True)
            xmlWriter.Formatting = System.Xml.Formatting.Indented
            xmlWriter.Indentation = 2
            xmlWriter.WriteStartElement("")
            ' One unlocked zip object serves the whole run; NewZip starts a fresh archive for each
            ' row.
            objZip = New Chilkat.Zip
            lngUnlock = objZip.UnlockComponent("")
            For intRow As Integer = 0 To dtMerge.Rows.Count - 1
                If CboLetterName.Text.Trim() = "" Then
                    ' The returned name is later appended to Application.StartupPath, so the saved
                    ' letter is expected in that folder; both name forms add the current time so
                    ' repeated runs do not reuse a file name.
                    strFileName = SaveMergedLetter(CboLetterName.Text.Trim(), dtMerge.Rows(intRow)("").ToString().Trim() & "" & dtMerge.Rows(intRow)("").ToString().Trim() & "" & Now.ToString(""))
                Else
                    strFileName = SaveMergedLetter(CboLetterName.Text.Trim(), dtMerge.Rows(intRow)("").ToString().Trim() & "" & Now.ToString(""))
                End If
                ' A row with a blank address cell is not sent; the outer Else logs it instead.
                If Len(Trim(dtMerge.Rows(intRow)(""))) > 0 Then
                    strEmail = Trim(dtMerge.Rows(intRow)(""))
                    ' Dir confirms the saved letter exists; if it is absent, the row is logged by
                    ' the inner Else without a send.
                    objFile = Dir(Application.StartupPath & "" & strFileName, FileAttribute.Normal)
                    If objFile <> "" Then
                        strFilePath = Application.StartupPath & "" & strFileName
                        ' A settings entry chooses whether the letter is attached as is or wrapped
                        ' in a zip first.
                        If ModGlobal.gArrSettings(16) = "" Then
                            strAttachment = strFilePath
                        Else
                            ' Dropping the last four characters strips a dot and a three-letter
                            ' extension, e.g. "C:\App\x.pdf" becomes "C:\App\x" before the archive
                            ' suffix is added.
                            strAttachment = strFilePath.Substring(0, strFilePath.ToString().Length - 4) & ""
                            Dim blnNewZip As Boolean = objZip.NewZip(strAttachment)
                            Dim blnAppend As Boolean = objZip.AppendOneFileOrDir(strFilePath, False)
                            blnResult = objZip.WriteZipAndClose()
                            ' The unzipped letter is deleted only when creating, appending and
                            ' writing the archive all succeed; otherwise the original file is
                            ' attached instead.
                            If blnNewZip AndAlso blnAppend AndAlso blnResult Then
                                If File.Exists(strFilePath) Then File.Delete(strFilePath)
                            Else
                                strAttachment = strFilePath
                            End If
                        End If
                        Try
                            ' The global mail type selects direct SMTP or the Outlook item path.
                            If ModGlobal.gMailType = "" Then
                                ' Disposing the message also disposes its attachment, which
                                ' releases the file handle on the letter or archive after each
                                ' send.
                                Using objMessage As New MailMessage()
                                objMessage.From = New MailAddress(ModGlobal.gMailFrom)
                                objMessage.To.Add(New MailAddress(strEmail))
                                objMessage.Subject = CboLetterName.Text.Trim()
                                objMessage.IsBodyHtml = True
                                objMessage.Body = rchtxtEmailBody.HtmlText
                                objMessage.Attachments.Add(New Attachment(strAttachment))
                                Using objSmtp As New SmtpClient()
                                ' A new client is built per row from the global SMTP host, port,
                                ' SSL flag and credentials.
                                objSmtp.Credentials = New System.Net.NetworkCredential(ModGlobal.gSmtpUser, ModGlobal.gSmtpPassword)
                                objSmtp.Host = ModGlobal.gSmtpHost
                                objSmtp.Port = ModGlobal.gSmtpPort
                                objSmtp.EnableSsl = ModGlobal.gSmtpEnableSsl
                                objSmtp.Send(objMessage)
                                blnResult = True
                                End Using
                                End Using
                            Else
                                ' The Outlook item is filled through late-bound CallByName calls;
                                ' Missing.Value leaves an optional argument of the attachment call
                                ' at its default.
                                objMail = objOutlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                                CallByName(objMail, "", CallType.Let, CboLetterName.Text.Trim())
                                CallByName(objMail, "", CallType.Let, rchtxtEmailBody.HtmlText)
                                objAttachments = CallByName(objMail, "", CallType.Get)
                                CallByName(objAttachments, "", CallType.Method, strAttachment, System.Reflection.Missing.Value, 1, "")
                                ' Splits the address cell into recipients: each piece up to the
                                ' next separator is added, intPos jumps to that separator and Next
                                ' steps past it. With separators at positions 6 and 12 in a
                                ' 20-character cell, characters 1–5 and 7–11 are added, and then
                                ' the Else adds 13–20 and exits.
                                For intPos = 1 To Len(strEmail)
                                    If InStr(intPos, strEmail, "") > 0 Then
                                        strRecipient = Mid(strEmail, intPos, InStr(intPos, strEmail, "") - intPos)
                                        objRecipient = CallByName(CallByName(objMail, "", CallType.Get), "", CallType.Method, strRecipient)
                                        intPos = InStr(intPos, strEmail, "")
                                    ElseIf InStr(intPos, strEmail, "") > 0 Then
                                        strRecipient = Mid(strEmail, intPos, InStr(intPos, strEmail, "") - intPos)
                                        objRecipient = CallByName(CallByName(objMail, "", CallType.Get), "", CallType.Method, strRecipient)
                                        intPos = InStr(intPos, strEmail, "")
                                    Else
                                        strRecipient = Mid(strEmail, intPos)
                                        objRecipient = CallByName(CallByName(objMail, "", CallType.Get), "", CallType.Method, strRecipient)
                                        Exit For
                                    End If
                                Next
                                CallByName(objMail, "", CallType.Method)
                                CallByName(objMail, "", CallType.Method)
                            End If
                            blnDone = True
                        Catch ex As Exception
                            strError = ex.Message
                            blnDone = False
                            With xmlWriter
                                .WriteStartElement("")
                                .WriteStartElement("")
                                .WriteString(dtMerge.Rows(CInt(lngRow))("").ToString())
                                .WriteEndElement()
                                .WriteStartElement("")
                                .WriteString(strError)
                                .WriteEndElement()
                                .WriteEndElement()
                            End With
                        End Try
                    Else
                        With xmlWriter
                            .WriteStartElement("")
                            .WriteStartElement("")
                            .WriteString(dtMerge.Rows(CInt(lngRow))("").ToString())
                            .WriteEndElement()
                            .WriteStartElement("")
                            .WriteString("")
                            .WriteEndElement()
                            .WriteEndElement()
                        End With
                        blnDone = False
                    End If
                Else
                    With xmlWriter
                        .WriteStartElement("")
                        .WriteStartElement("")
                        .WriteString(dtMerge.Rows(CInt(lngRow))("").ToString())
                        .WriteEndElement()
                        .WriteStartElement("")
                        .WriteString("")
                        .WriteEndElement()
                        .WriteEndElement()
                    End With
                    blnDone = False
                End If
                ' Every branch above sets blnDone, so this entry is written only for a row that was sent.
                If blnDone Then
                    With xmlWriter
                        .WriteStartElement("")
                        .WriteStartElement("")
                        .WriteString(dtMerge.Rows(CInt(lngRow))("").ToString())
                        .WriteEndElement()
                        .WriteStartElement("")
                        .WriteString("")
                        .WriteEndElement()
                        .WriteEndElement()
                    End With
                End If
                ' lngRow starts at 0 and rises once per row, so it stays equal to intRow for the
                ' log lookups; gProgressCount is set one ahead, e.g. 2 after the first row.
                lngRow += 1
                ModGlobal.gProgressCount = CInt(lngRow + 1)
            Next
            ' Closes the root element that was opened before the loop.
            xmlWriter.WriteEndElement()
            xmlWriter.Flush()
            xmlWriter.Close()
            ' Clearing the reference stops the Finally block from closing the writer a second
            ' time.
            xmlWriter = Nothing
            Finally
                If xmlWriter IsNot Nothing Then xmlWriter.Close()
            End Try
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf ShowEmailDisplay))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke; the completion message box is modal, so the display
    ''' dialog opens only after it is dismissed.
    ''' </summary>
    Private Sub ShowEmailDisplay()
        Try
            Dim frmDisplay As New frmEmailDisplay()
            frmDisplay.Text = ""
            frmDisplay.StartPosition = FormStartPosition.Manual
            ' Offsets the dialog by a quarter of this form's size, e.g. a form at (100,50) sized
            ' 800x600 places it at (300,200).
            Dim intX As Integer = CInt(Me.Location.X + Me.Width / 4)
            Dim intY As Integer = CInt(Me.Location.Y + Me.Height / 4)
            frmDisplay.Location = New Point(intX, intY)
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "", "" & Text, MessageBoxButtons.OK)
            If Dir(m_SpritingName, FileAttribute.Directory) <> "" Then
                frmDisplay.ShowDialog()
            End If
            ' Reached only when nothing above throws; after an exception ShowError reports it and
            ' the mail button stays disabled.
            cmdmail.Enabled = True
        Catch ex As Exception
            ModGlobal.ShowError(ex, Me)
        End Try
    End Sub

End Class
