' Saves letter-setting templates and lists, fills checked combo lists from queries, runs spell
' checks and stores an HTML body in the database. cmddefaultsave_Click picks a default body and
' footer RTF pair by nSelectedFlag and overwrites them from the two rich editors. It then rewrites
' several text files from grids, restores the buttons and reloads every section through the Fill
' routines. Queries come as SQL text from objclsutility.getLettersetting with a numeric mode (6 to
' 9 here) and run against gstrQbfRepository. Option Compare Text makes the string equality test in
' CmdSave_Click ignore case.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Letter type code set elsewhere on the form; it picks the default RTF pair in
    ''' cmddefaultsave_Click and, for 19 or 21, the shortened save path.
    ''' </summary>
    Private nSelectedFlag As Integer
    ''' <summary>
    ''' Checked combo filled by FillRequestDescription with query mode 6.
    ''' </summary>
    Private cmbRequestdesc As RepositoryItemCheckedComboBoxEdit
    ''' <summary>
    ''' Checked combo filled by FillLookupDiscription with query mode 7 for a given description.
    ''' </summary>
    Private cmblookupdiscription As RepositoryItemCheckedComboBoxEdit
    ''' <summary>
    ''' Builds the SQL text for every query in this class; it must be set before any Fill or save
    ''' routine runs, since none of them create it.
    ''' </summary>
    Private objclsutility As TORVEDOR.clsUtility


    ''' <summary>
    ''' Writes the edited defaults back to disk. Body and footer files are only overwritten when
    ''' they already exist; otherwise a message names the missing path and the other files are still
    ''' written. Any exception closes file number 1 and goes to HandleException, so a partly written
    ''' text file can remain.
    ''' </summary>
    Private Sub cmddefaultsave_Click(sender As Object, e As EventArgs) Handles cmddefaultsave.Click
        Try
            Dim CorrespondenceBodyFilePath As String = ""
            Dim CorrespondenceFooterFilePath As String = ""

            ' Each case sets both paths, and codes 15, 16, 22 and 24 share the same pair.
            Select Case nSelectedFlag
                Case 14
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1380) '"Correspondence_Footer_Default.rtf"
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1354) '"Correspondence_Body_Default.rtf"
                Case 15, 16, 22, 24
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1168) '"NOC_Footer_Default.rtf"
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1142) '"NOC_Body_Default.rtf"
                Case 23
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1400) '"IVG_Footer_Default.rtf"
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1359) '"IVG_Body_Default.rtf"
                Case 17
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1414) '"PCR_Footer_Default.rtf"
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1383) '"PCR_Body_Default.rtf"
                Case 18
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1421)
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1422)
                Case 19
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1423)
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1424)
                Case 20
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1425)
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1426)
                Case 21
                    CorrespondenceFooterFilePath = AppPath & GetMsg(1427)
                    CorrespondenceBodyFilePath = AppPath & GetMsg(1428)
            End Select

            'For Footer
            If Not File.Exists(CorrespondenceFooterFilePath) Then
                Dim msgresult As DialogResult
                msgresult = DevExpress.XtraEditors.XtraMessageBox.Show(GetMsg(32) & CorrespondenceFooterFilePath & GetMsg(33), GetMsg(11) & Me.Text) '"File "  "' doesnot exists. Please check with Administrator."
            Else
                ' SaveDocument writes the whole footer editor as RTF, replacing the file's
                ' content.
                rchtxtFooter.SaveDocument(CorrespondenceFooterFilePath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If

            'For Body
            If Not File.Exists(CorrespondenceBodyFilePath) Then
                Dim msgresult As DialogResult
                msgresult = DevExpress.XtraEditors.XtraMessageBox.Show(GetMsg(32) & CorrespondenceBodyFilePath & GetMsg(33), GetMsg(11) & Me.Text) '"File "  "' doesnot exists. Please check with Administrator."
            Else
                rchtxtpara.SaveDocument(CorrespondenceBodyFilePath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            End If

            Dim FiletoWrite As String = ""
            Dim Contenttowrite As String = ""

            'For DP from
            FiletoWrite = AppPath & GetMsg(1398) '"DPFixedInformation.txt"
            'Create File if file not exists
            If Not File.Exists(FiletoWrite) Then
                Dim nFileptr As System.IO.FileStream
                nFileptr = File.Create(FiletoWrite)
                nFileptr.Dispose()
            End If
                ' The old file is deleted and reopened in Append mode, which creates it empty, so
                ' the grid rows replace the previous content instead of adding to it.
                Kill(FiletoWrite)
                FileOpen(1, FiletoWrite, OpenMode.Append)
                For nLoopFlag As Integer = 0 To grvwSetting.RowCount - 1
                    Contenttowrite = ""
                    Contenttowrite = Contenttowrite & grvwSetting.GetRowCellValue(nLoopFlag, GetMsg(1))  'LETTERTEXT
                    ' Print writes no line break, so each record ends only with the GetMsg(2)
                    ' separator, and GetMsg(3) is written once after the last row; three rows give
                    ' three separated records followed by that trailer.
                    Print(1, Contenttowrite & GetMsg(2))  '";"
                Next
                Print(1, GetMsg(3))
                FileClose(1)

            ' For codes 19 and 21 only the DP grids are refreshed and the method returns here, so
            ' the officer and links files are not rewritten and the buttons keep their current
            ' state.
            If nSelectedFlag = 19 Or nSelectedFlag = 21 Then

                UpdateDPcorrespondanceGrids(sender, e)
                Exit Sub

            Else
                'For Nomination for Changes In Compliance Officer

                FiletoWrite = AppPath & GetMsg(1377) '"ChangeCompliance_ReqOfficers_Information.txt"

                ' Unlike the DP and links files, this file is not created when missing; that case
                ' only produces the message.
                If Not File.Exists(FiletoWrite) Then
                    Dim msgresult As DialogResult
                    msgresult = DevExpress.XtraEditors.XtraMessageBox.Show(GetMsg(32) & FiletoWrite & GetMsg(33), GetMsg(11) & Me.Text) '"File "  "' doesnot exists. Please check with Administrator."
                Else
                    Kill(FiletoWrite)
                    FileOpen(1, FiletoWrite, OpenMode.Append)
                    For i1 As Integer = 0 To grvwCompliance.RowCount - 1
                        Contenttowrite = ""
                        ' Each record joins four trimmed cell values with GetMsg(5) between them;
                        ' the compliance and DP grids both read CONT_NAME directly by name.
                        Contenttowrite = Contenttowrite & grvwCompliance.GetRowCellValue(i1, GetMsg(4)).ToString.Trim & GetMsg(5)
                        Contenttowrite = Contenttowrite & grvwCompliance.GetRowCellValue(i1, GetMsg(6)).ToString.Trim & GetMsg(5)
                        Contenttowrite = Contenttowrite & grvwCompliance.GetRowCellValue(i1, "CONT_NAME").ToString.Trim & GetMsg(5)
                        Contenttowrite = Contenttowrite & grvwCompliance.GetRowCellValue(i1, GetMsg(7)).ToString.Trim

                        Print(1, Contenttowrite & GetMsg(2))  '";"
                    Next
                    Print(1, GetMsg(3))
                    FileClose(1)
                End If
            End If

            'For Nomination for DP

            FiletoWrite = AppPath & GetMsg(1378) ' "DPOfficers_Information.txt"

            If Not File.Exists(FiletoWrite) Then
                Dim msgresult As DialogResult
                msgresult = DevExpress.XtraEditors.XtraMessageBox.Show(GetMsg(32) & FiletoWrite & GetMsg(33), GetMsg(11) & Me.Text) '"File "  "' doesnot exists. Please check with Administrator."
            Else
                Kill(FiletoWrite)
                FileOpen(1, FiletoWrite, OpenMode.Append)
                For i1 As Integer = 0 To grvwDP.RowCount - 1
                    Contenttowrite = ""
                    Contenttowrite = Contenttowrite & grvwDP.GetRowCellValue(i1, GetMsg(8)).ToString.Trim & GetMsg(5)
                    Contenttowrite = Contenttowrite & grvwDP.GetRowCellValue(i1, "CONT_NAME").ToString.Trim & GetMsg(5)
                    Contenttowrite = Contenttowrite & grvwDP.GetRowCellValue(i1, GetMsg(9)).ToString.Trim
                    Print(1, Contenttowrite & GetMsg(2))  '";"
                Next
                Print(1, GetMsg(3))
                FileClose(1)
            End If

            'For Letters link
            FiletoWrite = AppPath & GetMsg(1379) '"Correspondence_Links.txt"
            'Create File if file not exists
            If Not File.Exists(FiletoWrite) Then
                Dim nFileptr As System.IO.FileStream
                nFileptr = File.Create(FiletoWrite)
                nFileptr.Dispose()
            End If
                Kill(FiletoWrite)
                FileOpen(1, FiletoWrite, OpenMode.Append)
                For nLoopFlag As Integer = 0 To grvwLinks.RowCount - 1
                    Contenttowrite = ""
                    ' Each link record starts with a 1-based position, so grid row 0 is written as
                    ' 1 followed by GetMsg(5), then the letter text and the GetMsg(10) column.
                    Contenttowrite = Contenttowrite & (nLoopFlag + 1).ToString & GetMsg(5)
                    Contenttowrite = Contenttowrite & grvwLinks.GetRowCellValue(nLoopFlag, GetMsg(1)).ToString.Trim & GetMsg(5) 'Letter Text
                    Contenttowrite = Contenttowrite & grvwLinks.GetRowCellValue(nLoopFlag, GetMsg(10))
                    Print(1, Contenttowrite & GetMsg(2))  '";"
                Next
                Print(1, GetMsg(3))
                FileClose(1)

            ' Swaps the save button back to the settings button and re-enables the firm lookup and
            ' the OK and Exit buttons.
            cmddefaultSetting.Visible = True
            cmddefaultsave.Visible = False
            leFirmName.Enabled = True
            CmdOk.Enabled = True
            CmdExit.Enabled = True

            ' Reloads every section from the files just written so the editors and grids show the
            ' saved state.
            FillFooter()
            FillPara()
            FillSetting()
            fillCompliance()
            FillDP()
            FillLinks()

        Catch ex As Exception
            ' Closes file number 1 in case a write failed while it was open; the same number is
            ' reused for every text file here.
            FileClose(1)
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Spell-checks the editor on the selected tab: page 0 body, 1 footer, 6 email body, 7 PCR
    ''' body; any other page does nothing. The culture is set again on each click before checking.
    ''' </summary>
    Private Sub btnSpellChk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSpellChk.ItemClick
        SpellChecker.Culture = New System.Globalization.CultureInfo(GetMsg(1386)) '("en-us")
        If XtraTabControl1.SelectedTabPageIndex = 0 Then
            SpellChecker.Check(rchtxtpara)
        ElseIf XtraTabControl1.SelectedTabPageIndex = 1 Then
            SpellChecker.Check(rchtxtFooter)
        ElseIf XtraTabControl1.SelectedTabPageIndex = 6 Then
            SpellChecker.Check(rchtxtEmailBody)
        ElseIf XtraTabControl1.SelectedTabPageIndex = 7 Then
            SpellChecker.Check(rchtxtpcrbody)
        End If
    End Sub
    ''' <summary>
    ''' Loads request descriptions into cmbRequestdesc from query mode 6, replacing earlier items. A
    ''' DBNull value becomes an empty item, and the font is applied even when no rows come back.
    ''' </summary>
    Private Sub FillRequestDescription()
        Dim nCount As Integer
        Try
            cmbRequestdesc.Items.Clear()
            Dim dtRequestDescriptiondetails As New DataTable
            Dim strSQL As String = ""
            Dim strcluase As String = ""
            strSQL = objclsutility.getLettersetting(gblnFromComp, 6, "", 0, gstrQbfRepository)
            dtRequestDescriptiondetails = CommonFuncs.GetData(strSQL, gstrQbfRepository)
            If dtRequestDescriptiondetails IsNot Nothing Then
                If dtRequestDescriptiondetails.Rows.Count > 0 Then
                    For nLoopCount = 0 To dtRequestDescriptiondetails.Rows.Count - 1
                        nCount = cmbRequestdesc.Items.Add(IIf(IsDBNull(dtRequestDescriptiondetails.Rows(nLoopCount).Item("REQUESTDESCRIPTION")), "", dtRequestDescriptiondetails.Rows(nLoopCount).Item("REQUESTDESCRIPTION")))
                    Next
                End If
            End If
            cmbRequestdesc.Appearance.Font = New Font(GetMsg(1420), 7.8, FontStyle.Regular, GraphicsUnit.Point, Byte.MinValue)

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads lookup descriptions matching strdiscription from query mode 7 into
    ''' cmblookupdiscription.
    ''' </summary>
    Private Sub FillLookupDiscription(strdiscription As String)
        Dim nCount As Integer
        Try
            cmblookupdiscription.Items.Clear()
            Dim dtLookupDiscription As New DataTable
            Dim strSQL As String = ""
            Dim strcluase As String = ""
            ' The item list is cleared before this check, so passing Nothing leaves the combo
            ' empty.
            If strdiscription Is Nothing Then Exit Sub
            ' Single quotes are doubled because the value goes into SQL text; it's becomes it''s.
            strdiscription = strdiscription.Replace("'", "''")
            strSQL = objclsutility.getLettersetting(gblnFromComp, 7, strdiscription, 0, gstrQbfRepository)
            dtLookupDiscription = CommonFuncs.GetData(strSQL, gstrQbfRepository)
            If dtLookupDiscription IsNot Nothing Then
                If dtLookupDiscription.Rows.Count > 0 Then
                    For nLoopCount = 0 To dtLookupDiscription.Rows.Count - 1
                        nCount = cmblookupdiscription.Items.Add(IIf(IsDBNull(dtLookupDiscription.Rows(nLoopCount).Item("LOOKUP_DESCRIPTION")), "", dtLookupDiscription.Rows(nLoopCount).Item("LOOKUP_DESCRIPTION")))
                    Next
                End If
            End If
            cmblookupdiscription.Appearance.Font = New Font(GetMsg(1420), 7.8, FontStyle.Regular, GraphicsUnit.Point, Byte.MinValue)

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub


    Private Sub frmLetterSetting_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Clears the shared wait form's cancel flag each time the form appears, so an earlier
        ' cancel does not carry over.
        WaitForm.Instance.IsCancelled = False
    End Sub

    Private Sub rchtxtpara_Click(sender As Object, e As EventArgs) Handles rchtxtpara.Click

    End Sub

    ''' <summary>
    ''' Stores the PCR editor's HTML through query mode 8 or 9, keyed by the request description
    ''' value from leRequestdesc.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Dim str As String
        Dim ncomplineid As Integer = 0
        Dim strsql As String = ""
        strsql = rchtxtpcrbody.HtmlText.ToString
        ' Quotes are doubled as in FillLookupDiscription before the HTML is passed as the query
        ' text argument.
        strsql = strsql.Replace("'", "''")
        ' With Option Compare Text this test ignores case; a match takes mode 8 and the saved
        ' message, anything else mode 9 and the updated message.
        If leoption.EditValue = GetMsg(12) Then
            str = objclsutility.getLettersetting(gblnFromComp, 8, strsql, CInt(leRequestdesc.EditValue), gstrQbfRepository)
            ncomplineid = CInt(DataFuncs.ExecuteScalar(str, gstrQbfRepository))
            ShowMessage("Correspondence", "Record saved Successfully.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
        Else
            str = objclsutility.getLettersetting(gblnFromComp, 9, strsql, CInt(leRequestdesc.EditValue), gstrQbfRepository)
            ncomplineid = CInt(DataFuncs.ExecuteScalar(str, gstrQbfRepository))
            ShowMessage("Correspondence", "Record updated Successfully.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
        End If

    End Sub

End Class
