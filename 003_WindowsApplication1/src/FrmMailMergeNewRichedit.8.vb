' Drives a mail-merge form: the grid rows matched by the SelectedData filter become
' RichEditControl1's merge source, and merging writes one section per record into
' RichEditControl3's document. Moving to tab page 1 or 2 in MultiDB mode also fetches each
' debtor's stored document by debtor code, writes it as a PDF under the application's PDF folder
' and passes it to ZipFile. The other handlers prepare the selection and options: select-all and
' file import set the IsSelected column, and the letter-name combo sets labels, panels and
' sub-letter choices. Printing runs the merge and then moves to the third tab. Option Compare Text
' makes every = string comparison in this file case-insensitive, so "dsp" matches "DSP".
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports LdSchil
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit

Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Page 1 rebuilds the merge source from the selected grid rows. Page 2 reuses the existing
    ''' source and produces the merged document. In MultiDB mode both pages export each debtor's
    ''' document. An empty grid returns at once, so the merge source keeps whatever it held before.
    ''' </summary>
    Private Sub tabMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabMain.SelectedPageChanged
        Try
            If grvwdata.RowCount = 0 Then
                Exit Sub
            End If
            If tabMain.SelectedTabPageIndex = 1 Then
                ' The source is cleared first, so if no row matches the filter it stays Nothing
                ' instead of keeping the previous selection, and page 2 then has nothing to merge.
                RichEditControl1.Options.MailMerge.DataSource = Nothing
                Dim rows As DataRow()
                Dim dtDet As New DataTable
                dtDet = grconData.DataSource
                ' SelectedData is used as a DataTable.Select filter expression. CopyToDataTable
                ' throws on an empty array, hence the count check before it.
                rows = dtDet.Select(SelectedData)
                If rows.Count > 0 Then
                    ' The merge and the navigator get a copy detached from the grid's table, so
                    ' later edits in the grid do not reach them.
                    dtDet = rows.CopyToDataTable()
                    RichEditControl1.Options.MailMerge.DataSource = dtDet
                    RichEditControl1.Options.MailMerge.ViewMergedData = True
                    dataNavigator.DataSource = dtDet
                    Dim strsqldoc As String
                    Dim dtDtl As DataTable
                    If CommonCryptoEngine.ActiveProjectMode = CommonCryptoEngine.ProjectMode.MultiDB Then
                        For i As Integer = 0 To dtDet.Rows.Count - 1
                            ' A null debtor code becomes an empty string, giving the condition
                            ' Debtcode = '' and the file name ".pdf".
                            Dim debtorcode As String = If(IsDBNull(dtDet.Rows(i)("Debtorcode")), String.Empty, dtDet.Rows(i)("Debtorcode").ToString)
                            strsqldoc = mstrqueryDoc
                            ' Single quotes are doubled so a code such as O'Neil is written as
                            ' O''Neil inside the SQL literal.
                            strsqldoc = strsqldoc + " and tdocmgt.Debtcode ='" & debtorcode.Replace("'", "''") & "'"
                            ' For this project code the query gets an extra CIFNo condition built
                            ' from a fresh Rnd() value, which is kept in the shared
                            ' p_strSendDocrandomnumber. The query is then encrypted with DESKey
                            ' before RunSQLQuery, and the log records the text before and after
                            ' encryption.
                            If ZENSATRO_Login_ProjectCode = "DSP" Then
                                p_strSendDocrandomnumber = CStr(Rnd())
                                strsqldoc = strsqldoc & " and tcustoms.CIFNo='" & p_strSendDocrandomnumber
                                Logger.WriteLog(LogCategory.Info, "before encrypt Send docOnly zipped  strsdFilter " & strsqldoc)
                                strsqldoc = CommonCryptoEngine.EncryptSql(strsqldoc, DESKey)
                                Logger.WriteLog(LogCategory.Info, "After encrypt Send docOnly zipped strsdFilter " & strsqldoc)
                            End If
                            ' Only the first returned row is read; any further rows for the same
                            ' debtor are ignored.
                            dtDtl = RunSQLQuery(strsqldoc, ZENSATRO_Login_ProjectCode)
                            If dtDtl IsNot Nothing Then
                                If dtDtl.Rows.Count > 0 Then
                                    ' A null File column shows a message and skips to the next
                                    ' debtor. An empty result and a Nothing table show the same
                                    ' message in the Else branches below.
                                    If IsDBNull(dtDtl.Rows(0)("File")) Then
                                        Dim dlgs As DialogResult
                                        dlgs = XtraMessageBox.Show("No DOC File")
                                        Continue For
                                    End If
                                    Dim strPdf As String = If(IsDBNull(dtDtl.Rows(0)("File")), String.Empty, dtDtl.Rows(0)("File").ToString)
                                    ' The File column must hold a Byte array. Any other type
                                    ' throws, and the outer Catch then ends the whole loop.
                                    Dim bytPdf As Byte() = DirectCast(dtDtl.Rows(0)("File"), Byte())
                                    Dim strLocation As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF")
                                    ' The PDF folder under the application base directory is
                                    ' created on first use.
                                    If Not Directory.Exists(strLocation) Then
                                        Dim dirInfo As DirectoryInfo = Directory.CreateDirectory(strLocation)
                                    End If
                                    ' The file is named after the trimmed debtor code, so " A1 "
                                    ' gives A1.pdf. Two rows with the same code write the same
                                    ' file, and the later one replaces the earlier.
                                    Dim strFilename As String = String.Format("{0}.pdf", debtorcode.Trim())
                                    Dim strsavepath As String = Path.Combine(strLocation, strFilename)

                                    File.WriteAllBytes(strsavepath, bytPdf)

                                    ' ZipFile receives the folder and the file name. A False
                                    ' result only clears WaitForm.Instance.IsSuccess; the loop
                                    ' carries on with the next debtor.
                                    If Not ZipFile(strLocation, strFilename) Then
                                        WaitForm.Instance.IsSuccess = False
                                    End If
                                Else
                                    Dim dlgs As DialogResult
                                    dlgs = XtraMessageBox.Show("No DOC File")
                                End If
                            Else
                                Dim dlgs As DialogResult
                                dlgs = XtraMessageBox.Show("No DOC File")
                            End If
                        Next
                    End If
                End If
            ElseIf tabMain.SelectedTabPageIndex = 2 Then

                Dim dtDet As New DataTable
                ' Reads back the source set by page 1 or ProcessExport. It is Nothing if no
                ' selection was ever merged or the last filter matched nothing.
                dtDet = RichEditControl1.Options.MailMerge.DataSource
                If dtDet IsNot Nothing Then
                    If dtDet.Rows.Count > 0 Then
                        If CommonCryptoEngine.ActiveProjectMode = CommonCryptoEngine.ProjectMode.MultiDB Then
                            ' Same per-debtor export as on page 1, run over the rows currently in
                            ' the merge source.
                            For i As Integer = 0 To dtDet.Rows.Count - 1
                                Dim debtorcode As String = If(IsDBNull(dtDet.Rows(i)("Debtorcode")), String.Empty, dtDet.Rows(i)("Debtorcode").ToString)
                                Dim strsqldoc As String = mstrqueryDoc
                                strsqldoc = strsqldoc + " and tdocmgt.Debtcode ='" & debtorcode.Replace("'", "''") & "'"
                                If ZENSATRO_Login_ProjectCode = "DSP" Then
                                    p_strSendDocrandomnumber = CStr(Rnd())
                                    strsqldoc = strsqldoc & " and tcustoms.CIFNo='" & p_strSendDocrandomnumber
                                    Logger.WriteLog(LogCategory.Info, "before encrypt Send docOnly zipped  strsdFilter " & strsqldoc)
                                    strsqldoc = CommonCryptoEngine.EncryptSql(strsqldoc, DESKey)
                                    Logger.WriteLog(LogCategory.Info, "After encrypt Send docOnly zipped strsdFilter " & strsqldoc)
                                End If
                                Dim dtDtl As DataTable = RunSQLQuery(strsqldoc, ZENSATRO_Login_ProjectCode)
                                If dtDtl IsNot Nothing Then
                                    If dtDtl.Rows.Count > 0 Then
                                        If IsDBNull(dtDtl.Rows(0)("File")) Then
                                            Dim dlgs As DialogResult
                                            dlgs = XtraMessageBox.Show("No DOC File")
                                            Continue For
                                        End If
                                        Dim strPdf As String = If(IsDBNull(dtDtl.Rows(0)("File")), String.Empty, dtDtl.Rows(0)("File").ToString)
                                        Dim bytPdf As Byte() = DirectCast(dtDtl.Rows(0)("File"), Byte())
                                        Dim strLocation As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDF")
                                        If Not Directory.Exists(strLocation) Then
                                            Dim dirInfo As DirectoryInfo = Directory.CreateDirectory(strLocation)
                                        End If
                                        Dim strFilename As String = String.Format("{0}.pdf", debtorcode.Trim())
                                        Dim strsavepath As String = Path.Combine(strLocation, strFilename)

                                        File.WriteAllBytes(strsavepath, bytPdf)

                                        If Not ZipFile(strLocation, strFilename) Then
                                            WaitForm.Instance.IsSuccess = False
                                        End If
                                    Else
                                        Dim dlgs As DialogResult
                                        dlgs = XtraMessageBox.Show("No DOC File")
                                    End If
                                Else
                                    XtraMessageBox.Show("No DOC File")
                                End If
                            Next
                        End If
                        ' The merge runs whether or not MultiDB mode applies, and only after all
                        ' exports have finished.
                        Dim options As MailMergeOptions
                        options = RichEditControl1.Document.CreateMailMergeOptions()
                        options.FirstRecordIndex = 0
                        ' LastRecordIndex is given the row count, for example 3 for three selected
                        ' rows, with FirstRecordIndex fixed at 0.
                        options.LastRecordIndex = dtDet.Rows.Count
                        ' NewSection puts each record's merged copy in its own section of the
                        ' target document.
                        options.MergeMode = MergeMode.NewSection
                        RichEditControl1.Document.MailMerge(options, RichEditControl3.Document)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception ends the handler and is reported through ShowError with this form as
            ' owner. Debtors not yet reached are not processed.
            ShowError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the checkbox's CheckState enum value (Unchecked 0, Checked 1, Indeterminate 2) into
    ''' IsSelected for view row handles 0 to RowCount - 1.
    ''' </summary>
    Private Sub chkselectall_CheckStateChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckStateChanged
        If grvwdata.RowCount > 0 Then
            For iRow As Integer = 0 To grvwdata.RowCount - 1
                grvwdata.SetRowCellValue(iRow, "IsSelected", chkselectall.CheckState)
            Next
        End If
    End Sub

    Private Sub nchkEntireDate_CheckedChanged(sender As Object, e As EventArgs) Handles nchkEntireDate.CheckedChanged
        ' Ticking the entire-date option disables the date range panel, and unticking it enables
        ' the panel again.
        pnlDate.Enabled = Not nchkEntireDate.Checked
    End Sub

    ''' <summary>
    ''' Runs after Validating. Both panels are hidden first, then the letter name picks the date
    ''' label and at most one panel. An unlisted name leaves the label unchanged and both panels
    ''' hidden.
    ''' </summary>
    Private Sub CboLetterName_Validated(sender As Object, e As EventArgs) Handles CboLetterName.Validated
        pnlRiskprofile.Visible = False
        pnlAddressModify.Visible = False
        Dim strtext As String = CboLetterName.Text.Trim
        If strtext = "SPK Letter" OrElse strtext = "SPK Prolong Letter" OrElse strtext = "SKD Regular Letter" Then
            lblDate.Text = "SPK Date"
        ElseIf strtext = "Demand Letter" OrElse strtext = "Legal Action Letter" OrElse strtext = "Regular Letter" OrElse strtext = "Last Warning Letter" Then
            lblDate.Text = "Letter Date"
            If CboLetterName.Text.Trim = "Demand Letter" Then
                pnlAddressModify.Visible = True
            End If
        ElseIf strtext = "Collection Last Warning Letter" Then
            lblDate.Text = "Call Date"
            pnlRiskprofile.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the sub-letter choices for the chosen letter. The query is mstrSQlquerylettername
    ''' plus a condition on the upper-cased, quote-escaped combo text.
    ''' </summary>
    Private Sub CboLetterName_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles CboLetterName.Validating
        Try
            Dim strSQLQuery As String = ""
            Dim dtRec = New DataTable

            ' Cleared first so that entries from a previous letter do not remain when the query
            ' returns nothing or throws.
            cbosublettername.Properties.Items.Clear()

            strSQLQuery = ""
            strSQLQuery += mstrSQlquerylettername
            strSQLQuery = strSQLQuery & " where lettername.Lettername = '" & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'"

            If ZENSATRO_Login_ProjectCode = "DSP" Then
                p_strSendDocrandomnumber = CStr(Rnd())
                strSQLQuery = strSQLQuery & " and tcustoms.CIFNo='" & p_strSendDocrandomnumber
                Logger.WriteLog(LogCategory.Info, "before encrypt Send docOnly zipped  strsdFilter " & strSQLQuery)
                strSQLQuery = CommonCryptoEngine.EncryptSql(strSQLQuery, DESKey)
                Logger.WriteLog(LogCategory.Info, "After encrypt Send docOnly zipped strsdFilter " & strSQLQuery)
            End If
            dtRec = RunSQLQuery(strSQLQuery, ZENSATRO_Login_ProjectCode)
            ' With no rows, the sub-letter text copies the letter name and the description is left
            ' as it was. Otherwise the description comes from the first row, every row's
            ' SubLetterName is added, and the first one is selected.
            If dtRec.Rows.Count = 0 Then
                cbosublettername.Text = CboLetterName.Text
            Else
                cTxtLetterDesc.Text = dtRec.Rows(0)("lettername").ToString.Trim
                cbosublettername.Properties.Items.AddRange((From row As DataRow In dtRec.Rows Select row("SubLetterName")).ToArray())
                cbosublettername.SelectedIndex = 0
            End If

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the grid rows whose chosen column equals a line of a user-picked text file. Without
    ''' a filter choice it shows MSG0026 and stops.
    ''' </summary>
    Private Sub btnImportFile_Click(sender As Object, e As EventArgs) Handles btnImportFile.Click
        Try
            If cboFilter.Text.Trim = "" Then
                Dim Dlg As DialogResult = XtraMessageBox.Show(Message.MSG0026, Me.Text)
                Exit Sub
            End If

            Dim strfields As String = String.Empty
            ' Only these four captions map to a grid column; any other text leaves strfields
            ' empty.
            Select Case cboFilter.Text
                Case "Name"
                    strfields = "name"
                Case "Debtor Code"
                    strfields = "Debtorcode"
                Case "Account No"
                    strfields = "AccountNo"
                Case "Letter No"
                    strfields = "RefNo"
            End Select

            If OfdSelectMassFaxImportFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                strSelectedImportFile = OfdSelectMassFaxImportFile.FileName

                If OfdSelectMassFaxImportFile.FileName = "" Then
                    Exit Sub
                End If

                strSafeFileName = OfdSelectMassFaxImportFile.SafeFileName
                Dim IndexA As Integer = 0
                Dim strData As String = ""
                If File.Exists(strSelectedImportFile) Then
                    objReader = File.OpenText(strSelectedImportFile)
                    ' Reads until ReadLine returns Nothing. Each trimmed, non-blank line is passed
                    ' to LocateByValue, which gives a negative handle when no row matches. For a
                    ' line that matches several rows, only the first match is ticked.
                    Do
                        sLine = objReader.ReadLine()
                        If sLine Is Nothing Then
                            Exit Do
                        End If
                        strData = sLine.Trim

                        If strData.Trim <> "" Then
                            IndexA = grvwdata.LocateByValue(strfields, strData)
                            If IndexA >= 0 Then
                                ' Selected rows get Decimal 1 in IsSelected.
                                grvwdata.SetRowCellValue(IndexA, "IsSelected", 1D)
                            End If
                        End If
                    Loop Until sLine Is Nothing
                    objReader.Close()
                End If
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#Region "Only Send Bounce Email"

    ''' <summary>
    ''' The bounce-email panel is enabled only while this box is ticked.
    ''' </summary>
    Private Sub chkonlyBounceEmail_CheckedChanged(sender As Object, e As EventArgs) Handles chkonlyBounceEmail.CheckedChanged
        pnlBounceEmail.Enabled = chkonlyBounceEmail.Checked
    End Sub

#End Region


    ''' <summary>
    ''' Printing runs the whole merge-and-show sequence in ProcessExport.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ProcessExport()
    End Sub

    ''' <summary>
    ''' Rebuilds the merge source from the selected rows as page 1 does, but without exporting
    ''' documents, and merges into RichEditControl3. When no row matches, the source stays Nothing
    ''' and no merge runs.
    ''' </summary>
    Private Sub ProcessExport()
        RichEditControl1.Options.MailMerge.DataSource = Nothing
        Dim rows As DataRow()
        Dim dtDet As New DataTable
        dtDet = grconData.DataSource
        rows = dtDet.Select(SelectedData)
        If rows.Count > 0 Then
            dtDet = rows.CopyToDataTable()
            RichEditControl1.Options.MailMerge.DataSource = dtDet
            RichEditControl1.Options.MailMerge.ViewMergedData = True
            dataNavigator.DataSource = dtDet

        End If
        dtDet = RichEditControl1.Options.MailMerge.DataSource
        If dtDet IsNot Nothing Then
            If dtDet.Rows.Count > 0 Then
                Dim options As MailMergeOptions
                options = RichEditControl1.Document.CreateMailMergeOptions()
                options.FirstRecordIndex = 0
                options.LastRecordIndex = dtDet.Rows.Count
                options.MergeMode = MergeMode.NewSection

                RichEditControl1.Document.MailMerge(options, RichEditControl3.Document)
            End If
        End If
        ' If the tab was on another page, this raises SelectedPageChanged. For a non-empty grid
        ' that runs the page-2 branch, which in MultiDB mode exports the documents and merges
        ' again.
        tabMain.SelectedTabPageIndex = 2

        ' Brings up the file ribbon page so the merged result can be saved or printed from there.
        RibbonControl1.SelectedPage = FileRibbonPage1

    End Sub


    ''' <summary>
    ''' Wired to ribbon clicks but has an empty body, so a click does nothing here.
    ''' </summary>
    Private Sub RibbonControl1_Click(sender As Object, e As EventArgs) Handles RibbonControl1.Click

    End Sub


End Class
