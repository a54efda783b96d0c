' Exports mail-merged letters as PDFs for the rows bound to grconData, and records one text line
' per exported letter in the file the user picks. SaveMultiplePdf filters the grid's DataTable and
' asks for a save path through frmMenu.Cmdlg. For each chosen row it merges that application's
' rows into RichEditControl2 and exports a PDF into the chosen folder. Three named letters get one
' PDF per distinct application number; any other letter exports either the first row only or every
' row, and each of those PDFs is also passed to AddPdf with an iTextSharp document opened
' beforehand. Option Compare Text makes the = and Select Case string tests here ignore case.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports iTextSharp.text.pdf
Imports CCMService.Common

Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every letter PDF is written beside the chosen file, in its folder, under a name from
    ''' fileNameForQrcode. The chosen file itself receives the text lines built in Attachment. Any
    ''' exception along the way goes to HandleException instead of reaching the caller.
    ''' </summary>
    Private Sub SaveMultiplePdf()

        ' Declared outside the Try so the Finally block can still close the writer when an export
        ' or a row lookup throws partway through.
        Dim pdfFile As StreamWriter = Nothing
        Try

            ' Runs before the grid data is read, so whatever it checks is settled before any
            ' dialog or file operation.
            Validate_LetterName()
            Dim DTmultiple As New DataTable
            Dim DTMailMerge As New DataTable
            Dim listofview() As DataRow
            Dim listofsub() As DataRow
            Dim newFName As String = String.Empty
            Dim lettername As String = String.Empty
            Dim Attachment As String = String.Empty
            Dim TmpStrng As String = String.Empty
            Dim TmpPath As String = String.Empty
            Dim strpersonname As String = String.Empty

            ' The grid's DataSource is assigned straight to a DataTable variable, so a source of
            ' any other type throws here and ends up in the Catch.
            DTMailMerge = grconData.DataSource
            listofview = DTMailMerge.Select("case_no=")
            ' CopyToDataTable throws on an empty row array, so an empty result instead takes
            ' Clone, which copies the columns with no rows. That lets the Rows.Count check below
            ' report the empty case with a message rather than an exception.
            DTmultiple = If(listofview.Length = 0, DTMailMerge.Clone(), listofview.CopyToDataTable())
            If DTmultiple.Rows.Count = 0 Then

                XtraMessageBox.Show("No application for this case", Me.Text)

                Exit Sub

            End If
            ' The trimmed letter name has ".pdf" replaced by a space, then a space, today's date
            ' as MM-dd-yyyy and ".pdf" are appended. "CC-LEYA LETTER.pdf" becomes "CC-LEYA
            ' LETTER", two spaces, the date, then ".pdf".
            lettername = Replace(CboLetterName.Text.Trim, ".pdf", " ") & " " & DateAndTime.Now.ToString("MM-dd-yyyy") & ".pdf"

            Dim dlgResult As DialogResult
            With frmMenu
                .Cmdlg.Title = "Save PDF"
                .Cmdlg.InitialDirectory = Application.StartupPath
                .Cmdlg.FileName = lettername
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                dlgResult = .Cmdlg.ShowDialog()
            End With
            ' A cancelled dialog or an empty name leaves before any file is deleted or created.
            If dlgResult <> DialogResult.OK OrElse frmMenu.Cmdlg.FileName = "" Then

                Exit Sub

            End If
            TmpStrng = frmMenu.Cmdlg.FileName
            ' TmpPath is cut by the length of the chosen file name, so for "C:\Out\name.pdf" it
            ' gives "C:\Out\".
            TmpPath = Mid(TmpStrng, 1, Len(TmpStrng) - Len(Path.GetFileName(TmpStrng)))

            ' The writer below opens in append mode, so deleting first makes the chosen file start
            ' empty. Without it, new lines would follow whatever the file held before.
            If File.Exists(TmpStrng) Then

                File.Delete(TmpStrng)

            End If
            pdfFile = New StreamWriter(TmpStrng, True)
            ' The iTextSharp document is opened before the Select so that the letters of the Case
            ' Else branch can be passed to AddPdf as they are exported.
            Dim doc As New iTextSharp.text.Document
            Dim writer As PdfWriter
            writer = PdfWriter.GetInstance(doc, New FileStream(TmpPath & ".pdf", FileMode.Create))
            doc.Open()
            Select Case CboLetterName.Text.Trim

                ' These three letter names skip chkIndividualPdf and the UserRights checks. Each
                ' distinct Application_no gets its own PDF and line, built from cbosublettername
                ' and the full letter name, and none of these PDFs go to AddPdf.
                Case "CC-LEYA LETTER.pdf", "CC-LEYIA LETTER.pdf", "CC-LEYA LETTER 1.pdf"
                    ' The rows keep their grid order, so when an application number repeats, the
                    ' first row carrying it decides that letter's attachment fields.
                    For i As Integer = 0 To DTmultiple.Rows.Count - 1
                        ' Each listed number ends with vbCrLf, so matching it between line breaks
                        ' finds only a whole number already listed.
                        If (vbCrLf & strpersonname).IndexOf(vbCrLf & DTmultiple.Rows(i)("Application_no").ToString.Trim & vbCrLf) < 0 Then
                            strpersonname = strpersonname & DTmultiple.Rows(i)("Application_no").ToString.Trim & vbCrLf
                            ' The file name combines this row's application number with the
                            ' Case_no of the first row and today's date. Every letter in one run
                            ' therefore shares a single case number in its name.
                            newFName = fileNameForQrcode(CboLetterName.Text.Trim, DTmultiple.Rows(i).Item("application_no").ToString.Trim & " " & DTmultiple.Rows(0).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                            ' The filter puts the application number between single quotes, so
                            ' every row sharing that number, not just row i, becomes the merge
                            ' source.
                            listofsub = DTmultiple.Select("application_no=" & "'" & DTmultiple.Rows(i).Item("application_no") & "'")

                            ' Binding only that application's rows makes the merged document, and
                            ' therefore the exported PDF, show that application's data alone.
                            RichEditControl2.Options.MailMerge.DataSource = listofsub.CopyToDataTable()
                            RichEditControl2.Options.MailMerge.ViewMergedData = True
                            RichEditControl2.ExportToPdf(TmpPath & newFName)
                            ' One tilde-separated record per letter: MailTo, MailCc, the
                            ' application number, row fields, the sub-letter name with a
                            ' timestamp, then the exported PDF's full path followed by further row
                            ' fields.
                            Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(i).Item("application_no").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column A>").ToString.Trim & "~" & Replace(cbosublettername.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(i).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(i).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column D>").ToString.Trim & "-"
                            pdfFile.WriteLine(Attachment)

                        End If

                    Next
                    ' The Finally block closes the same writer again; a StreamWriter tolerates
                    ' repeated Close calls.
                    pdfFile.Close()

                Case Else
                    ' When checked, only the first row of DTmultiple is exported, and its
                    ' application's rows form the merge data. When unchecked, the loop below
                    ' exports once per row.
                    If chkIndividualPdf.Checked Then
                        Dim cLett = CboLetterName.Text.Trim
                        If cLett = "CC-EDESHA LETTER.pdf" Then

                            If (UserRights(16) = "41965" Or UserRights(16) = "3041") Then

                                If DTmultiple.Rows(0).Item("Firstname_for_letter").ToString().Trim() = "" And UserRights(16) = "3041" Then
                                    ' Substring(0, 3) throws when the letter name is shorter than
                                    ' three characters, and that exception lands in the Catch. For
                                    ' "CC-EDESHA LETTER.pdf" the prefix is "CC-".
                                    Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                    newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(0).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(0).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                                ElseIf DTmultiple.Rows(0).Item("Firstname_for_letter").ToString().Trim() = "" And UserRights(16) = "3041" Then
                                    Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                    newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(0).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(0).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))

                                Else
                                    Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                    newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(0).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(0).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))

                                End If

                            Else
                                Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(0).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(0).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                            End If
                        Else
                            Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                            newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(0).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(0).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                        End If

                        ' Rows(0) supplies the application number, so other applications in
                        ' DTmultiple get no letter on this path.
                        listofsub = DTmultiple.Select("application_no=" & "'" & DTmultiple.Rows(0).Item("application_no") & "'")

                        RichEditControl2.Options.MailMerge.DataSource = listofsub.CopyToDataTable()
                        RichEditControl2.Options.MailMerge.ViewMergedData = True
                        ' The PDF must exist on disk before AddPdf is given its path below.
                        RichEditControl2.ExportToPdf(TmpPath & newFName)

                        If (UserRights(16) = "41965" Or UserRights(16) = "3041") Then
                            If DTmultiple.Rows(0).Item("Firstname_for_letter").ToString().Trim() = "" And UserRights(16) = "3041" Then
                                ' The third field here is first_name, where the named-letter
                                ' branch puts the application number. The Application_no still
                                ' appears later in the record, after the file path.
                                Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(0).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(0).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(0).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column D>").ToString.Trim & "-"
                            ElseIf DTmultiple.Rows(0).Item("Firstname_for_letter").ToString().Trim() = "" And UserRights(16) = "3041" Then
                                Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(0).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(0).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(0).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column D>").ToString.Trim & "-"
                            Else
                                Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(0).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(0).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(0).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column D>").ToString.Trim & "-"
                            End If

                        Else
                            Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(0).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(0).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(0).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(0).Item("<column D>").ToString.Trim & "-"
                        End If
                        pdfFile.WriteLine(Attachment)
                        Dim Newpdf As String = TmpPath & newFName
                        ' Passes the exported file's path together with the document opened before
                        ' the Select and its PdfWriter.
                        AddPdf(Newpdf, doc, writer, "")

                    Else
                        ' Unlike the named-letter branch, this loop has no duplicate check. Each
                        ' row yields an export, a line and an AddPdf call, even when several rows
                        ' share an application number.
                        For i As Integer = 0 To DTmultiple.Rows.Count - 1

                            If (UserRights(16) = "41965" Or UserRights(16) = "3041") Then

                                If DTmultiple.Rows(i).Item("Firstname_for_letter").ToString().Trim() = "" Then
                                    Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                    newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(i).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(i).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                                ElseIf DTmultiple.Rows(i).Item("Firstname_for_letter").ToString().Trim() = "" Then
                                    Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                    newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(i).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(i).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                                Else
                                    Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                    newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(i).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(i).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))
                                End If

                            Else
                                Dim TmpStStr = CboLetterName.Text.Substring(0, 3)
                                newFName = fileNameForQrcode(TmpStStr, DTmultiple.Rows(i).Item("first_name").ToString.Trim & " " & DTmultiple.Rows(i).Item("Case_no").ToString.Trim & " " & DateAndTime.Now.ToString("MM-dd-yyyy"))

                            End If
                            ' The merge source is all rows with row i's application number, so
                            ' rows sharing a number produce letters with the same merged content.
                            listofsub = DTmultiple.Select("application_no=" & "'" & DTmultiple.Rows(i).Item("application_no") & "'")

                            RichEditControl2.Options.MailMerge.DataSource = listofsub.CopyToDataTable()
                            RichEditControl2.Options.MailMerge.ViewMergedData = True
                            RichEditControl2.ExportToPdf(TmpPath & newFName)

                            If (UserRights(16) = "41965" Or UserRights(16) = "3041") Then
                                If DTmultiple.Rows(i).Item("Firstname_for_letter").ToString().Trim() = "" Then
                                    ' The log text records which branch built the attachment for
                                    ' this row.
                                    Logger.WriteLog(LogCategory.Informational, "if condition 1 is true multiple")
                                    Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(i).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(i).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(i).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column D>").ToString.Trim & "-"
                                ElseIf DTmultiple.Rows(i).Item("Firstname_for_letter").ToString().Trim() = "" Then
                                    Logger.WriteLog(LogCategory.Informational, "if condition 2 is true multiple")
                                    Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(i).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(i).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(i).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column D>").ToString.Trim & "-"
                                Else
                                    Logger.WriteLog(LogCategory.Informational, "if condition 1 is not true multiple")
                                    Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(i).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(i).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(i).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column D>").ToString.Trim & "-"
                                End If

                            Else
                                Attachment = "eresidency:type=base64&content=" & MailTo & "~" & MailCc & "~" & DTmultiple.Rows(i).Item("first_name").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column A>").ToString.Trim & "~" & Replace(CboLetterName.Text.Trim, ".pdf", " ") & "-" & DateAndTime.Now.ToString("<time format>") & "' '" & TmpPath & newFName & "<text 1>" & DTmultiple.Rows(i).Item("Application_no").ToString.Trim & "<text 2>" & DTmultiple.Rows(i).Item("<column B>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column C>").ToString.Trim & "~" & DTmultiple.Rows(i).Item("<column D>").ToString.Trim & "-"
                            End If

                            ' Each row's line is written right after its PDF is exported, so the
                            ' lines follow the same order as the exports.
                            pdfFile.WriteLine(Attachment)
                            Dim Newpdf As String = TmpPath & newFName
                            AddPdf(Newpdf, doc, writer, "")
                        Next

                    End If
                    pdfFile.Close()
                    ' The combined iTextSharp document is closed only on this branch; the
                    ' named-letter branch leaves it as opened.
                    doc.Close()

            End Select


        Catch ex As Exception

            ' The form is passed along with the exception, and no rethrow follows, so a failure
            ' ends the method quietly after HandleException.
            HandleException(ex, Me)

        Finally
            ' The only close on paths that threw before reaching an explicit Close, and a harmless
            ' repeat on paths that already closed the writer.
            If pdfFile IsNot Nothing Then pdfFile.Close()
        End Try

    End Sub

End Class
