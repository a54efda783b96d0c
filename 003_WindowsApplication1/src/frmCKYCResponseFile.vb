' Imports a CKYC acknowledgement response file through a stored procedure, shows the parsed
' results in grids, writes a delimited file from them on Save, and sends transmit requests. Import
' comes first: after a success code it keeps the file name in lstrCKYCfilePath and calls
' ShowValidateConsentData and then ShowValidateACknowlodgeData, which fetch result files through
' getCKYCResponseFile modes 1, 2 and 3. Save and Transmit read the grids and lstrCKYCfilePath, so
' before a successful import they send an empty name. Every procedure reply is a two-character
' status code followed by the message text that is shown.
Option Compare Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports System.IO
Imports TORVEDOR
Imports System.Data.OleDb
Imports CCMClientLevel.clientlevel
Imports CCMService.Entity
Imports CCMService.Common
Public Class frmCKYCResponseFile
    Dim objcomm As LDcommonFunctions = New LDcommonFunctions()
    Dim objLDToolBar As LDToolBar = New LDToolBar()
    Dim blnToolbar As Boolean
    Dim objcommonbrowse As FrmCommonBrowse = New FrmCommonBrowse
    Dim lblnClosingQuery As Boolean
    ''' <summary>
    ''' Backing store for the StaticstrCKYCfilePath property; Import puts the full path picked in
    ''' the file dialog here.
    ''' </summary>
    Dim lstrZipFilePaths As String
    ''' <summary>
    ''' Backing store for the StaticstrPANfilePath property; Import builds it from the export path,
    ''' StaticCKYCQuery and the picked file name.
    ''' </summary>
    Dim lstrQueryFilePath As String
    Dim lstrCKYCfilePath As String = ""
    Dim lstrConsentFilePath As String = ""
    Dim lblValidCkycData As String = ""
    ''' <summary>
    ''' Holds whichever table was parsed last: the mode 1 data from ShowValidateConsentData, then
    ''' the mode 3 data from ShowValidateACknowlodgeData. Each grid keeps the table it was bound to.
    ''' </summary>
    Dim dtConsent As DataTable
    ''' <summary>
    ''' Used only by Save; Import and Transmit declare locals of the same name that hide this field.
    ''' </summary>
    Dim larrValue As ArrayList
    Dim resFile As String = ""
    ''' <summary>
    ''' Shared by Save and the general transmit call. The first two characters are compared with
    ''' StaticSuccessParameter and the rest is shown to the user.
    ''' </summary>
    Dim strResponse As String
    Dim objclsmasterothers As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()

    Private Sub frmCKYCResponseFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim brBarItem As Object
        Try
            If e.KeyCode = Keys.X And e.Control = True Then
                btnExit.PerformClick()
            ElseIf e.KeyCode = Keys.S And e.Control = True Then
                btnSave.PerformClick()
            ElseIf e.KeyCode = Keys.I And e.Control = True Then
                btnImport.PerformClick()
            ElseIf e.KeyCode = Keys.T And e.Control = True Then
                btnTransmit.PerformClick()
            ElseIf e.KeyCode = Keys.Escape Then
                ' After confirmation, Escape clears the main grid and resets the toolbar but does
                ' not close the form.
                If XtraMessageBox.Show(ApplicationConstants.CLOSING_CONFIRMATION_MESSAGE, ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    GrConCKYC.DataSource = Nothing
                    For Each brBarItem In brMainMenu.Items
                        ' brBarItem is an untyped Object, so Tag is compared late-bound. Items
                        ' with an empty Tag are left alone; ADD and SAVE items are disabled and
                        ' every other tagged item is enabled.
                        If Not brBarItem.Tag.ToString = "" Then
                            If (brBarItem.Tag = ApplicationConstants.ADD_KEY) Then
                                brBarItem.Enabled = False
                            ElseIf (brBarItem.Tag = ApplicationConstants.SAVE_KEY) Then
                                brBarItem.Enabled = False
                            Else
                                brBarItem.Enabled = True
                            End If
                        End If
                    Next brBarItem
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    Private Sub frmCKYCResponseFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim larrBrowseCtrl As ArrayList = New ArrayList
            Me.Left = 0
            Me.Top = 0
            ' The close button is disabled, so the form is normally closed through btnExit, which
            ' also re-enables the menu item and disposes the connection.
            Call objcomm.LD_DisableCloseButton(Me.Handle)
            TabCKYCDet.SelectedTabPageIndex = 0
            Call objcomm.LD_EnableChange(Me, False)
            ' These two lines run after LD_EnableChange, so the transmit check boxes end up
            ' enabled whatever that call did to them.
            chkTransmittoCDSL.Enabled = True
            chkTransmittoNSDL.Enabled = True
            tabConsent.PageVisible = False
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the two consent grids from the mode 1 and mode 2 result files. Rows are matched on
    ''' the key pair (BOID, Client Code) and split by whether the mode 2 data has a monAcknoData
    ''' value for them.
    ''' </summary>
    Private Sub ShowValidateConsentData()
        'This Sub is used to Show Acknowledge  Data
        Dim strConsentColumnName As String
        Dim larrGrid1 As DataTable = New DataTable
        Dim larrtransmittedFiles As DataTable = New DataTable
        Dim dtGridAcknowloged As DataTable = New DataTable
        Try
            ' Enables the CONSENT toolbar item and disables the ADD item before any data is
            ' loaded.
            For Each brBarItem In brMainMenu.Items
                If brBarItem.Tag = ApplicationConstants.CONSENT Then
                    brBarItem.Enabled = True
                End If
                If brBarItem.Tag = ApplicationConstants.ADD_KEY Then
                    brBarItem.Enabled = False
                End If
            Next brBarItem

            ' All three tables share these six string columns. The clones are taken while
            ' larrGrid1 is still empty, so they start with the schema and no rows.
            Dim colFileID As DataColumn = larrGrid1.Columns.Add("FILE ID", GetType(String))
            Dim colReferenceNo As DataColumn = larrGrid1.Columns.Add("Reference No", GetType(String))
            Dim colClientCode As DataColumn = larrGrid1.Columns.Add("Client Code", GetType(String))
            Dim colBoid As DataColumn = larrGrid1.Columns.Add("BOID", GetType(String))
            Dim colConsentName As DataColumn = larrGrid1.Columns.Add("Consent Name", GetType(String))
            Dim colConsent As DataColumn = larrGrid1.Columns.Add("Consent", GetType(String))
            larrtransmittedFiles = larrGrid1.Clone
            dtGridAcknowloged = larrGrid1.Clone
            grvwCKYC.OptionsSelection.MultiSelect = True
            grvwCKYC.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            ' Mode 1 returns a file path, and LD_FindValue parses that file into a DataTable using
            ' the shared delimiters.
            lstrConsentFilePath = objclsmasterothers.getCKYCResponseFile(StaticglMasterCode, 1, Nothing)
            dtConsent = LD_FindValue(lstrConsentFilePath, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), lblValidCkycData, Nothing)
            GrConCKYC.DataSource = dtConsent
            grvwCKYC.BestFitColumns()

            ' This only warns. With zero rows the comparison loop does nothing, but the mode 2
            ' merge below still runs.
            If grvwCKYC.RowCount = 0 Then
                Dim retValue As DialogResult = XtraMessageBox.Show("Column template not found  for this report.", ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            End If

            Dim lstrKeyValueDataWithConsent As String = ""
            Dim lstrKeyValueDataWithoutConsent As String = ""
            Dim lstrKeyWithConsent As String = ""
            Dim lstrClientCode As String = ""
            Dim lstrClientReferenceNo As String = ""
            Dim lstrReferenceNo As String = ""
            ' Compares adjacent column pairs row by row, for example CKY_NAME followed by CN_NAME.
            ' If both values are equal, or both are null, the pair's columns are hidden for the
            ' whole grid, not just for that row. If they differ, a row is added to larrGrid1. If
            ' only one side is null, nothing happens.
            For i As Integer = 0 To grvwCKYC.RowCount - 1
                lstrClientCode = grvwCKYC.GetRowCellValue(i, "CLEINT_CODE").ToString().Trim()
                lstrClientReferenceNo = grvwCKYC.GetRowCellValue(i, "CLT_LOCAL_REFRENCE_NO").ToString().Trim()
                lstrReferenceNo = grvwCKYC.GetRowCellValue(i, "REFERENCE Nbr").ToString().Trim()
                ' The loop stops at Count-2 so that j+1 is still a valid column. Grid column j and
                ' table column j are taken to be the same field.
                For j As Integer = 0 To dtConsent.Columns.Count - 2
                    ' Option Compare Text makes these prefix checks case-insensitive. Because And
                    ' is used, both Substring calls always run. A field name shorter than four
                    ' characters throws here, and the Catch shows the message.
                    If (grvwCKYC.Columns(j).FieldName.Substring(0, 4).ToString().Trim() = "CKY_" And grvwCKYC.Columns(j + 1).FieldName.Substring(0, 3).ToString().Trim() = "CN_") Then
                        If grvwCKYC.Columns.Item(j).FieldName.Substring(4).ToString().Trim() = grvwCKYC.Columns.Item(j + 1).FieldName.Substring(3).ToString().Trim() Then
                            strConsentColumnName = grvwCKYC.Columns.Item(j).FieldName.ToString.Trim()
                            ' The shared suffix, upper-cased, is the consent key stored in the new
                            ' row.
                            lstrKeyWithConsent = UCase(grvwCKYC.Columns.Item(j).FieldName.Substring(4).ToString().Trim())
                            If Not IsDBNull(grvwCKYC.GetRowCellValue(i, grvwCKYC.Columns.Item(j))) And Not IsDBNull(grvwCKYC.GetRowCellValue(i, grvwCKYC.Columns.Item(j + 1))) Then
                                lstrKeyValueDataWithoutConsent = grvwCKYC.GetRowCellValue(i, dtConsent.Columns(j).ToString().Trim())
                                lstrKeyValueDataWithConsent = grvwCKYC.GetRowCellValue(i, dtConsent.Columns(j + 1).ToString().Trim())
                                If lstrKeyValueDataWithoutConsent = lstrKeyValueDataWithConsent Then
                                    grvwCKYC.Columns(j).Visible = False
                                    grvwCKYC.Columns(j + 1).Visible = False
                                Else
                                    ' Values go in by position. Client code lands in FILE ID,
                                    ' client reference in Reference No, reference number in Client
                                    ' Code, the key in BOID, the CN_ value in Consent Name and the
                                    ' CKY_ value in Consent.
                                    Dim rw As DataRow = larrGrid1.Rows.Add(lstrClientCode, lstrClientReferenceNo, lstrReferenceNo, lstrKeyWithConsent, lstrKeyValueDataWithConsent, lstrKeyValueDataWithoutConsent)
                                End If

                            ElseIf IsDBNull(grvwCKYC.GetRowCellValue(i, grvwCKYC.Columns.Item(j))) And IsDBNull(grvwCKYC.GetRowCellValue(i, grvwCKYC.Columns.Item(j + 1))) Then
                                grvwCKYC.Columns(j).Visible = False
                                grvwCKYC.Columns(j + 1).Visible = False
                            End If
                        End If
                    End If
                Next
            Next
            Dim blndtGridAcknowloged As New DataTable
            lstrConsentFilePath = ""
            ' Mode 2 is read with LD_GetFileData. That table must have BOID, Client Code and
            ' monAcknoData columns, or the key setup and the Select below throw.
            lstrConsentFilePath = objclsmasterothers.getCKYCResponseFile(StaticglMasterCode, 2, Nothing)
            blndtGridAcknowloged = LD_GetFileData(lstrConsentFilePath, Nothing)
            ' Setting these primary keys throws if two rows share both key values. Merge with
            ' AddWithKey then adds monAcknoData to larrGrid1, fills it for matching keys, and
            ' appends mode 2 rows whose keys are new.
            blndtGridAcknowloged.PrimaryKey = New DataColumn() {blndtGridAcknowloged.Columns("BOID"), blndtGridAcknowloged.Columns("Client Code")}
            larrGrid1.PrimaryKey = New DataColumn() {larrGrid1.Columns("BOID"), larrGrid1.Columns("Client Code")}
            larrGrid1.Merge(blndtGridAcknowloged, False, MissingSchemaAction.AddWithKey)

            ' Rows with no monAcknoData value go to dtGridAcknowloged, the checkbox-selectable
            ' grid. Rows that have a value go to larrtransmittedFiles. For example, a row whose
            ' (BOID, Client Code) pair appears in the mode 2 file lands in the second set.
            Dim rowWithValues() As DataRow = larrGrid1.Select("monAcknoData IS NULL")
            Dim rowWithNulls() As DataRow = larrGrid1.Select("monAcknoData IS NOT NULL")
            ' An empty set leaves its table as the empty clone. When rows exist, the merged column
            ' is dropped so the six-column layout and captions below still line up.
            If rowWithValues.Count() > 0 Then
                dtGridAcknowloged = rowWithValues.CopyToDataTable
                dtGridAcknowloged.Columns.Remove("monAcknoData")
            End If
            If rowWithNulls.Count() > 0 Then
                larrtransmittedFiles = rowWithNulls.CopyToDataTable
                larrtransmittedFiles.Columns.Remove("monAcknoData")
            End If

            GrconDataWithoutConcent.DataSource = larrtransmittedFiles
            GrconDataWithConcent.DataSource = dtGridAcknowloged
            GrvwDataWithConcent.OptionsSelection.MultiSelect = True
            GrvwDataWithConcent.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            GrvwDataWithConcent.BestFitColumns()
            ' Captions are set by column index 0 to 5 and replace the header text of the bound
            ' column names. The field names used by Save do not change.
            GrvwDataWithConcent.Columns(0).Caption = "File ID"
            GrvwDataWithConcent.Columns(1).Caption = "CLT_LOCAL_REFRENCE_NO"
            GrvwDataWithConcent.Columns(2).Caption = "Consent Name"
            GrvwDataWithConcent.Columns(3).Caption = "Consent"
            GrvwDataWithConcent.Columns(4).Caption = "Data As Per Consent"
            GrvwDataWithConcent.Columns(5).Caption = "Show Data"
            GrvwDataWithoutConcent.BestFitColumns()
            GrvwDataWithoutConcent.Columns(0).Caption = "File ID"
            GrvwDataWithoutConcent.Columns(1).Caption = "CLT_LOCAL_REFRENCE_NO"
            GrvwDataWithoutConcent.Columns(2).Caption = "Consent Name"
            GrvwDataWithoutConcent.Columns(3).Caption = "Consent"
            GrvwDataWithoutConcent.Columns(4).Caption = "Data As Per Consent"
            GrvwDataWithoutConcent.Columns(5).Caption = "Show Data"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Object-typed wrapper around lstrZipFilePaths; assignments convert to String implicitly.
    ''' </summary>
    Private Property StaticstrCKYCfilePath As Object
        Set(ByVal value As Object)
            lstrZipFilePaths = value
        End Set
        Get
            Return lstrZipFilePaths
        End Get
    End Property

    Private Property StaticstrPANfilePath As Object
        Set(ByVal value As Object)
            lstrQueryFilePath = value
        End Set
        Get
            Return lstrQueryFilePath
        End Get
    End Property

    ''' <summary>
    ''' Parses the mode 3 result file with the same delimiters and binds it to the consent grid.
    ''' This also replaces dtConsent.
    ''' </summary>
    Private Sub ShowValidateACknowlodgeData()

        Try
            grvwConsent.OptionsSelection.MultiSelect = True
            grvwConsent.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            lstrConsentFilePath = objclsmasterothers.getCKYCResponseFile(StaticglMasterCode, 3, Nothing)
            dtConsent = LD_FindValue(lstrConsentFilePath, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), lblValidCkycData, Nothing)
            grconConsent.DataSource = dtConsent
            If grvwConsent.RowCount = 0 Then
                XtraMessageBox.Show("CKYC Acknowloged Response File is not uploaded or no records found.", ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every row of the without-consent grid and only the checked rows of the with-consent
    ''' grid to a new timestamped text file. If the file exists afterwards, it registers the file
    ''' through the save procedure.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim intResult As Integer
        Dim objSRWrite As StreamWriter
        Try
            If XtraMessageBox.Show(ApplicationConstants.SAVE_CONFIRMATION, ApplicationConstants.APPLICATION_TITLE + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim lstrDelItem As String = gp_DelimitChar
                Dim oStr As New System.Text.StringBuilder
                Dim lstrFileName As String
                ' The name is the static prefix, the current time in gp_dtFileNameString format
                ' and the text extension. False in the writer means an existing file of that name
                ' is overwritten.
                lstrFileName = StaticCKYCQueryResponseStaticFileName & Now.ToString(gp_dtFileNameString) & gp_TextFileExtenstion
                objSRWrite = New StreamWriter(gp_dataexportpath & StaticCKYCQueryResponseDownloadPath & lstrFileName, False, System.Text.Encoding.Default)
                Dim lstrData1 As String = ""
                With GrvwDataWithoutConcent
                    For intResult = 0 To GrvwDataWithoutConcent.RowCount - 1
                        ' Each field is followed by the delimiter, the last one included, and each
                        ' row ends with CRLF. With delimiter d, a row reads F d R d C d B d N d Y
                        ' d, then CRLF.
                        oStr.Append(GrvwDataWithoutConcent.GetRowCellValue(intResult, "FILE ID").ToString().Trim() + lstrDelItem)
                        oStr.Append(GrvwDataWithoutConcent.GetRowCellValue(intResult, "Reference No").ToString().Trim() + lstrDelItem)
                        oStr.Append(GrvwDataWithoutConcent.GetRowCellValue(intResult, "Client Code").ToString().Trim() + lstrDelItem)
                        oStr.Append(GrvwDataWithoutConcent.GetRowCellValue(intResult, "BOID").ToString().Trim() + lstrDelItem)
                        oStr.Append(GrvwDataWithoutConcent.GetRowCellValue(intResult, "Consent Name").ToString().Trim() + lstrDelItem)
                        oStr.Append(GrvwDataWithoutConcent.GetRowCellValue(intResult, "Consent").ToString().Trim() + lstrDelItem)
                        oStr.Append(ApplicationConstants.CRLF)
                    Next
                End With
                With GrvwDataWithConcent
                    For intResult = 0 To GrvwDataWithConcent.RowCount - 1
                        If GrvwDataWithConcent.IsRowSelected(intResult) Then
                            oStr.Append(GrvwDataWithConcent.GetRowCellValue(intResult, "FILE ID").ToString().Trim() + lstrDelItem)
                            oStr.Append(GrvwDataWithConcent.GetRowCellValue(intResult, "Reference No").ToString().Trim() + lstrDelItem)
                            oStr.Append(GrvwDataWithConcent.GetRowCellValue(intResult, "Client Code").ToString().Trim() + lstrDelItem)
                            oStr.Append(GrvwDataWithConcent.GetRowCellValue(intResult, "BOID").ToString().Trim() + lstrDelItem)
                            oStr.Append(GrvwDataWithConcent.GetRowCellValue(intResult, "Consent Name").ToString().Trim() + lstrDelItem)
                            oStr.Append(GrvwDataWithConcent.GetRowCellValue(intResult, "Consent").ToString().Trim() + lstrDelItem)
                            oStr.Append(ApplicationConstants.CRLF)
                        End If
                    Next
                End With
                ' WriteLine writes the builder's text and then one more line terminator after the
                ' last row's CRLF.
                objSRWrite.WriteLine(oStr)
                objSRWrite.Close()

                If FileExists(gp_dataexportpath & StaticCKYCQueryResponseDownloadPath, lstrFileName) = True Then
                    larrValue = New ArrayList()
                    With larrValue
                        .Add(DatabaseReference.UIParameter)
                        .Add(StaticCKYCQueryResponseFileName & lstrFileName)
                        .Add(StaticCKYCUser & StaticLDUserSession)
                        ' The CDSL and NSDL parameters get NO when the matching box is checked and
                        ' YES when it is not.
                        .Add(StaticTransmittoCDSLParameter & IIf(chkTransmittoCDSL.Checked, ApplicationConstants.NO, ApplicationConstants.YES))
                        .Add(StaticTransmittoNSDLParameter & IIf(chkTransmittoNSDL.Checked, ApplicationConstants.NO, ApplicationConstants.YES))
                        ' lstrCKYCfilePath holds the file name from the last successful import, or
                        ' is empty if none was made this session.
                        .Add(StaticCKYCFileNameParameter & lstrCKYCfilePath)
                    End With
                    strResponse = CStr(LD_ExecuteProcedure(StaticProc_KYC_CKYC_ACK_RESPONSE_SAVE, larrValue, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), 1))
                    ' Option Compare Text makes this status comparison case-insensitive. On
                    ' failure the method returns before larrValue is cleared.
                    If strResponse.Substring(0, 2) <> StaticSuccessParameter Then
                        Dim retValue As DialogResult = XtraMessageBox.Show(strResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                        Return
                    End If
                    Dim retResult As DialogResult = XtraMessageBox.Show(strResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                    larrValue.Clear()
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a .dat file, rejects it if isAlreadyExists returns False, and passes its name to the
    ''' import procedure. Only after a success code does it load both result views and show the
    ''' first tab.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim larrValue As ArrayList
        Dim gstrAckFilePath As String = ""
        Dim lstrConfiguration As String = ""
        Dim lstrResponse As String
        Dim gstrAckResFileName As String
        Try
            If XtraMessageBox.Show(ApplicationConstants.IMPORT_CONFIRMATION, ApplicationConstants.APPLICATION_TITLE + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The ADD item is enabled as soon as the import is confirmed, even if the dialog
                ' is then cancelled.
                For Each brBarItem In brMainMenu.Items
                    If (brBarItem.Tag = ApplicationConstants.ADD_KEY) Then
                        brBarItem.Enabled = True
                    End If
                Next brBarItem

                frmMenu.Cmdlg.Title = "Import File"
                frmMenu.Cmdlg.FileName = "*.dat"
                If frmMenu.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmMenu.Cmdlg.FileName = "" Then
                        Return
                    End If
                    ' SafeFileName is the bare name without folders. The procedure receives that
                    ' name after StaticCKYCQueryResponseFilePath, not the full path that was
                    ' picked.
                    gstrAckResFileName = frmMenu.Cmdlg.SafeFileName
                    StaticstrCKYCfilePath = frmMenu.Cmdlg.FileName
                    StaticstrPANfilePath = gp_dataexportpath & StaticCKYCQuery & gstrAckResFileName
                    If gstrAckResFileName = "" Then
                        Return
                    End If
                    ' A False result is treated as a file already loaded: a message is shown and
                    ' nothing is imported.
                    If isAlreadyExists(CStr(StaticstrCKYCfilePath), StaticProc_Conset_CKYC_KYC_Ack_Resp_ValFile, Nothing, Nothing, gp_dataimportpath, gp_DelimitChar) = False Then
                        Dim retValue As DialogResult = DisplayMessage(StaticDuplicateFileLoadMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Return
                    End If

                    larrValue = New ArrayList()
                    With larrValue
                        .Add(DatabaseReference.UIParameter)
                        .Add(StaticCKYCQueryResponseFilePath & gstrAckResFileName)
                        .Add(StaticCKYCAckResponseParameter)
                    End With
                    lstrResponse = CStr(LD_ExecuteProcedure(StaticProc_KYC_CKYC_ACK_RESPONSE_IMPORT, larrValue, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), 1))

                    If lstrResponse.Substring(0, 2) <> StaticSuccessParameter Then
                        XtraMessageBox.Show(lstrResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                        Return
                    Else
                        Dim retValue As DialogResult = XtraMessageBox.Show(lstrResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                        ' The name is kept only after a success code, and Save and Transmit then use it.
                        lstrCKYCfilePath = gstrAckResFileName
                        ' The consent view runs before the acknowledgement view. Each one replaces
                        ' dtConsent, so the mode 3 table is the one left afterwards.
                        ShowValidateConsentData()
                        ShowValidateACknowlodgeData()
                        TabCKYCDet.SelectedTabPageIndex = 0
                        larrValue.Clear()
                    End If

                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show(ApplicationConstants.CLOSING_CONFIRMATION_MESSAGE, ApplicationConstants.APPLICATION_TITLE + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The flags are set and the frmMenu item re-enabled before the form is disposed,
                ' because the same method then closes the form.
                blnToolbar = True
                lblnClosingQuery = True
                With frmMenu
                    .mnuCKYCDataReconcile.Enabled = True
                End With
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Me.Dispose(True)
                ' Disposes the connection held by StaticglMasterCode, the object that every
                ' getCKYCResponseFile call in this form receives.
                StaticglMasterCode.gcConn.Dispose()
                Me.Close()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub btnTransmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTransmit.Click
        ' Starts True and nothing here changes it, so the general transmit call runs on every
        ' click.
        Dim lblnTransmitWithoutSelection As Boolean = True
        Dim lblnTransmitCDSL As Boolean = False
        Dim lblnTransmitNSDL As Boolean = False
        ' CDSL is transmitted only when the box is checked and strgpTransmittoCDSL is not NO.
        ' Option Compare Text makes that check case-insensitive. NSDL follows the same rule below.
        If chkTransmittoCDSL.Checked = True Then
            If strgpTransmittoCDSL = ApplicationConstants.NO Then
                lblnTransmitCDSL = False
            Else
                lblnTransmitCDSL = True
            End If
        End If
        If chkTransmittoNSDL.Checked = True Then
            If strgpTrasnmittoNSDL = ApplicationConstants.NO Then
                lblnTransmitNSDL = False
            Else
                lblnTransmitNSDL = True
            End If
        End If

        ' The calls run in order: general, CDSL, NSDL. The first failure code shows its message
        ' and returns, so later calls and the summary message are skipped.
        If lblnTransmitWithoutSelection Then
            Dim larrValue As ArrayList
            larrValue = New ArrayList()
            With larrValue
                .Add(DatabaseReference.UIParameter)
                .Add(StaticCKYCQueryResponseFileName & lstrCKYCfilePath)
            End With
            ' Uses lstrCKYCfilePath, which stays empty until an import has succeeded.
            strResponse = CStr(LD_ExecuteProcedure(StaticProc_KYC_CKYC_ACK_RESPONSE_TRANSMIT, larrValue, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), 1))
            ' The WaitForm export flag is reset after each procedure call, whatever the result.
            WaitForm.Instance.mblnexportMessage = False
            If strResponse.Substring(0, 2) <> StaticSuccessParameter Then
                Dim retValue As DialogResult = XtraMessageBox.Show(strResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Return
            Else
                larrValue.Clear()
            End If
        End If

        If lblnTransmitCDSL Then
            Dim larrValue As ArrayList
            Dim lstrResponse As String
            larrValue = New ArrayList()
            With larrValue
                .Add(DatabaseReference.UIParameter)
                .Add(StaticCKYCQueryResponseFileName & lstrCKYCfilePath)
            End With
            lstrResponse = CStr(LD_ExecuteProcedure(StaticProc_KYC_CKYC_ACK_RESPONSE_TRANSMIT_CDSL, larrValue, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), 1))
            WaitForm.Instance.mblnexportMessage = False
            If lstrResponse.Substring(0, 2) <> StaticSuccessParameter Then
                Dim retValue As DialogResult = XtraMessageBox.Show(lstrResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Return
            Else
                larrValue.Clear()
            End If
        End If

        If lblnTransmitNSDL Then
            Dim larrValue As ArrayList
            Dim lstrResponse As String
            larrValue = New ArrayList()
            With larrValue
                .Add(DatabaseReference.UIParameter)
                .Add(StaticCKYCQueryResponseFileName & lstrCKYCfilePath)
            End With
            lstrResponse = CStr(LD_ExecuteProcedure(StaticProc_KYC_CKYC_ACK_RESPONSE_TRANSMIT_NSDL, larrValue, StaticUltraGridDelimiter, StaticConsetStringDelimiterThree, StaticConsetStringDelimiterTwo(0), 1))
            WaitForm.Instance.mblnexportMessage = False
            If lstrResponse.Substring(0, 2) <> StaticSuccessParameter Then
                Dim retValue As DialogResult = XtraMessageBox.Show(lstrResponse.Substring(2), ApplicationConstants.APPLICATION_TITLE + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Return
            Else
                larrValue.Clear()
            End If
        End If
        Dim ErrorMsg As String = ""
        ' Because the general flag is always True, the summary always starts with
        ' StaticTransmitWithOutSelectionHint. With both exchanges enabled it reads the data hint,
        ' the general hint, then the CDSL hint and the NSDL hint, each on a new line.
        If (lblnTransmitWithoutSelection Or lblnTransmitCDSL Or lblnTransmitNSDL) Then
            If lblnTransmitWithoutSelection Then
                If ErrorMsg.Trim() = "" Then
                    ErrorMsg = ErrorMsg + StaticTransmitWithOutSelectionHint
                End If
            End If
            If lblnTransmitCDSL Then
                If ErrorMsg.Trim() = "" Then
                    ErrorMsg = ErrorMsg + StaticTransmittoCDSLHint
                Else
                    ErrorMsg += vbCrLf + StaticTransmittoCDSLHint
                End If
            End If
            If lblnTransmitNSDL Then
                If ErrorMsg.Trim() = "" Then
                    ErrorMsg = ErrorMsg + StaticTransmittoNSDLHint
                Else
                    ErrorMsg += vbCrLf + StaticTransmittoNSDLHint
                End If
            End If
            Dim lstrDataTransmit As DialogResult = XtraMessageBox.Show(StaticDataTransmitHint + ErrorMsg)
        End If
    End Sub

    Private Sub grvwCKYC_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grvwCKYC.DoubleClick
        ' A negative handle means no data row has focus, such as a group row, so nothing opens.
        If grvwCKYC.FocusedRowHandle < 0 Then
            Return
        End If
        Dim objViewData As New frmViewCkycReconcileData()
        ' Opens a non-modal viewer for the focused row's client code and reference number.
        objViewData.KYCClientCode = grvwCKYC.GetRowCellValue(grvwCKYC.FocusedRowHandle, "CLEINT_CODE").ToString().Trim()
        objViewData.ReferenceNo = grvwCKYC.GetRowCellValue(grvwCKYC.FocusedRowHandle, "REFERENCE Nbr").ToString().Trim()
        objViewData.Show()
    End Sub

    Private Sub btnSearchExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearchExport.Click
        ' Opens the export form in CKYC acknowledgement search mode with its option combo locked.
        Dim objfrmexpdata = New frmexpdata
        objfrmexpdata.pcImpExpOption = "CKYC_ACK_RESP_SEARCH"
        objfrmexpdata.pbcalledforsearchckyc = True
        objfrmexpdata.cmbckycoption.Enabled = False
        objfrmexpdata.Show()
    End Sub

End Class
