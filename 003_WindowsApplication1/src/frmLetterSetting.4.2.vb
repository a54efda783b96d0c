' Edits and stores letter templates together with their side settings. saveFirmwisesetting writes
' the body and footer editors to RTF files named after the selected firm. It also writes four
' comma-separated text files from the compliance, DP, links and header grids.
' cmddefaultSetting_Click reads the non-firm files of the same families back into those editors
' and grids. Both methods pick the template family from mnMenuIndex, build paths under gcApplPath
' & "\lettersetting", and share the ",,,," end-of-data line. Option Compare Text makes string
' comparisons here case-insensitive.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each target file is deleted and rewritten in full from the current editor or grid, so the
    ''' grid row order becomes the line order that cmddefaultSetting_Click later reads by position.
    ''' </summary>
    Private Sub saveFirmwisesetting()
        Try


            Dim l_fileName As String = ""
            Dim l_prefilename As String = ""
            Dim l_postfilename As String = ""
            Dim tmpLine As String

            ' With a blank firm name nothing is checked or written, and no message is shown.
            If leFirmName.EditValue.ToString.Trim <> "" Then
                l_fileName = leFirmName.EditValue.ToString.Trim

                ' The menu index picks a Matter/Footer file pair. Indexes 15, 16, 22 and 24 share
                ' the Modify pair. Both files of the pair must already exist, or the method leaves
                ' before writing anything at all.
                Select Case mnMenuIndex
                    Case 14
                        l_prefilename = gcApplPath & "\lettersetting\Matter" & l_fileName & ".rtf"
                        If Not File.Exists(l_prefilename) Then
                            XtraMessageBox.Show("The File " & l_prefilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        l_postfilename = gcApplPath & "\lettersetting\Footer" & l_fileName & ".rtf"
                        If Not File.Exists(l_postfilename) Then
                            XtraMessageBox.Show("The File " & l_postfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 15, 16, 22, 24
                        l_prefilename = gcApplPath & "\lettersetting\ModifyMatter" & l_fileName & ".rtf"
                        If Not File.Exists(l_prefilename) Then
                            XtraMessageBox.Show("The File " & l_prefilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        l_postfilename = gcApplPath & "\lettersetting\ModifyFooter" & l_fileName & ".rtf"
                        If Not File.Exists(l_postfilename) Then
                            XtraMessageBox.Show("The File " & l_postfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 23
                        l_prefilename = gcApplPath & "\lettersetting\RejectMatter" & l_fileName & ".rtf"
                        If Not File.Exists(l_prefilename) Then
                            XtraMessageBox.Show("The File " & l_prefilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        l_postfilename = gcApplPath & "\lettersetting\RejectFooter" & l_fileName & ".rtf"
                        If Not File.Exists(l_postfilename) Then
                            XtraMessageBox.Show("The File " & l_postfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 17
                        l_prefilename = gcApplPath & "\lettersetting\RENRIZAMatter" & l_fileName & ".rtf"
                        If Not File.Exists(l_prefilename) Then
                            XtraMessageBox.Show("The File " & l_prefilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        l_postfilename = gcApplPath & "\lettersetting\RENRIZAFooter" & l_fileName & ".rtf"
                        If Not File.Exists(l_postfilename) Then
                            XtraMessageBox.Show("The File " & l_postfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 18
                        l_prefilename = gcApplPath & "\lettersetting\ClosureMatter" & l_fileName & ".rtf"
                        If Not File.Exists(l_prefilename) Then
                            XtraMessageBox.Show("The File " & l_prefilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        l_postfilename = gcApplPath & "\lettersetting\ClosureFooter" & l_fileName & ".rtf"
                        If Not File.Exists(l_postfilename) Then
                            XtraMessageBox.Show("The File " & l_postfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                    Case 20
                        l_prefilename = gcApplPath & "\lettersetting\SegmentMatter" & l_fileName & ".rtf"
                        If Not File.Exists(l_prefilename) Then
                            XtraMessageBox.Show("The File " & l_prefilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                        l_postfilename = gcApplPath & "\lettersetting\SegmentFooter" & l_fileName & ".rtf"
                        If Not File.Exists(l_postfilename) Then
                            XtraMessageBox.Show("The File " & l_postfilename & " does not exist.", "ZENSATRO - " & Me.Text)
                            Exit Sub
                        End If
                End Select

                ' This is reached only after both existence checks passed, so SaveDocument
                ' overwrites existing RTF files here rather than creating new ones.
                rchtxtpara.SaveDocument(l_prefilename, DocumentFormat.Rtf)

                rchtxtFooter.SaveDocument(l_postfilename, DocumentFormat.Rtf)

                Dim l_FullFilename As String = ""
                l_FullFilename = gcApplPath & "\lettersetting\compliance" & l_fileName & ".txt"

                ' The compliance file is rewritten only if it already exists. Otherwise only a
                ' message is shown and the method goes on to the DP file.
                If Not File.Exists(l_FullFilename) Then
                    XtraMessageBox.Show("The File " & l_FullFilename & " does not exist.", "ZENSATRO - " & Me.Text)
                Else
                    ' Deleting first makes the Append open below start an empty file, so the net
                    ' effect is an overwrite rather than adding to the old content.
                    Kill(l_FullFilename)

                    ' File number 1 is reused for all four text files. Each FileClose(1) must run
                    ' before the next FileOpen(1) on that number.
                    FileOpen(1, l_FullFilename, OpenMode.Append)
                    Try
                    For jnLoopCount As Integer = 0 To grvwCompliance.RowCount - 1
                        tmpLine = ""
                        tmpLine = tmpLine & grvwCompliance.GetRowCellValue(jnLoopCount, "SrNo").ToString.Trim & ","
                        tmpLine = tmpLine & grvwCompliance.GetRowCellValue(jnLoopCount, "Name").ToString.Trim & ","
                        tmpLine = tmpLine & grvwCompliance.GetRowCellValue(jnLoopCount, "EmailID").ToString.Trim & ","
                        tmpLine = tmpLine & grvwCompliance.GetRowCellValue(jnLoopCount, "ContactNo.").ToString.Trim & ","
                        tmpLine = tmpLine & grvwCompliance.GetRowCellValue(jnLoopCount, "Segments").ToString.Trim
                        Print(1, tmpLine & vbCrLf)
                    Next
                    ' ",,,," is the terminator: the readers stop at any line whose first character
                    ' is a comma.
                    Print(1, ",,,,")
                    Finally
                    FileClose(1)
                    End Try
                End If

                ' Like the compliance file, DPDetails must already exist. Its rows are
                ' "SrNo,EXCHANGE,CMBPID,CMNAME", for example "2,BSE,1234,ABC".
                l_FullFilename = gcApplPath & "\lettersetting\DPDetails" & l_fileName & ".txt"

                If Not File.Exists(l_FullFilename) Then
                    XtraMessageBox.Show("The File " & l_FullFilename & " does not exist.", "ZENSATRO - " & Me.Text)
                Else
                    Kill(l_FullFilename)
                    FileOpen(1, l_FullFilename, OpenMode.Append)
                    For jnLoopCount As Integer = 0 To grvwDP.RowCount - 1
                        tmpLine = ""
                        tmpLine = tmpLine & grvwDP.GetRowCellValue(jnLoopCount, "SrNo").ToString.Trim & ","
                        tmpLine = tmpLine & grvwDP.GetRowCellValue(jnLoopCount, "EXCHANGE").ToString.Trim & ","
                        tmpLine = tmpLine & grvwDP.GetRowCellValue(jnLoopCount, "CMBPID").ToString.Trim & ","
                        tmpLine = tmpLine & grvwDP.GetRowCellValue(jnLoopCount, "CMNAME").ToString.Trim
                        Print(1, tmpLine & vbCrLf)
                    Next
                    Print(1, ",,,,")
                    FileClose(1)
                End If

                ' The links and header files are created when missing, so the Kill below always
                ' has a file to delete and both are always rewritten.
                l_FullFilename = gcApplPath & "\lettersetting\links" & l_fileName & ".txt"

                If Not File.Exists(l_FullFilename) Then
                    File.Create(l_FullFilename).Dispose()
                End If
                If File.Exists(l_FullFilename) Then
                    Kill(l_FullFilename)
                    FileOpen(1, l_FullFilename, OpenMode.Append)
                    For jnLoopCount As Integer = 0 To grvwLinks.RowCount - 1
                        tmpLine = ""
                        ' The leading number is the grid position plus one, not a grid column, so
                        ' the rows come out numbered 1, 2, 3… whatever order they are in.
                        tmpLine = tmpLine & (jnLoopCount + 1).ToString + ","
                        tmpLine = tmpLine & grvwLinks.GetRowCellValue(jnLoopCount, "Select").ToString.Trim & ","
                        ' The link text is not trimmed. A comma inside it would become a field
                        ' separator when the file is split on read.
                        tmpLine = tmpLine & grvwLinks.GetRowCellValue(jnLoopCount, "links")
                        Print(1, tmpLine & vbCrLf)
                    Next
                    Print(1, ",,,,")
                    FileClose(1)
                End If

                l_FullFilename = gcApplPath & "\lettersetting\header" & l_fileName & ".txt"

                If Not File.Exists(l_FullFilename) Then
                    File.Create(l_FullFilename).Dispose()
                End If
                If File.Exists(l_FullFilename) Then
                    Kill(l_FullFilename)
                    FileOpen(1, l_FullFilename, OpenMode.Append)
                    For jnLoopCount As Integer = 0 To grvwSetting.RowCount - 1
                        tmpLine = ""
                        ' Only the Select value is written, one per line. Its meaning comes from
                        ' the grvwSetting row position alone.
                        tmpLine = tmpLine & grvwSetting.GetRowCellValue(jnLoopCount, "Select")
                        Print(1, tmpLine & vbCrLf)
                    Next
                    Print(1, ",,,,")
                    FileClose(1)
                End If

            End If

        Catch ex As Exception
            ' Every exception, including a failed save or a locked file, is handed to
            ' CatchOperations with this form.
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' This points the shared rich-edit toolbar at the editor on the visible page. Pages other than
    ''' 0, 1, 6 and 7 leave it bound to whichever editor was set last.
    ''' </summary>
    Private Sub XtraTabControl1_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Try
            If XtraTabControl1.SelectedTabPageIndex = 0 Then
                RichEditBarController1.RichEditControl = rchtxtpara
            ElseIf XtraTabControl1.SelectedTabPageIndex = 1 Then
                RichEditBarController1.RichEditControl = rchtxtFooter
            ElseIf XtraTabControl1.SelectedTabPageIndex = 6 Then
                RichEditBarController1.RichEditControl = rchtxtEmailBody
            ElseIf XtraTabControl1.SelectedTabPageIndex = 7 Then
                RichEditBarController1.RichEditControl = rchtxtpcrbody
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#Region " General Routines "

    ''' <summary>
    ''' Loads the default templates (paths without a firm suffix) into the editors and grids, then
    ''' puts the form into a mode where only the default-save button is usable.
    ''' </summary>
    Private Sub cmddefaultSetting_Click(sender As System.Object, e As System.EventArgs) Handles cmddefaultSetting.Click
        Try
            Dim tmpstrline As String
            Dim fs1 As StreamReader
            Dim MyFileContent4 As StreamReader
            ' Only the body is cleared beforehand. If the footer file is missing, the footer
            ' editor keeps its previous content.
            rchtxtpara.Text = String.Empty
            Dim l_rowcount As Integer = 0
            Dim filepath As String = String.Empty

            ' Indexes 19 and 21 have default files here, though saveFirmwisesetting has no case
            ' for them.
            Select Case mnMenuIndex
                Case 14
                    filepath = gcApplPath & "\lettersetting\matter.rtf"
                Case 15, 16, 22, 24
                    filepath = gcApplPath & "\lettersetting\ModifyMatter.rtf"
                Case 23
                    filepath = gcApplPath & "\lettersetting\RejectMatter.rtf"
                Case 17
                    filepath = gcApplPath & "\lettersetting\RENRIZAMatter.rtf"
                Case 18
                    filepath = gcApplPath & "\lettersetting\ClosureMatter.rtf"
                Case 19
                    filepath = gcApplPath & "\lettersetting\DPCloseMatter.rtf"
                Case 20
                    filepath = gcApplPath & "\lettersetting\SegmentMatter.rtf"
                Case 21
                    filepath = gcApplPath & "\lettersetting\NSDLCloseMatter.rtf"
            End Select


            If Not File.Exists(filepath) Then
                ' A missing template is created as an empty file so it exists afterwards. Nothing
                ' is loaded into the editor in that case.
                File.Create(filepath).Dispose()
            Else
                rchtxtpara.LoadDocument(filepath, DocumentFormat.Rtf)
            End If

            Select Case mnMenuIndex
                Case 14
                    filepath = gcApplPath & "\lettersetting\footer.rtf"
                Case 15, 16, 22, 24
                    filepath = gcApplPath & "\lettersetting\ModifyFooter.rtf"
                Case 23
                    filepath = gcApplPath & "\lettersetting\RejectFooter.rtf"
                Case 17
                    filepath = gcApplPath & "\lettersetting\RENRIZAFooter.rtf"
                Case 18
                    filepath = gcApplPath & "\lettersetting\ClosureFooter.rtf"
                Case 19
                    filepath = gcApplPath & "\lettersetting\DPCloseFooter.rtf"
                Case 20
                    filepath = gcApplPath & "\lettersetting\SegmentFooter.rtf"
                Case 21
                    filepath = gcApplPath & "\lettersetting\NSDLCloseFooter.rtf"
            End Select

            If Not File.Exists(filepath) Then
                File.Create(filepath).Dispose()
            Else
                rchtxtFooter.LoadDocument(filepath, DocumentFormat.Rtf)
            End If

            filepath = gcApplPath & "\lettersetting\header.txt"

            ' Code page 1252 is the Windows single-byte Western encoding. header.txt is opened
            ' without an existence check, so a missing file raises an exception that goes to the
            ' outer Catch.
            fs1 = New StreamReader(filepath, System.Text.Encoding.GetEncoding(1252))
            Try
            l_rowcount = 0
            Do
                tmpstrline = fs1.ReadLine()
                If tmpstrline Is Nothing Then Exit Do
                ' This stops at the ",,,," line written by saveFirmwisesetting.
                If tmpstrline.Substring(0, 1) = "," Then Exit Do
                If Not tmpstrline Is Nothing Then
                    ' The trimmed string is compared with the number 1, so "1" gives 1 and "0"
                    ' gives 0. A non-numeric line makes the comparison raise an exception.
                    If tmpstrline.ToString.Trim = 1 Then
                        grvwSetting.SetRowCellValue(l_rowcount, "Select", 1)
                    Else
                        grvwSetting.SetRowCellValue(l_rowcount, "Select", 0)
                    End If
                    l_rowcount = l_rowcount + 1
                End If
            Loop Until tmpstrline Is Nothing
            Finally
            fs1.Close()
            End Try

            ' For index 16, rows 6 through 19 are unselected after loading, overriding whatever
            ' header.txt said for those rows.
            If mnMenuIndex = 16 Then
                For l_rowcount = 6 To 19
                    grvwSetting.SetRowCellValue(l_rowcount, "Select", 0)
                Next
            End If

            ' Indexes 19 and 21 stop after the header. Compliance, DP and links are not loaded,
            ' and OK is enabled instead of entering the save mode set at the end.
            If mnMenuIndex = 19 Or mnMenuIndex = 21 Then
                Me.cmddefaultSetting.Visible = False
                Me.cmddefaultsave.Visible = False
                CmdOk.Enabled = True
                Exit Sub
            End If

            filepath = gcApplPath & "\lettersetting\compliance.txt"

            ' A missing compliance file ends the method here, before the button states at the end
            ' are changed.
            If Not File.Exists(filepath) Then
                XtraMessageBox.Show("The File " & filepath & " does not exist.", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If

            ' Row values are written into grvwCompliance by line position, starting from row 0.
            MyFileContent4 = New StreamReader(filepath, System.Text.Encoding.GetEncoding(1252))
            l_rowcount = 0
            Do
                tmpstrline = MyFileContent4.ReadLine()
                If tmpstrline Is Nothing Then Exit Do
                If tmpstrline.Substring(0, 1) = "," Then Exit Do
                If Not tmpstrline Is Nothing Then
                    Dim ArrayOfColumnDetail() As String = tmpstrline.Split(",")
                    With grvwCompliance
                        If ArrayOfColumnDetail(0) = "1" Or ArrayOfColumnDetail(0) = "2" Or ArrayOfColumnDetail(0) = "3" Then
                            .SetRowCellValue(l_rowcount, "Name", ArrayOfColumnDetail(1))
                            .SetRowCellValue(l_rowcount, "EmailID", ArrayOfColumnDetail(2))
                            .SetRowCellValue(l_rowcount, "ContactNo.", ArrayOfColumnDetail(3))
                            If ArrayOfColumnDetail.Length = 5 Then
                                .SetRowCellValue(l_rowcount, "Segments", ArrayOfColumnDetail(4))
                            End If
                        Else
                            .SetRowCellValue(l_rowcount, "Name", ArrayOfColumnDetail(0))
                            .SetRowCellValue(l_rowcount, "EmailID", ArrayOfColumnDetail(1))
                            .SetRowCellValue(l_rowcount, "ContactNo.", ArrayOfColumnDetail(2))
                            .SetRowCellValue(l_rowcount, "Segments", ArrayOfColumnDetail(3))
                        End If
                    End With

                    l_rowcount = l_rowcount + 1
                End If
            Loop Until tmpstrline Is Nothing
            MyFileContent4.Close()


            filepath = gcApplPath & "\lettersetting\DPDetails.txt"

            If Not File.Exists(filepath) Then
                XtraMessageBox.Show("The File " & filepath & " does not exist.", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If

            MyFileContent4 = New StreamReader(filepath, System.Text.Encoding.GetEncoding(1252))
            l_rowcount = 0
            Do
                tmpstrline = MyFileContent4.ReadLine()
                If tmpstrline Is Nothing Then Exit Do
                If tmpstrline.Substring(0, 1) = "," Then Exit Do
                If Not tmpstrline Is Nothing Then
                    Dim ArrayOfColumnDetail() As String = tmpstrline.Split(",")
                    With grvwDP
                        ' Same layout rule as compliance, but SrNo may be 1 to 4. CMNAME is set
                        ' only when all 4 fields are present, for example "3,NSE,5678,XYZ".
                        If ArrayOfColumnDetail(0) = "1" Or ArrayOfColumnDetail(0) = "2" Or ArrayOfColumnDetail(0) = "3" Or ArrayOfColumnDetail(0) = "4" Then
                            .SetRowCellValue(l_rowcount, "EXCHANGE", ArrayOfColumnDetail(1))
                            .SetRowCellValue(l_rowcount, "CMBPID", ArrayOfColumnDetail(2))
                            If ArrayOfColumnDetail.Length = 4 Then
                                .SetRowCellValue(l_rowcount, "CMNAME", ArrayOfColumnDetail(3))
                            End If
                        Else

                            .SetRowCellValue(l_rowcount, "EXCHANGE", ArrayOfColumnDetail(0))
                            .SetRowCellValue(l_rowcount, "CMBPID", ArrayOfColumnDetail(1))
                            .SetRowCellValue(l_rowcount, "CMNAME", ArrayOfColumnDetail(2))
                        End If
                    End With
                    l_rowcount = l_rowcount + 1
                End If
            Loop Until tmpstrline Is Nothing
            MyFileContent4.Close()

            filepath = gcApplPath & "\lettersetting\links.txt"

            ' links.txt also has no existence check. Lines are read as "number,select,link", the
            ' layout that saveFirmwisesetting writes.
            fs1 = New StreamReader(filepath, System.Text.Encoding.GetEncoding(1252))
            l_rowcount = 0
            Do
                tmpstrline = fs1.ReadLine()
                If tmpstrline Is Nothing Then Exit Do
                If tmpstrline.Substring(0, 1) = "," Then Exit Do
                ' Lines starting with P (or p, under Option Compare Text) are skipped without
                ' advancing l_rowcount. Continue Do still reaches the Loop Until test, which is
                ' false for a non-Nothing line, so reading goes on.
                If tmpstrline.Substring(0, 1) = "P" Then
                    Continue Do
                End If
                If Not tmpstrline Is Nothing Then
                    Dim ArrayOfColumnDetail() As String
                    ArrayOfColumnDetail = tmpstrline.Split(",")
                    ' Field 1 is compared numerically with 1 to set the checkbox. Field 2 is the
                    ' link text, cut at the next comma if it contained one.
                    If ArrayOfColumnDetail(1).ToString = 1 Then
                        grvwLinks.SetRowCellValue(l_rowcount, "Select", 1)
                    Else
                        grvwLinks.SetRowCellValue(l_rowcount, "Select", 0)
                    End If
                    grvwLinks.SetRowCellValue(l_rowcount, "links", ArrayOfColumnDetail(2).ToString)
                    l_rowcount = l_rowcount + 1
                End If
            Loop Until tmpstrline Is Nothing
            fs1.Close()

            ' This enters default-save mode: firm selection, OK and Exit are disabled, so the form
            ' stays in this state until other code re-enables them.
            Me.cmddefaultSetting.Visible = False
            Me.cmddefaultsave.Visible = True
            Me.leFirmName.Enabled = False
            Me.CmdOk.Enabled = False
            Me.CmdExit.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

End Class
