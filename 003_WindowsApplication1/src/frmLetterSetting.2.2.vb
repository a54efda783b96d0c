' Keeps the letter templates and e-mail bodies used by the letter-setting form on disk, and turns
' the grid's ticked columns into a client query when OK is pressed. createMatterFile makes sure an
' empty file exists under gcApplPath\lettersetting for every template kind and every firm number
' read from the database, so the load routines have a file to open. The paragraph, footer and
' header loaders pick a file from mnMenuIndex and the firm lookup value, then fill the rich
' editors or the grid's Select column; the e-mail body routines pick their HTML file from
' frmComRptLet.pnMenuIndex instead. cmdOK_Click commits pending grid edits, builds the column list
' into gcGenquery, saves firm-wise settings and the e-mail body, and stores the header font in
' tblwatermark before closing. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to a new clsletter on every OK click, just before the built column list is published in
    ''' gcGenquery.
    ''' </summary>
    Dim mclsletter As clsletter

#Region " Create Matter File  "
    ''' <summary>
    ''' Creates one zero-length placeholder per template kind for each firm number, for example
    ''' Matter&lt;firm&gt;.rtf, Footer&lt;firm&gt;.rtf, ClosureMatter&lt;firm&gt;.rtf and
    ''' header&lt;firm&gt;.txt. The loaders can then find a file for any firm. Files that already
    ''' exist are left untouched, so edited templates are never overwritten. Each template kind gets
    ''' its own pass over the same DataTable.
    ''' </summary>
    Private Sub createMatterFile()

        Dim lcstr1, lcstr3 As String
        Dim lcstring As String = ""
        Dim lcErrStr1 As String = ""
        Dim loDt1 As New DataTable
        Dim lcfirmnumber As String
        lcfirmnumber = ""
        lcstr1 = ""
        lcstr3 = ""
        Try

            lcstring = ""
            ' Gets the distinct firm numbers found in tblldcldetails that match a firm code in
            ' tblfirmcreation over the cmldlink database link, ordered by firm number. Only column
            ' 0 (CFIRMNUMBER) is used below.
            lcstring &= "SELECT distinct tblldcldetails.cfirmnumber ""CFIRMNUMBER"",trim(ldbo.tblfirmcreation.cfirmname) as ""CFIRMNAME"" "
            lcstring &= " from tblldcldetails,ldbo.tblfirmcreation@cmldlink "

            lcstring &= " where tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode"
            lcstring &= " order by tblldcldetails.cfirmnumber"

            ' If this returns no rows, no files are created at all, including the shared
            ' RENRIZAMatter.rtf and RENRIZAFooter.rtf further down.
            loDt1 = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrStr1)

            If loDt1.Rows.Count > 0 Then


                ' First pass: the main matter body, Matter<firm>.rtf, which loadparaSetting opens
                ' for menu 14.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    ' Blank or whitespace-only firm numbers are skipped, so no file such as
                    ' "Matter.rtf" is ever produced from an empty value.
                    If (lcfirmnumber <> "") Then
                        lcstr1 = gcApplPath + "\" + "lettersetting\Matter" + lcfirmnumber + ".rtf"
                        If Not File.Exists(lcstr1) Then
                            ' File.Create returns an open stream. Disposing it at once releases
                            ' the handle and leaves a 0-byte file that later LoadDocument or
                            ' StreamReader calls can open.
                            Dim myFile As FileStream = File.Create(lcstr1)
                            myFile.Dispose()
                        End If

                    End If

                Next


                ' Footer<firm>.rtf pairs with Matter<firm>.rtf and is what loadFooterSetting opens
                ' for menu 14.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\Footer" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next



                ' ModifyMatter<firm>.rtf serves menus 15, 16, 22 and 24 in loadparaSetting.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then
                        lcstr1 = gcApplPath + "\" + "lettersetting\ModifyMatter" + lcfirmnumber + ".rtf"
                        If Not File.Exists(lcstr1) Then
                            Dim myFile As FileStream = File.Create(lcstr1)
                            myFile.Dispose()
                        End If


                    End If

                Next




                ' RejectMatter<firm>.rtf and RejectFooter<firm>.rtf below serve menu 23.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then
                        lcstr1 = gcApplPath + "\" + "lettersetting\RejectMatter" + lcfirmnumber + ".rtf"
                        If Not File.Exists(lcstr1) Then
                            Dim myFile As FileStream = File.Create(lcstr1)
                            myFile.Dispose()
                        End If


                    End If

                Next



                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\ModifyFooter" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next


                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\RejectFooter" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next


                ' Per-firm RENRIZA templates are the ones the loaders open for menu 17; the shared
                ' copies without a firm suffix are made separately afterwards.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then
                        lcstr1 = gcApplPath + "\" + "lettersetting\RENRIZAMatter" + lcfirmnumber + ".rtf"
                        If Not File.Exists(lcstr1) Then
                            Dim myFile As FileStream = File.Create(lcstr1)
                            myFile.Dispose()
                        End If


                    End If

                Next


                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\RENRIZAFooter" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next




                ' These two shared files carry no firm number and are made once, outside the
                ' loops.
                lcstr3 = gcApplPath + "\" + "lettersetting\RENRIZAMatter.rtf"

                If Not File.Exists(lcstr3) Then
                    Dim myFile1 As FileStream = File.Create(lcstr3)
                    myFile1.Dispose()
                End If

                lcstr3 = gcApplPath + "\" + "lettersetting\RENRIZAFooter.rtf"

                If Not File.Exists(lcstr3) Then
                    Dim myFile1 As FileStream = File.Create(lcstr3)
                    myFile1.Dispose()
                End If



                ' ClosureMatter and ClosureFooter serve menu 18; SegmentMatter and SegmentFooter
                ' after them serve menu 20.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then
                        lcstr1 = gcApplPath + "\" + "lettersetting\ClosureMatter" + lcfirmnumber + ".rtf"
                        If Not File.Exists(lcstr1) Then
                            Dim myFile As FileStream = File.Create(lcstr1)
                            myFile.Dispose()
                        End If


                    End If

                Next


                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\ClosureFooter" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next


                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\SegmentMatter" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If
                    End If

                Next

                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\SegmentFooter" + lcfirmnumber + ".rtf"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next


                ' The remaining passes create plain-text files rather than RTF. Of these,
                ' header<firm>.txt is the one loadHeaderSetting reads to restore the grid's Select
                ' flags.
                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\compliance" + lcfirmnumber + ".txt"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next


                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\DPDetails" + lcfirmnumber + ".txt"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next

                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\links" + lcfirmnumber + ".txt"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next


                For i As Integer = 0 To loDt1.Rows.Count - 1

                    lcfirmnumber = loDt1.Rows(i).Item(0).ToString().Trim()


                    If (lcfirmnumber <> "") Then

                        lcstr3 = gcApplPath + "\" + "lettersetting\header" + lcfirmnumber + ".txt"

                        If Not File.Exists(lcstr3) Then
                            Dim myFile1 As FileStream = File.Create(lcstr3)
                            myFile1.Dispose()
                        End If


                    End If

                Next

                ' Repeats the shared-file check. Because File.Exists guards each create, this only
                ' acts if a file is gone by now.
                lcstr3 = gcApplPath + "\" + "lettersetting\RENRIZAMatter.rtf"

                If Not File.Exists(lcstr3) Then
                    Dim myFile1 As FileStream = File.Create(lcstr3)
                    myFile1.Dispose()
                End If

                lcstr3 = gcApplPath + "\" + "lettersetting\RENRIZAFooter.rtf"

                If Not File.Exists(lcstr3) Then
                    Dim myFile1 As FileStream = File.Create(lcstr3)
                    myFile1.Dispose()
                End If


            End If

        Catch ex As Exception
            ' An exception from the query or from any File.Create ends every remaining pass. Files
            ' created before the failure stay on disk.
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region " Create Email Body "
    ''' <summary>
    ''' Makes sure the HTML e-mail body file for the current menu exists, creating it empty if
    ''' needed, so loadEmailBody and saveEmailBody can use it.
    ''' </summary>
    Private Sub createEmailBody()

        Dim lcEBpath As String
        Try


            lcEBpath = ""

            ' Menu index 18 maps to AcClosing, 19 to DpClosing, 20 to SegmentClosing and 21 to
            ' NsdlClosing. Any other value, for example 14, falls back to the common
            ' EmailBody.html. The same chain is repeated in saveEmailBody and loadEmailBody, so
            ' all three must be changed together.
            If frmComRptLet.pnMenuIndex = 18 Then
                lcEBpath = gcApplPath + "\" + "lettersetting\AcClosingEmailBody.html"
            Else

                If frmComRptLet.pnMenuIndex = 19 Then
                    lcEBpath = gcApplPath + "\" + "lettersetting\DpClosingEmailBody.html"
                Else

                    If frmComRptLet.pnMenuIndex = 20 Then
                        lcEBpath = gcApplPath + "\" + "lettersetting\SegmentClosingEmailBody.html"
                    Else

                        If frmComRptLet.pnMenuIndex = 21 Then
                            lcEBpath = gcApplPath + "\" + "lettersetting\NsdlClosingEmailBody.html"
                        Else
                            lcEBpath = gcApplPath + "\" + "lettersetting\EmailBody.html"
                        End If

                    End If

                End If


            End If


            ' Only a missing file is created, so existing body text is kept.
            If Not File.Exists(lcEBpath) Then
                Dim myFile As FileStream = File.Create(lcEBpath)
                myFile.Dispose()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Writes rchtxtEmailBody as HTML to the file chosen by the same pnMenuIndex mapping used in
    ''' createEmailBody.
    ''' </summary>
    Private Sub saveEmailBody()

        Dim lcEBpath As String
        Try


            lcEBpath = ""

            If frmComRptLet.pnMenuIndex = 18 Then
                lcEBpath = gcApplPath + "\" + "lettersetting\AcClosingEmailBody.html"
            Else

                If frmComRptLet.pnMenuIndex = 19 Then
                    lcEBpath = gcApplPath + "\" + "lettersetting\DpClosingEmailBody.html"
                Else

                    If frmComRptLet.pnMenuIndex = 20 Then
                        lcEBpath = gcApplPath + "\" + "lettersetting\SegmentClosingEmailBody.html"
                    Else

                        If frmComRptLet.pnMenuIndex = 21 Then
                            lcEBpath = gcApplPath + "\" + "lettersetting\NsdlClosingEmailBody.html"
                        Else
                            lcEBpath = gcApplPath + "\" + "lettersetting\EmailBody.html"
                        End If

                    End If

                End If


            End If
            ' Creates the file before saving, the same way createEmailBody does, so SaveDocument
            ' always has an existing target path.
            If Not File.Exists(lcEBpath) Then
                Dim myFile As FileStream = File.Create(lcEBpath)
                myFile.Dispose()
            End If

            ' Replaces the whole file content with the editor's current document.
            rchtxtEmailBody.SaveDocument(lcEBpath, DevExpress.XtraRichEdit.DocumentFormat.Html)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills rchtxtEmailBody from the HTML file for the current pnMenuIndex, using the same mapping
    ''' as the save routine.
    ''' </summary>
    Private Sub loadEmailBody()

        Dim lcEBpath As String
        Try


            lcEBpath = ""

            If frmComRptLet.pnMenuIndex = 18 Then
                lcEBpath = gcApplPath + "\" + "lettersetting\AcClosingEmailBody.html"
            Else

                If frmComRptLet.pnMenuIndex = 19 Then
                    lcEBpath = gcApplPath + "\" + "lettersetting\DpClosingEmailBody.html"
                Else

                    If frmComRptLet.pnMenuIndex = 20 Then
                        lcEBpath = gcApplPath + "\" + "lettersetting\SegmentClosingEmailBody.html"
                    Else

                        If frmComRptLet.pnMenuIndex = 21 Then
                            lcEBpath = gcApplPath + "\" + "lettersetting\NsdlClosingEmailBody.html"
                        Else
                            lcEBpath = gcApplPath + "\" + "lettersetting\EmailBody.html"
                        End If

                    End If

                End If


            End If

            ' When the file is missing, nothing is loaded and the editor keeps whatever it already
            ' shows; no message is raised.
            If File.Exists(lcEBpath) Then
                rchtxtEmailBody.LoadDocument(lcEBpath, DevExpress.XtraRichEdit.DocumentFormat.Html)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves every setting in a fixed order: query columns into gcGenquery, firm-wise settings, the
    ''' e-mail body, then the header font. The form closes only if all of these succeed; otherwise
    ''' CatchOperations handles the exception and the form stays open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click

        ' Shows the wait form while saving; it is hidden again just before the form closes.
        WaitForm.Instance("Saving...", Me) = True
        Try

            ' Each grid may still have a cell in edit mode. CloseEditor commits that value, so the
            ' GetRowCellValue reads below see the latest tick.
            grvwCompliance.CloseEditor()
            grvwDP.CloseEditor()
            grvwLinks.CloseEditor()
            grvwSetting.CloseEditor()
            Dim lcStr1 As String = ""
            moDataTable = Nothing
            ' When setting rows 10, 11 and 12 are all ticked, the fixed columns stop at the e-mail
            ' address and the separate address, city, state, country and pin columns are left out.
            ' If any of the three is unticked, those columns are included.
            If (grvwSetting.GetRowCellValue(CInt(10), "Select") = 1 And grvwSetting.GetRowCellValue(CInt(11), "Select") = 1 And grvwSetting.GetRowCellValue(CInt(12), "Select") = 1) Then
                lcStr1 += "select distinct tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME,tblcldetails.cemailaddress, "
            Else
                lcStr1 += "select distinct tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME,tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,tblcldetails.Cclientcity,tblcldetails.Cclientstate,tblcldetails.Cclientcountry,tblcldetails.Cclientpin,tblcldetails.cemailaddress, "
            End If
            ' Menus 19 and 21 get no firm columns here and also skip saveFirmwisesetting below.
            ' For other menus, cuniquecode joins the trimmed common client number with the firm
            ' number, for example 1234 and "F1" give "1234F1".
            If (mnMenuIndex <> 19 And mnMenuIndex <> 21) Then
                lcStr1 += "tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,tblfirmcreation.cfirmname,"
            End If

            mbfirst = True

            ' Adds one column per ticked grid row, in grid row order, each followed by a comma.
            For i As Integer = 0 To grvwSetting.RowCount - 1

                If (grvwSetting.GetRowCellValue(i, "Select") = 1) Then
                    If (mbfirst) Then
                    Else
                        lcStr1 += ""
                    End If
                    mbfirst = False
                    ' Grid rows 18 and 19 take their column from tblclmast; every other row is
                    ' qualified with tblcldetails.
                    If (i = 18 Or i = 19) Then
                        lcStr1 += "tblclmast."
                    Else
                        lcStr1 += "tblcldetails."

                    End If

                    ' The CFIELD cell of the row supplies the bare column name that follows the
                    ' table prefix.
                    lcStr1 &= "" & grvwSetting.GetRowCellValue(i, "CFIELD")
                    lcStr1 += ","
                End If

            Next

            ' Removes the last character and then adds one comma back, so the list always ends
            ' with exactly one comma and no trailing space. With ticked rows,
            ' "...,tblcldetails.X," loses its final comma and gets it back. With menu 19 and
            ' nothing ticked, "...cemailaddress, " has trimmed length L-1, so Substring keeps L-2
            ' characters, dropping ", ", and the comma is then re-added.
            lcStr1 = lcStr1.Substring(0, Trim(lcStr1).ToString.Length - 1)

            lcStr1 += ","

            mclsletter = New clsletter


            mbsetting = True

            ' The column list is handed on through the global gcGenquery rather than returned.
            gcGenquery = lcStr1
            If (mnMenuIndex <> 19 And mnMenuIndex <> 21) Then
                saveFirmwisesetting()
            End If

            ' Persists the e-mail body before the font update, so a database error in the font
            ' update does not lose the body text.
            saveEmailBody()


            ' The header font comes from the font-name item's EditValue; if that value is Nothing,
            ' ToString throws and the save stops here.
            mcheaderfont = ChangeFontNameItem1.EditValue.ToString()
            lcStr1 = ""
            Dim lnOrderNum As Integer = 0
            Dim loDt1 As New DataTable
            Dim lcErrStr1 As String = ""
            ' Acts as an upsert: if tblwatermark has any row, its cfontname is updated; otherwise
            ' a single row holding only the font name is inserted.
            lcStr1 = "select pxmlfile from tblwatermark"
            loDt1 = LD_DataTable(lcStr1, gcUserId, gcUserPass, gcDataString(0), lcErrStr1)
            lcStr1 = ""
            If loDt1.Rows.Count > 0 Then
                ' The Update has no WHERE clause, so every row in tblwatermark gets the same font.
                ' Single quotes are doubled so a name such as O'Font stays a valid SQL literal.
                lcStr1 = "Update tblwatermark set cfontname='" + mcheaderfont.Replace("'", "''") + "'"
                lnOrderNum = LD_Execute(lcStr1)

            Else
                lcStr1 += "Insert into tblwatermark (cfontname) values ('" + mcheaderfont.Replace("'", "''") + "')"
                lnOrderNum = LD_Execute(lcStr1)


            End If
            ' Hides the wait form before closing, since only the success path gets here.
            WaitForm.Instance("Loading...") = False
            Me.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#Region " Load Header "

    ''' <summary>
    ''' Restores the grid's Select column from header&lt;firm&gt;.txt, one line per grid row
    ''' starting at row 0. Line n sets row n, so the file's line order must match the grid's row
    ''' order.
    ''' </summary>
    Private Sub loadHeaderSetting()
        Try

            Dim lcString As String
            Dim loRead As System.IO.StreamReader
            Dim lnOrderNum As Integer = 0
            Dim lcfirmname As String = ""
            Dim lcpath As String = ""
            ' With no firm chosen, lcpath stays empty. File.Exists then returns False and the
            ' "does not exist" message is shown with an empty path.
            If leFirmName.EditValue IsNot Nothing AndAlso leFirmName.EditValue.ToString().Trim() <> "" Then
                lcfirmname = leFirmName.EditValue.ToString().Trim()
                lcpath = gcApplPath + "\" + "lettersetting\header" + lcfirmname + ".txt"
            End If


            If Not File.Exists(lcpath) Then
                XtraMessageBox.Show("The File " + lcpath + " does not exist.", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If


            ' The file is read as Windows code page 1252 text.
            loRead = New StreamReader(lcpath, System.Text.Encoding.GetEncoding(1252))

            Try
                Do
                    lcString = loRead.ReadLine()
                    If lcString Is Nothing Then
                        Exit Do
                    End If
                    ' A line starting with a comma ends the flag list, so any lines after it are
                    ' never applied to the grid.
                    If lcString.StartsWith(",") Then
                        Exit Do
                    End If


                    If lcString Is Nothing = False Then
                        Dim lnValue As Double
                        ' Only a line that parses to the number 1 ticks the row; "1" and "1.0"
                        ' give 1, while "0", blank or "yes" give 0.
                        If Double.TryParse(lcString.Trim(), lnValue) AndAlso lnValue = 1 Then
                            grvwSetting.SetRowCellValue(lnOrderNum, "Select", 1)
                        Else
                            grvwSetting.SetRowCellValue(lnOrderNum, "Select", 0)
                        End If
                        lnOrderNum = lnOrderNum + 1
                    End If
                Loop Until lcString Is Nothing
            Finally
                ' The reader is closed in Finally, so the file is released even if setting a grid
                ' cell throws.
                loRead.Close()
            End Try


            ' For menu 16, rows 6 through 19 (14 rows) are forced to 0 after the file is applied,
            ' whatever the file says.
            If mnMenuIndex = 16 Then
                lnOrderNum = 6
                Do
                    grvwSetting.SetRowCellValue(lnOrderNum, "Select", CInt(0))
                    lnOrderNum += 1
                Loop Until lnOrderNum > 19


            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region " Load Paragraph Setting "
    ''' <summary>
    ''' Loads the paragraph template for the chosen firm and current menu into rchtxtpara.
    ''' </summary>
    Private Sub loadparaSetting()
        Try

            Dim lnOrderNum As Integer
            Dim lcFirmName As String
            Dim lcStrFileName As String

            lcFirmName = ""
            ' The editor is cleared first, so a missing file leaves it empty rather than showing
            ' the previous firm's text.
            rchtxtpara.Text = String.Empty
            lnOrderNum = 0
            lcStrFileName = String.Empty

            ' Unlike loadHeaderSetting, EditValue is not checked for Nothing here. A null value
            ' throws, and CatchOperations handles the exception.
            If leFirmName.EditValue.ToString().Trim() <> "" Then
                lcFirmName = leFirmName.EditValue.ToString().Trim()

                ' Menu indexes not listed here, such as 19 and 21, leave the file name empty.
                ' File.Exists then fails and the message shows an empty path.
                Select Case mnMenuIndex
                    Case 14
                        lcStrFileName = gcApplPath + "\" + "lettersetting\Matter" + lcFirmName + ".rtf"
                    Case 15, 16, 22, 24
                        lcStrFileName = gcApplPath + "\" + "lettersetting\ModifyMatter" + lcFirmName + ".rtf"
                    Case 23
                        lcStrFileName = gcApplPath + "\" + "lettersetting\RejectMatter" + lcFirmName + ".rtf"
                    Case 17
                        lcStrFileName = gcApplPath + "\" + "lettersetting\RENRIZAMatter" + lcFirmName + ".rtf"
                    Case 18
                        lcStrFileName = gcApplPath + "\" + "lettersetting\ClosureMatter" + lcFirmName + ".rtf"
                    Case 20
                        lcStrFileName = gcApplPath + "\" + "lettersetting\SegmentMatter" + lcFirmName + ".rtf"

                End Select
            End If

            If Not File.Exists(lcStrFileName) Then
                XtraMessageBox.Show("The File " + lcStrFileName + " does not exist.", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If


            ' The whole RTF document replaces the editor content.
            rchtxtpara.LoadDocument(lcStrFileName, DevExpress.XtraRichEdit.DocumentFormat.Rtf)


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region " Load Footer "
    ''' <summary>
    ''' Loads the footer template for the chosen firm and current menu into rchtxtFooter. It mirrors
    ''' loadparaSetting and uses the same menu groups.
    ''' </summary>
    Private Sub loadFooterSetting()
        Try

            Dim lnOrderNum As Integer
            Dim lcFirmName As String
            Dim lcStrFileName As String

            lcFirmName = ""
            rchtxtFooter.Text = String.Empty
            lnOrderNum = 0
            lcStrFileName = String.Empty

            If leFirmName.EditValue.ToString().Trim() <> "" Then
                lcFirmName = leFirmName.EditValue.ToString().Trim()

                ' Each footer file pairs with the matter file that loadparaSetting picks for the
                ' same menu index, for example ClosureFooter with ClosureMatter for menu 18.
                Select Case mnMenuIndex
                    Case 14
                        lcStrFileName = gcApplPath + "\" + "lettersetting\Footer" + lcFirmName + ".rtf"
                    Case 15, 16, 22, 24
                        lcStrFileName = gcApplPath + "\" + "lettersetting\ModifyFooter" + lcFirmName + ".rtf"
                    Case 23
                        lcStrFileName = gcApplPath + "\" + "lettersetting\RejectFooter" + lcFirmName + ".rtf"
                    Case 17
                        lcStrFileName = gcApplPath + "\" + "lettersetting\RENRIZAFooter" + lcFirmName + ".rtf"
                    Case 18
                        lcStrFileName = gcApplPath + "\" + "lettersetting\ClosureFooter" + lcFirmName + ".rtf"
                    Case 20
                        lcStrFileName = gcApplPath + "\" + "lettersetting\SegmentFooter" + lcFirmName + ".rtf"

                End Select
            End If

            ' A missing footer file only shows a message; rchtxtFooter stays cleared.
            If Not File.Exists(lcStrFileName) Then
                XtraMessageBox.Show("The File " + lcStrFileName + " does not exist.", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If


            rchtxtFooter.LoadDocument(lcStrFileName, DevExpress.XtraRichEdit.DocumentFormat.Rtf)


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


#End Region


End Class
