' Mails each document listed in DtDok as a zipped PDF, either through an SMTP client or through
' Outlook as GlMailMode selects, and writes one lookups entry per processed row into databind.xml.
' The method first clears the old log, reads the HTML body template chosen by pnMenuIndex, copies
' every file from the CCMSFILE folder into PRELIEVED and empties that folder. It then walks the
' rows in order. It shares state with the rest of the form through pathFiles, GCCMSFILE, DtDok and
' ReportCount. Option Compare Text makes every string comparison here, such as the file-name
' check, case-insensitive.
Option Compare Text

Imports System.IO
Imports Microsoft.Office.Interop

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub kirimEmail()
        Dim typ As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(New Guid(ProgId.Outlook))
        ' Outlook is created inside the Try, and only when GlMailMode selects the Outlook branch.
        Dim objApp As Outlook.Application = Nothing
        Dim zip As New Chilkat.Zip
        Dim path = Application.StartupPath & "\databind.xml"

        ' Dir returns the file name when the path exists and "" otherwise, so an empty result
        ' means no earlier log is present.
        Dim dirInfo As String = Dir(path, vbDirectory)
        Dim nomor As Long
        Dim alamat As String
        Dim dirS As Object
        Dim outlookNameSpace As Object
        Dim olMail As Object
        Dim olAttachments As Object
        Dim olNewMailItem As Object
        Dim olRecipient As Object
        Dim i As Integer
        Dim strdata As String
        Dim bSuccess As Long

        If dirInfo <> "" Then
            ' This deletion runs before the Try, so an error here is not reported by this method's
            ' Catch.
            Kill(path)
        End If

        Dim o As Boolean = False
        Dim kdkatdok As String = ""
        Dim bSuccess2 As Boolean = False
        Dim filename As String = ""
        Dim fnameku As String = ""
        Dim NamaFileZip As String = ""

        Dim ISIEMAIL As String
        Dim ISIEMAILQ As String
        Dim oReadS As System.IO.StreamReader
        Dim readS As String
        Dim xmlw As Xml.XmlTextWriter = Nothing
        Dim fname As String
        Dim x As Integer
        Dim olMailMessage As System.Net.Mail.MailMessage = Nothing
        Dim smtp As System.Net.Mail.SmtpClient = Nothing
        Try
            ' A non-empty GlMailMode selects Outlook, which must be installed. An empty one
            ' selects the SMTP branch further down.
            If GlMailMode <> "" Then
                objApp = Activator.CreateInstance(typ)
                outlookNameSpace = objApp.GetNamespace("MAPI")
                olMail = outlookNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)
            End If

            pathFiles = Application.StartupPath & "\FILETUNGGU\"

            ' The FILETUNGGU folder is only ensured here, because pathFiles is reassigned to
            ' PRELIEVED before it is used.
            If Dir(pathFiles, vbDirectory) = "" Then
                MkDir(pathFiles)
            End If

            nomor = 0
            ISIEMAIL = ""
            ISIEMAILQ = ""
            ' The template comes from pnMenuIndex, while the file-name rule below uses
            ' intMenuIndex. The two indexes are separate values.
            If pnMenuIndex = 18 Then
                ISIEMAILQ = CCMS & GlHeadMailTD
            ElseIf pnMenuIndex = 19 Then
                ISIEMAILQ = CCMS & GlHeadMailBST
            ElseIf pnMenuIndex = 20 Then
                ISIEMAILQ = CCMS & GlHeadMailKTP
            ElseIf pnMenuIndex = 21 Then
                ISIEMAILQ = CCMS & GlHeadMailFK
            Else
                ISIEMAILQ = CCMS & "kirimmail.txt"
            End If

            ' The template is decoded as Windows code page 1252.
            oReadS = New System.IO.StreamReader(ISIEMAILQ, System.Text.Encoding.GetEncoding(1252))

            Do
                readS = oReadS.ReadLine

                If readS Is Nothing Then
                    Exit Do
                End If

                ' Lines are joined without line breaks, so the template relies on HTML markup for
                ' its layout. The body is marked as HTML only in the SMTP branch.
                ISIEMAIL &= readS
            Loop Until readS Is Nothing
            oReadS.Close()

            'populate the xml file
            xmlw = New Xml.XmlTextWriter(Application.StartupPath & "\databind.xml", System.Text.Encoding.Default)
            xmlw.WriteStartDocument(True)
            xmlw.Formatting = Xml.Formatting.Indented

            xmlw.Indentation = 2
            xmlw.WriteStartElement("databindupload")

            GCCMSFILE = CCMSFILE
            pathFiles = Application.StartupPath & "\PRELIEVED\"
            ' CCMSFILE + dirS builds each source path, so CCMSFILE must end with a path separator.
            ' The PRELIEVED folder must already exist, or FileCopy fails. For example, a.pdf in
            ' CCMSFILE is copied to StartupPath\PRELIEVED\a.pdf, overwriting any file of that
            ' name.
            dirS = Dir(GCCMSFILE, vbNormal)
            Do While dirS <> ""
                GCCMSFILE = CCMSFILE + dirS
                pathFiles = Application.StartupPath + "\PRELIEVED\" + dirS
                FileCopy(GCCMSFILE, pathFiles)
                dirS = Dir()
            Loop
            GCCMSFILE = CCMSFILE
            If Dir(GCCMSFILE, vbNormal) <> "" Then
                ' After the copy, every file in the source folder is deleted, so those files are
                ' found only in PRELIEVED from here on.
                Kill(GCCMSFILE & "*")
            End If

            zip = New Chilkat.Zip
            ' The Chilkat component is unlocked before any zip is written.
            bSuccess = zip.UnlockComponent("ZIP_UNLOCK_CODE")

            nomor = 0
            x = 0

            ' With zero rows the loop never starts. Otherwise it ends only through the checks that
            ' compare nomor with Rows.Count - 1. With 3 rows, nomor takes the values 0, 1 and 2,
            ' then reaches 3 and the loop exits.
            Do While DtDok.Rows.Count <> 0
                If nomor = 37 Then
                    filename = ""
                End If
                Select Case intMenuIndex
                    Case 22, 23, 24
                        ' For menus 22 to 24 the name includes a subfolder, and the spaces in
                        ' DOKUMEN are removed. For example, NMDOKLET "A01 " and DOKUMEN "LET 5"
                        ' give "A01" & Slash & "LET5".
                        filename = Trim(DtDok.Rows.Item(nomor).Item("NMDOKLET")) & Slash & Trim(DtDok.Rows.Item(nomor).Item("DOKUMEN")).Replace(" ", "")
                    Case Else
                        filename = Trim(DtDok.Rows.Item(nomor).Item("NMDOKLET"))
                End Select

                ' fnameku holds the previous row's name, so only consecutive duplicates are
                ' skipped. Because fnameku starts as "", a first row whose name trims to "" is
                ' also skipped, with no XML entry.
                If filename = fnameku Then
                    nomor += 1
                    If nomor > DtDok.Rows.Count - 1 Then
                        Exit Do
                    End If
                Else
                    fnameku = filename
                    ' A null EMAIL becomes "" through ToString, so it is treated like a blank
                    ' address.
                    If DtDok.Rows(nomor).Item("EMAIL").ToString <> "" Then
                        alamat = Trim(DtDok.Rows(nomor).Item("EMAIL"))
                    Else
                        alamat = ""
                    End If
                    ' Rows without an address get no XML entry and leave ReportCount unchanged,
                    ' but fnameku still records their name.
                    If alamat = "" Then
                        nomor += 1
                        If nomor > DtDok.Rows.Count - 1 Then
                            Exit Do
                        End If
                        Continue Do
                    End If

                    GCCMSFILE = filename
                    o = False
                    bSuccess = 0
                    If GCCMSFILE <> "" Then
                        fname = Application.StartupPath & "\PRELIEVED\" & GCCMSFILE
                    End If

                    If Len(Trim(DtDok.Rows.Item(nomor).Item("EMAIL"))) > 0 Then
                        ' Dir returns only the leaf file name, and pathFiles is rebuilt from that
                        ' name directly under PRELIEVED.
                        dirS = Dir(Application.StartupPath & "\PRELIEVED\" & filename & ".pdf", vbNormal)
                        If dirS <> "" Then
                            pathFiles = Application.StartupPath + "\PRELIEVED\" + dirS

                            ' The last four characters, ".pdf", are replaced. For example,
                            ' ...\PRELIEVED\A01.pdf becomes ...\PRELIEVED\A01.zip. The zip stays
                            ' in PRELIEVED after sending.
                            NamaFileZip = pathFiles.Substring(0, pathFiles.ToString.Length - 4) & ".zip"

                            zip.NewZip(NamaFileZip)
                            zip.AppendOneFileOrDir(pathFiles, False)
                            bSuccess2 = zip.WriteZipAndClose

                            If CLIENTREPORT = "DIROPSII" Then
                                ISIEMAIL &= ""
                            ElseIf CLIENTREPORT = "DIRUTAMA" Then
                                ISIEMAIL &= ""
                            ElseIf CLIENTREPORT = "" Then
                                ISIEMAIL &= ""
                            End If

                            If GlMailMode = "" Then
                                olMailMessage = New System.Net.Mail.MailMessage()
                                olMailMessage.From = New System.Net.Mail.MailAddress(GlMailFrom)
                                ' Each address of a ";" list in alamat is added separately.
                                For Each strdata In alamat.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                                    If Trim(strdata) <> "" Then
                                        olMailMessage.To.Add(New System.Net.Mail.MailAddress(Trim(strdata)))
                                    End If
                                Next
                                ' The subject is the form's caption text.
                                olMailMessage.Subject = Text
                                olMailMessage.Body = ISIEMAIL
                                olMailMessage.IsBodyHtml = True
                                ' The shared FILEZIP file, when set, goes with every mail in this
                                ' run in addition to the document's own zip.
                                olMailMessage.Attachments.Add(New System.Net.Mail.Attachment(NamaFileZip))
                                If FILEZIP <> "" Then
                                    olMailMessage.Attachments.Add(New System.Net.Mail.Attachment(FILEZIP))
                                End If
                                smtp = New System.Net.Mail.SmtpClient()
                                smtp.Credentials = New System.Net.NetworkCredential(GlSmtpUser, GlSmtpPass)
                                smtp.Host = GlSmtpHost
                                smtp.Port = GlSmtpPort
                                smtp.EnableSsl = GlSmtpSsl
                                ' Send throws on failure, and Catch then ends the whole run.
                                ' Later rows stay unsent.
                                smtp.Send(olMailMessage)
                                bSuccess2 = True
                                ' Disposing the message also disposes its attachments, which
                                ' releases their file handles.
                                olMailMessage.Dispose()
                                smtp.Dispose()
                            Else
                                olNewMailItem = objApp.CreateItem(Outlook.OlItemType.olMailItem)

                                olNewMailItem.Subject = Text
                                olNewMailItem.Body = ISIEMAIL

                                olAttachments = olNewMailItem.Attachments
                                ' The zip is attached by path. FILEZIP follows on the same terms.
                                olAttachments.Add(NamaFileZip, Reflection.Missing.Value, 1, "")
                                If FILEZIP <> "" Then
                                    olAttachments.Add(FILEZIP, Reflection.Missing.Value, 1, "")
                                End If

                                ' Each pass takes the text from i up to the next ";" as one
                                ' recipient, then moves i onto that ";", and the For step then
                                ' moves past it. The text after the last ";" is added before
                                ' leaving the loop. For example, "a@x;b@y" gives i=1, a ";" at 4,
                                ' recipient "a@x", then i=5, no ";" left, recipient "b@y". With
                                ' "a@x;" the loop ends at i=5 and adds no empty recipient. Unlike
                                ' the SMTP branch, this branch does not trim the parts.
                                For i = 1 To Len(alamat)
                                    If InStr(i, alamat, ";", vbTextCompare) > 0 Then
                                        strdata = Mid(alamat, i, InStr(i, alamat, ";", vbTextCompare) - i)
                                        olRecipient = olNewMailItem.Recipients.Add(strdata)
                                        i = InStr(i, alamat, ";", vbTextCompare)
                                    Else
                                        If InStr(i, alamat, ";", vbTextCompare) > 0 Then
                                            strdata = Mid(alamat, i, InStr(i, alamat, ";", vbTextCompare) - i)
                                            olRecipient = olNewMailItem.Recipients.Add(strdata)
                                            i = InStr(i, alamat, ";", vbTextCompare)
                                        Else
                                            strdata = Mid(alamat, i)
                                            olRecipient = olNewMailItem.Recipients.Add(strdata)
                                            Exit For
                                        End If
                                    End If
                                Next

                                ' The item is saved before Send.
                                olNewMailItem.Save()
                                olNewMailItem.Send()
                            End If
                            ' The PDF is removed only after the mail has been handed over.
                            If File.Exists(pathFiles) Then
                                File.Delete(pathFiles)
                            End If
                        Else
                            ' When no PDF is found, the row is still logged with its NMDOKLET and
                            ' an empty code.
                            With xmlw
                                .WriteStartElement("lookups")

                                .WriteStartElement("namafilezip")
                                .WriteString(DtDok.Rows(nomor).Item("NMDOKLET").ToString)
                                .WriteEndElement()

                                .WriteStartElement("code")
                                .WriteString("")
                                .WriteEndElement()
                                .WriteEndElement()
                            End With
                            ' Setting o here keeps the check below from writing a second entry for
                            ' the same row.
                            o = True
                        End If
                    Else
                        With xmlw
                            .WriteStartElement("lookups")

                            .WriteStartElement("namafilezip")
                            .WriteString(DtDok.Rows(nomor).Item("NMDOKLET").ToString)
                            .WriteEndElement()

                            .WriteStartElement("code")
                            .WriteString("")
                            .WriteEndElement()
                            .WriteEndElement()
                        End With
                        o = True
                    End If

                    ' o stays False after a mail is sent, so sent rows are logged here. Each row
                    ' that reaches this point therefore gets exactly one lookups element.
                    If Not o Then
                        With xmlw
                            .WriteStartElement("lookups")

                            .WriteStartElement("namafilezip")
                            .WriteString(DtDok.Rows(nomor).Item("NMDOKLET").ToString)
                            .WriteEndElement()

                            .WriteStartElement("code")
                            .WriteString("")
                            .WriteEndElement()
                            .WriteEndElement()
                        End With
                    End If

                    nomor += 1
                    ' ReportCount runs one ahead of the next index. After the first processed row,
                    ' nomor is 1 and ReportCount is 2.
                    ReportCount = nomor + 1
                    If nomor > DtDok.Rows.Count - 1 Then
                        Exit Do
                    End If
                End If
            Loop

            xmlw.WriteEndElement()
            xmlw.Flush()
            xmlw.Close()
            xmlw = Nothing

            ' The table is released, so DtDok must be filled again before this method runs another
            ' time.
            DtDok = Nothing

            GCCMSFILE = Application.StartupPath & "\databind.xml"
            If Dir(GCCMSFILE, vbNormal) <> "" Then
            End If

            If intMenuIndex <> 22 Then
                GCCMSFILE = Application.StartupPath & GlHeadMailHR
                If Dir(GCCMSFILE, vbNormal) <> "" Then
                End If
            End If

            If intMenuIndex <> 23 Then
                GCCMSFILE = Application.StartupPath & GlHeadMailHR
                If Dir(GCCMSFILE, vbNormal) <> "" Then
                End If
            End If

            ' deleterownewcustomer is called, through the UI thread, only when this method runs on
            ' another thread.
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf deleterownewcustomer))
            End If
        Catch ex As Exception
            ' A failure at any step ends the whole run. The rows logged so far stay only in a
            ' writer that the Finally block closes.
            ShowErrorMsg(ex, Me)
        Finally
            ' After a normal run xmlw is already Nothing, so it is closed only when the run ended
            ' through the Catch.
            If xmlw IsNot Nothing Then
                xmlw.Close()
            End If
            If olMailMessage IsNot Nothing Then
                olMailMessage.Dispose()
            End If
            If smtp IsNot Nothing Then
                smtp.Dispose()
            End If
        End Try
    End Sub

End Class
