' Lets a user pick a client, choose a document type, preview a file from disk and enable saving
' it, with the form's layout set by user parameters and segment type. Load prepares the controls.
' msFillDocCombo fills the document-type lookup. The F2 search in the client code box fills the
' client fields. btnLoadDoc_ButtonClick checks the chosen file and shows it in the GrapgicsDc
' popup, either in docM or in imagePicDc. State such as FileNameDc, mbpicedited and blnNotclose is
' shared with other members of the class. A document type must be selected before a file can be
' loaded, and cmdSave is only enabled once a file has been accepted.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common


Partial Public Class frmUploadDocuments
    Inherits XtraForm

    ''' <summary>
    ''' On a Yes answer, this re-enables the listed frmMenu items, sets blnNotclose as Load does,
    ''' records an Exit action against mnuUploadDocuments and then closes the form. On a No answer
    ''' nothing changes.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show(clsMessages.commonMessage(1800114), clsMessages.commonMessage(1127371) & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            blnNotclose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuldglobalmodification.Enabled = True
                .mnuUploadDocuments.Enabled = True
                .mnuModifyUploadDocuments.Enabled = True
            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuUploadDocuments)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The form receives these keys before its controls do because Load sets KeyPreview to True.
    ''' Escape offers to reset the entry fields, and X runs the same confirm-and-exit path as
    ''' cmdExit without checking for any modifier key.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim mobjkey
            mobjkey = Keys.ControlKey
            Dim iAns As String
            If e.KeyCode = Keys.Escape Then
                ' Select Case 1 always takes Case 1, so it only acts as a wrapper for the block.
                Select Case 1
                    Case 1
                        iAns = XtraMessageBox.Show(clsMessages.commonMessage(1814868), clsMessages.commonMessage(4621632), MessageBoxButtons.YesNo)
                        Select Case iAns
                            Case vbYes
                                ' A Yes answer clears the client, the document type, the file
                                ' path, the preview, the grid and the transaction number. It also
                                ' hides the POA/PAN lookup and its label, and re-enables
                                ' cmdRefresh.
                                ctxtClientCode.Text = ""
                                ctxtClientName.Text = ""
                                leDocId.EditValue = Nothing
                                btnLoadDoc.Text = ""
                                pcDocument.Text = ""
                                leActype.EditValue = Nothing
                                cmdImageEdit.Enabled = False
                                grConClientList.DataSource = Nothing
                                pcDocument.EditValue = Nothing
                                cboHolderNo.Text = ""
                                lePoaPanNumber.EditValue = Nothing
                                lePoaPanNumber.Visible = False
                                lblPoaPanNumber.Visible = False
                                cmdRefresh.Enabled = True
                                ctxtTranNumber.Text = ""
                            Case vbNo
                                Exit Sub

                        End Select
                End Select
            ElseIf e.KeyCode = Keys.X Then
                cmdExit.PerformClick()
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors are passed to ApplicationException with Nothing instead of the form.
            ApplicationException(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Load runs before any user input. It places the form at the top-left, sets up the popup
    ''' preview container and applies visibility rules that depend on gaUserParameters(16) and
    ''' Gs_Segment_Type_CMR.
    ''' </summary>
    Private Sub frmUploadDocuments_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Me.Top = 0
            Me.Left = 0
            blnNotclose = True
            Me.KeyPreview = True

            Call LD_DisableCloseButton(Me.Handle)

            WaitForm.Instance(clsMessages.commonMessage(1213146), Nothing) = False
            pcDocument.Properties.PopupControl = GrapgicsDc

            ' Directory.CreateDirectory also creates any missing parent folders. The DirectoryInfo
            ' it returns is not used.
            If Directory.Exists(gcsPathModfyDoc & clsMessages.commonMessage(6448723)) = True Then
            Else
                Dim di As IO.DirectoryInfo = IO.Directory.CreateDirectory(gcsPathModfyDoc & clsMessages.commonMessage(6448723))
            End If

            ' Because of Option Compare Text, this string test and the Select Case below ignore
            ' case.
            If gaUserParameters(16) = clsMessages.commonMessage(1379820) Then
                grVwClientList.Columns(1).Caption = clsMessages.commonMessage(1988226)
            End If

            ' CKYC starts checked, so msFillDocCombo and btnLoadDoc take their checked branches
            ' until the user clears the box.
            chkCKYCDocument.CheckState = CheckState.Checked
            If Gs_Segment_Type_CMR = clsMessages.commonMessage(5959236) Then grVwClientList.Columns(clsMessages.commonMessage(6448022)).Visible = False
            cboHolderNo.Text = clsMessages.commonMessage(6448424)

            Select Case gaUserParameters(16)
                ' chkEkycDoc is shown only for the listed parameter values, and the segment check
                ' below can hide it again.
                Case clsMessages.commonMessage(85573), clsMessages.commonMessage(2553342), clsMessages.commonMessage(2642235), clsMessages.commonMessage(1379802), clsMessages.commonMessage(1383428), clsMessages.commonMessage(1400088), clsMessages.commonMessage(970840), clsMessages.commonMessage(4899924) : chkEkycDoc.Visible = True
                Case Else : chkEkycDoc.Visible = False
            End Select

            ' For this segment value the form switches to filter mode. The date range defaults to
            ' today, client code entry is disabled and focus goes to the from-date.
            If Gs_Segment_Type_CMR = clsMessages.commonMessage(5959389) Then
                LabelControl5.Visible = False
                cmdImageEdit.Visible = False
                grVwClientList.Columns(clsMessages.commonMessage(1444012)).Visible = False
                grVwClientList.Columns(clsMessages.commonMessage(1400834)).Visible = False
                chkEkycDoc.Visible = False
                pnlModifyFilter.Visible = True
                ' Today is formatted into a string, which is then converted back when it is
                ' assigned to the DateTime property.
                ddpfromdt.DateTime = Format(Today, clsMessages.commonMessage(1238486))
                ddptodt.DateTime = Format(Today, clsMessages.commonMessage(1238486))
                ctxtClientCode.Enabled = False
                pnlModifyFilter.Visible = True
                ddpfromdt.Focus()

            End If
            ' Image editing and saving stay off until btnLoadDoc accepts a file.
            cmdImageEdit.Enabled = False
            cmdSave.Enabled = False

        Catch ex As Exception
            ApplicationException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The lookup's data source is cleared first, so a failed query leaves the lookup empty rather
    ''' than stale. The query uses mode 2 of getuploaddocument, with a flag chosen by the CKYC
    ''' checkbox and the docmasterid filter.
    ''' </summary>
    Private Sub msFillDocCombo(docmasterid As String)
        Dim mpsql As String = ""
        Dim Decryptsql As String = ""
        leDocId.Properties.DataSource = Nothing

        Try
            mpsql = clsSqlStatements.getuploaddocument(gServiceAuthClient, 2, "", "", "", IIf(chkCKYCDocument.CheckState = CheckState.Checked, clsMessages.commonMessage(2193), clsMessages.commonMessage(2134)), docmasterid, "", "", "", "", gc_IsEncryptionApplicable)

            With leDocId.Properties
                ' The result comes back as a table and its DefaultView is bound. Decryptsql and
                ' the encryption flag go to the same helper.
                .DataSource = PreparingCLDataSourceWithEncryption(mpsql, gCryptoAuthClient, Gc_Segment_Type_CMR, gaFormKeys(0), Decryptsql, gc_IsEncryptionApplicable).DefaultView
                .ShowPopupShadow = False

                ' Columns are added only when none exist, so repeated calls don't duplicate them.
                If .Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo(clsMessages.commonMessage(6449202), 10, clsMessages.commonMessage(1458087)))
                    .Columns.Add(New LookUpColumnInfo(clsMessages.commonMessage(3703265), 30, clsMessages.commonMessage(1718761)))
                End If
                .DisplayMember = clsMessages.commonMessage(3703265)
                .ValueMember = clsMessages.commonMessage(6449202)
            End With

        Catch ex As Exception
            ApplicationException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens a search built from mode 1 of getuploaddocument, filtered by segment and the
    ''' selected account type. Space is swallowed so the code box never receives a space.
    ''' </summary>
    Private Sub ctxtClientCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtClientCode.KeyDown

        Dim mf1 As frmCommonSearch = Nothing

        Try


            If e.KeyCode = Keys.F2 Then
                Select Case 1
                    Case 1
                        Dim SFm1 As New frmCommonSearch
                        mf1 = SFm1
                        Dim mpsql As String = ""
                        Dim SDelim() As String


                        mpsql = clsSqlStatements.getuploaddocument(gServiceAuthClient, 1, gSegmentId, leActype.EditValue, 1, "", GetConfigValue(clsMessages.commonMessage(1092762), clsMessages.commonMessage(1092823)), "", "", "", "", gc_IsEncryptionApplicable)

                        ' When the encryption flag matches, the SQL is decrypted and only the text
                        ' before the first delimiter is kept as the query.
                        If gc_IsEncryptionApplicable = clsMessages.commonMessage(38015) Then
                            mpsql = CommonCryptoEngine.DecryptSql(mpsql, clsMessages.commonMessage(69177))
                            SDelim = Split(mpsql, clsMessages.commonMessage(38018))
                            mpsql = SDelim(0)
                        End If

                        With SFm1
                            pcSearchRetString = ""
                            .pcSearchFormCap = clsMessages.commonMessage(1994760)
                            .StartPosition = FormStartPosition.CenterParent
                            .SearchFiledsList = clsMessages.commonMessage(6448760)
                            .SearchSQL = mpsql
                            Dim lcsearch As String = .ctxtSreachText.Text.ToUpper
                            .OrderBy = clsMessages.commonMessage(6335147)
                            .ShowDialog()
                            ' An empty ResultList means no row was picked, so the client fields
                            ' stay as they were. The Finally block still disposes the search form.
                            If .ResultList.Trim = "" Then
                                Exit Sub
                            End If
                        End With

                        Dim sdelim1() As String
                        ' The returned string is split into code and name. For example, a value of
                        ' the form code, delimiter, name puts the code in ctxtClientCode and the
                        ' name in ctxtClientName. A value with no delimiter makes sdelim1(1)
                        ' throw, and the Catch handles it.
                        sdelim1 = Split(SFm1.pcSearchRetString, clsMessages.commonMessage(5304))
                        ctxtClientCode.Text = sdelim1(0).ToString.Trim
                        ctxtClientName.Text = sdelim1(1).ToString.Trim

                End Select
            ElseIf e.KeyCode = Keys.Space Then
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            ApplicationException(ex, Me)
        Finally
            ' The search form is disposed on every path, including the early Exit Sub.
            If mf1 IsNot Nothing Then mf1.Dispose()
        End Try
    End Sub

    Private Sub btnLoadDoc_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnLoadDoc.ButtonClick
        ' A document type has to be chosen before a file can be loaded.
        If leDocId.EditValue Is Nothing Then
            leDocId.Focus()
            Exit Sub
        End If
        ' Both viewers are removed so that only the one chosen below ends up in the popup.
        GrapgicsDc.Controls.Remove(docM)
        GrapgicsDc.Controls.Remove(imagePicDc)

        mbpicedited = False

        If chkCKYCDocument.CheckState = CheckState.Checked Then
            OpenFileDialog1.FileName = clsMessages.commonMessage(1596445)
            OpenFileDialog1.Filter = clsMessages.commonMessage(4884019)
            If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                btnLoadDoc.Text = OpenFileDialog1.FileName

                If UCase(leDocId.Text.Trim) = clsMessages.commonMessage(6449215) Then
                    ' For this document type, files under 20000 or over 100000 bytes are refused,
                    ' so a 150000-byte file is rejected.
                    If FileLen(OpenFileDialog1.FileName) < 20000 Or FileLen(OpenFileDialog1.FileName) > 100000 Then
                        XtraMessageBox.Show(clsMessages.commonMessage(6449236), Me.Text)
                        Exit Sub
                    End If
                Else
                    ' Otherwise files over 350000 bytes are refused, unless the document id is 28
                    ' or 29 or the user parameter matches one of two values. For example, a
                    ' 400000-byte file with id 5 is rejected. The trimmed id string is compared
                    ' numerically here.
                    If ((FileLen(OpenFileDialog1.FileName) > 350000) And (leDocId.EditValue.ToString.Trim <> 28 And leDocId.EditValue.ToString.Trim <> 29)) And ((gaUserParameters(16) <> clsMessages.commonMessage(2675965)) And (gaUserParameters(16) <> clsMessages.commonMessage(1379811))) Then
                        XtraMessageBox.Show(clsMessages.commonMessage(6449331), Me.Text)
                        Exit Sub
                    End If
                End If
                FileNameDc = OpenFileDialog1.SafeFileName
                ' A case-insensitive match of the marker anywhere after the first character routes
                ' the file to docM. Any other file is loaded as an image.
                If UCase(OpenFileDialog1.FileName).IndexOf(clsMessages.commonMessage(1902331)) > 0 Then
                    docM.Dock = DockStyle.Fill
                    GrapgicsDc.Controls.Add(docM)
                    docM.LoadDocument(OpenFileDialog1.FileName)
                Else
                    imagePicDc.Dock = DockStyle.Fill
                    Dim prevImage As Image = imagePicDc.Image
                    ' The old image is disposed only after the new one has been assigned, so the
                    ' PictureBox never shows a disposed image. Image.FromFile keeps the file open
                    ' while the image is in use.
                    imagePicDc.Image = Image.FromFile(OpenFileDialog1.FileName)
                    If prevImage IsNot Nothing Then prevImage.Dispose()
                    GrapgicsDc.Controls.Add(imagePicDc)

                End If

                cmdSave.Enabled = True

            End If
        Else
            ' When CKYC is cleared, any document id other than 100 takes a document file. Only a
            ' name that matches the marker gets a preview, but saving is enabled either way.
            If leDocId.EditValue.ToString.Trim <> 100 Then
                OpenFileDialog1.FileName = clsMessages.commonMessage(6449406)
                OpenFileDialog1.Filter = clsMessages.commonMessage(6449417)

                If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    btnLoadDoc.Text = OpenFileDialog1.FileName
                    FileNameDc = OpenFileDialog1.SafeFileName
                    If UCase(OpenFileDialog1.FileName).IndexOf(clsMessages.commonMessage(1902331)) > 0 Then
                        docM.Dock = DockStyle.Fill
                        GrapgicsDc.Controls.Add(docM)
                        docM.LoadDocument(OpenFileDialog1.FileName)
                    End If
                    cmdSave.Enabled = True

                End If
            Else
                OpenFileDialog1.FileName = clsMessages.commonMessage(5403)
                OpenFileDialog1.Filter = clsMessages.commonMessage(3438427)


                If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    btnLoadDoc.Text = OpenFileDialog1.FileName

                    ' For id 100, an out-of-range size only shows the message, and loading
                    ' continues.
                    If (FileLen(OpenFileDialog1.FileName) < 20000 Or FileLen(OpenFileDialog1.FileName) > 100000) Then
                        Dim i As DialogResult = XtraMessageBox.Show(clsMessages.commonMessage(6449236), Me.Text)
                    End If
                    FileNameDc = OpenFileDialog1.SafeFileName
                    imagePicDc.Dock = DockStyle.Fill

                    Dim prevImage As Image = imagePicDc.Image
                    imagePicDc.Image = Image.FromFile(OpenFileDialog1.FileName)
                    If prevImage IsNot Nothing Then prevImage.Dispose()
                    GrapgicsDc.Controls.Add(imagePicDc)
                    cmdSave.Enabled = True

                End If
            End If

        End If
    End Sub

End Class
