' Lists client records for a chosen status and date range, lets an operator set each client's
' CLIENT_STATUS, shows the focused client's video, selfie, scanned documents and a per-type
' document image, and saves status changes with follow-up steps and a device notification. Load
' fills the document-type lookup and status filter, CmdRefresh runs the list query, and moving the
' focus loads that client's media and refills dtDocuments for cmdnext to page through. Every query
' string comes from myData.getIpverification, with an integer selector as its second argument and
' strUsername, taken from the focused row, passed along. Saving needs FrmOTPSend to leave
' mbSaveRecord True. With Option Compare Text, every = and <> on strings in this file ignores
' case.
Option Compare Text

Imports TORVEDOR
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.clsMain
Imports WindowsApplication1.FrmMain
Imports DevExpress.XtraEditors.Repository
Imports System.DirectoryServices
Imports DevExpress.Utils
Imports CCMService.Common

Public Class FrmIpVerification
    ''' <summary>
    ''' Public because this form only ever sets it to False; cmdSave_Click writes anything only when
    ''' other code sets it True while FrmOTPSend is open.
    ''' </summary>
    Public mbSaveRecord As Boolean
    ''' <summary>
    ''' FormClosing cancels unless this is True, and only CmdExit_Click sets it, so closing the
    ''' window any other way is blocked.
    ''' </summary>
    Private mbOpenForm As Boolean
    ''' <summary>
    ''' Filled by upload_document for the focused client and read row by row in cmdnext_Click.
    ''' </summary>
    Private dtDocuments As New DataTable 'table with docs
    ''' <summary>
    ''' Row of dtDocuments that cmdnext_Click shows next; upload_document resets it to 0 whenever a
    ''' new client is focused.
    ''' </summary>
    Dim nIndexDocument As Integer = 0
    Dim myData As New clsMasterother
    ''' <summary>
    ''' Starts empty and is overwritten with the focused row's CILAST_NAME in
    ''' grVwMain_FocusedRowChanged, so any query built before a row is focused sends an empty value
    ''' here.
    ''' </summary>
    Dim strUsername As String = ""

    ''' <summary>
    ''' Builds query selector 1 from the status combo text and both dates formatted as two-digit
    ''' day, culture-dependent abbreviated month and two-digit year, then rebinds the grid and
    ''' reapplies column settings, since a new DataTable is bound on every refresh.
    ''' </summary>
    Private Sub cmdPopulateGrid_Click(sender As Object, e As EventArgs) Handles CmdRefresh.Click
        Try
            mbSaveRecord = False
            Dim vwSql As String = String.Empty
            vwSql = myData.getIpverification(gTokenauth, 1, CboStatus.Text, DtpFromDate.DateTime.ToString("dd-MMM-yy"), DtpToDate.DateTime.ToString("dd-MMM-yy"), "", "", "", "", "", "", strUsername, gUserName)

            Dim dt = New DataTable
            Dim vardt As String = String.Empty
            dt = New DataTable
            ' The message argument is filled by GetDataTableDB but not checked here, unlike the
            ' other queries in this form.
            dt = GetDataTableDB(vwSql, gconnectionString, gconnectionPassword, gDatabases(0), vardt, gUserName)
            GrConMain.DataSource = dt

            ' Columns not marked read-only below, in particular CLIENT_STATUS and CIVERIFIED_DATE,
            ' stay editable; those are the edited values cmdSave_Click reads back row by row.
            GrVwMain.OptionsBehavior.Editable = True

            ' Each lookup is by field name and depends on the query returning exactly these
            ' columns; an exception from any of them goes to SystemErrorHandler and the remaining
            ' setup is skipped.
            GrVwMain.Columns.Item("CISTAFF_ID").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIFIRST_NAME").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CILAST_NAME").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIMOBILE_PHONE_NO").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CICOMPANY_TYPE").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIADRESS").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIDECEASED_FLG").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CICOUNTRY").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIZIP_CODE").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("PRODUCT_SUBTYPE").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIDATE_OF_BIRTH").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CITAX_ID").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIVAT_NO").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CICOMPANY_REGISTRATION_NO").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIDATE_OF_ESTABLISHMENT").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("ID").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CITAX_EXEMPTED_NO").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CITAX_GROUP").OptionsColumn.ReadOnly = True
            ' Hidden columns stay in the bound table, and cmdSave_Click still reads them by field
            ' name for the deceased-flag procedure call.
            GrVwMain.Columns.Item("CIREP_GENDER").Visible = False
            GrVwMain.Columns.Item("CIREP_NATIONALITY").Visible = False
            GrVwMain.Columns.Item("CIREP_PLACEOFBIRTH").Visible = False
            GrVwMain.Columns.Item("CIREP_COUNTRYOFBIRTH").Visible = False
            GrVwMain.Columns.Item("DATE_OF_UPLOAD").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CREATED_BY").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CICITY").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("EMAIL_ADRESSES").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CINUMBER_Of_BENEFICIARIES").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIREP_PASSPORT_NO").OptionsColumn.ReadOnly = True
            GrVwMain.Columns.Item("CIREP_PHONE_NUMBER").OptionsColumn.ReadOnly = True

            GrVwMain.Columns("CIMOBILE_PHONE_NO").Width = 150
            GrVwMain.Columns("CIVERIFIED_DATE").Width = 100

            ' Hidden from view but still read in cmdSave_Click and sent as the verified-by value
            ' of selector 6.
            GrVwMain.Columns.Item("VERIFIED_BY").Visible = False

            ' The combo limits CLIENT_STATUS to three values, and disabling the text editor means
            ' the user can only pick one; ALL exists only in the filter combo.
            Dim repos As RepositoryItemComboBox = New RepositoryItemComboBox()
            Dim repositoryMemoEx As RepositoryItemMemoExEdit = New RepositoryItemMemoExEdit()
            repos.Items.AddRange(New Object() {"NEW", "VERIFIED", "REJECTED"})
            repos.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            GrVwMain.Columns.Item("CLIENT_STATUS").ColumnEdit = repos
            ' The memo editor lets CIVERIFIED_DATE hold free multi-line text; cmdSave_Click sends
            ' that text with selector 6 and also puts it into the notification for statuses other
            ' than VERIFIED.
            GrVwMain.Columns.Item("CIVERIFIED_DATE").ColumnEdit = repositoryMemoEx

            ' Decides whether to show a row count under the first column: with one row it is shown
            ' only if that row's second column is non-blank, with two or more it is always shown,
            ' and with zero rows nothing is set.
            If GrVwMain.Columns.Count > 0 Then
                If GrVwMain.RowCount = 1 Then
                    If GrVwMain.GetRowCellValue(0, GrVwMain.Columns(1)).ToString.Trim <> "" Then
                        ' The format groups thousands, so 1234 rows display as CLIENTS 1,234 with
                        ' the culture's group separator.
                        GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "CLIENTS {0:#,###0}")
                    End If
                ElseIf GrVwMain.RowCount > 1 Then
                    GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "CLIENTS {0:#,###0}")
                End If
            End If

        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Even when the close is cancelled, the menu item is re-enabled and the inactivity counter
    ''' reset on every attempt.
    ''' </summary>
    Private Sub FrmIpVerification_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbOpenForm = False Then
                e.Cancel = True
            End If

            MenuForm.mnuInPersonVer.Enabled = True

            MainFunctions.reset_inactivity_time_counter()
        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Both date pickers start at today, query selector 2 fills the document-type lookup, and ALL
    ''' becomes the default status filter; the grid stays empty until CmdRefresh is clicked.
    ''' </summary>
    Private Sub FrmIdIpVerification_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            DtpFromDate.DateTime = Now.Date

            DtpToDate.DateTime = Now.Date
            Me.Top = 0
            Me.Left = 0

            Dim strSql As String
            Dim strMessage As String = String.Empty
            Dim dt As New DataTable
            strSql = myData.getIpverification(gTokenauth, 2, "", "", "", "", "", "", "", "", "", strUsername, gUserName)

            dt = GetDataTableDB(strSql, gconnectionString, gconnectionPassword, gDatabases(0), strMessage, gUserName)
            ' The message starts with a two-character code where 00 means success and the rest is
            ' text to show; a message shorter than two characters makes Substring throw, which
            ' goes to the handler.
            If strMessage.Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(strMessage.Substring(2), Me.Text)
                Exit Sub
            End If

            leDocType.Properties.DataSource = dt

            leDocType.Properties.DisplayMember = "CDDOC_DESCRIPTION"
            leDocType.Properties.ValueMember = "CDDOC_ID"
            ' Selecting item 0 can raise leDocType_TextChanged, which exits at once because the
            ' grid has no rows yet.
            leDocType.ItemIndex = 0
            CboStatus.Properties.Items.AddRange(New Object() {"ALL", "NEW", "VERIFIED", "REJECTED"})
            CboStatus.SelectedIndex = 0

            ' Both viewers stay hidden until a focused client's selfie or a document from
            ' cmdnext_Click picks which one to show.
            PdfViewer1.Visible = False
            PctImageClient.Visible = False

        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every focus change and reloads everything about the client: the media row from
    ''' selector 3, dtDocuments through upload_document, the label/detail grid, the video file, the
    ''' selfie and the document image from selector 4.
    ''' </summary>
    Private Sub grVwMain_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwMain.FocusedRowChanged
        Try
            ' Negative handles mean no data row is focused, so nothing is loaded.
            If GrVwMain.FocusedRowHandle < 0 Then
                Return
            End If
            ' Each local below is filled from the field named on its own line, and that mapping is
            ' what the detail grid further down uses; City, for example, holds CIMOBILE_PHONE_NO.
            Dim strSql As String = String.Empty
            ' CDate throws if CISTAFF_ID cannot be read as a date, which skips all loading below
            ' and leaves the previous client's media on screen.
            Dim dtpickupdate As Date = CDate(GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CISTAFF_ID"))
            Dim cicv_ipno As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIFIRST_NAME")
            Dim ciservice_type As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIADRESS")
            Dim Action As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CLIENT_STATUS")
            Dim City As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIMOBILE_PHONE_NO")
            Dim companytype As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIREP_PHONE_NUMBER")
            Dim zipcode As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "EMAIL_ADRESSES")
            Dim nationality As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIREP_PASSPORT_NO")
            Dim id As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CINUMBER_Of_BENEFICIARIES")
            ' Set before selector 3 and before upload_document, so both use the newly focused
            ' row's value.
            strUsername = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CILAST_NAME")

            strSql = myData.getIpverification(gTokenauth, 3, CStr(Action), "", dtpickupdate.ToString("dd-MMM-yy"), CStr(cicv_ipno), CStr(ciservice_type), "", "", "", "", strUsername, gUserName)
            Dim strMessage As String = String.Empty
            Dim dtMap As New DataTable
            Dim vmap_url As String = CryptingEngine.Decrypt(gsassword, "YOUR_DECRYPTION_KEY")
            Dim vmap_password As String = CryptingEngine.Decrypt(guserpassword, "YOUR_DECRYPTION_KEY")
            ' The URL and password are decrypted again on every focus change and passed to
            ' GetMultiMapDB; upload_document repeats the same pair of calls.
            dtMap = GetMultiMapDB(strSql, vmap_url, vmap_password, gMultiMapDb, strMessage, gUserName)
            ' Refreshes dtDocuments and resets nIndexDocument, so the next cmdnext click starts at
            ' this client's first document.
            upload_document()

            '******************************************* CREATING OF A DIRECTORY TO STORE VIDEOS BEING COMPARED *************************************************************************
            If Not System.IO.Directory.Exists(Application.StartupPath + "\CLIENT_VIDEOS") Then
                ' Runs only when the folder is missing; the video file written below goes into
                ' this folder.
                Dim dir_document_name As DirectoryInfo = System.IO.Directory.CreateDirectory(Application.StartupPath + "\CLIENT_VIDEOS")
            End If

            '********************************* POPULATING OF THE CLIENT DETAILS *************************************************************************************************************

            Dim oFileStream As System.IO.FileStream
            Dim oarray() As String

            ' Assumes selector 3 returned at least one row; with none, Rows(0) throws and the
            ' handler leaves earlier content displayed.
            Dim dFileName As String = dtMap.Rows(0)("DOCUMENT_SCAN_NAME").ToString
            ' The field holds pipe-separated labels, so a value of CLIENT TYPE|STAFF ID|OTHER
            ' gives three rows in the detail grid.
            oarray = dFileName.Split("|"c)

            Dim dtNew As New DataTable
            Dim colDocType As DataColumn = dtNew.Columns.Add("DOCUMENT_SCAN_NAME")
            Dim ColDetails As DataColumn = dtNew.Columns.Add("DOCUMENT_DETAILS")
            Dim x As Integer
            For x = 0 To oarray.Length - 1
                Dim row As DataRow
                ' Adding one value fills only the first column; DOCUMENT_DETAILS is set in the
                ' next loop.
                row = dtNew.Rows.Add(oarray(x))
            Next
            ' Labels are trimmed and compared ignoring case, so a label of staff id  still matches
            ' STAFF ID and gets the EMAIL_ADRESSES value; unknown labels get an empty string.
            For i As Integer = 0 To dtNew.Rows.Count - 1
                If dtNew.Rows(i)("DOCUMENT_SCAN_NAME").ToString.Trim = "CLIENT TYPE" Then
                    dtNew.Rows(i)("DOCUMENT_DETAILS") = City
                ElseIf dtNew.Rows(i)("DOCUMENT_SCAN_NAME").ToString.Trim = "STAFF ID" Then
                    dtNew.Rows(i)("DOCUMENT_DETAILS") = zipcode
                ElseIf dtNew.Rows(i)("DOCUMENT_SCAN_NAME").ToString.Trim = "DATE OF UPLOAD" Then
                    dtNew.Rows(i)("DOCUMENT_DETAILS") = companytype
                ElseIf dtNew.Rows(i)("DOCUMENT_SCAN_NAME").ToString.Trim = "UPLOAD BY" Then
                    dtNew.Rows(i)("DOCUMENT_DETAILS") = nationality
                ElseIf dtNew.Rows(i)("DOCUMENT_SCAN_NAME").ToString.Trim = "CLIENT STATUS" Then
                    dtNew.Rows(i)("DOCUMENT_DETAILS") = id
                Else
                    dtNew.Rows(i)("DOCUMENT_DETAILS") = ""
                End If
            Next

            GrConQuestions.DataSource = dtNew
            grVwQuestions.Columns("DOCUMENT_SCAN_NAME").Caption = "DOCUMENTS NAME"
            grVwQuestions.Columns("DOCUMENT_DETAILS").Caption = "DOCUMENT LOADED BY USER"

            Dim cdata As String = String.Empty

            ' Appending Now.Ticks gives each focus change a new file name without an extension,
            ' for example Client_Data_ followed by the trimmed CIFIRST_NAME and the tick count;
            ' nothing in this form deletes these files.
            cdata = "Client_Data_" + GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIFIRST_NAME").ToString.Trim + CStr(Now.Ticks)
            ' Opened before knowing whether a video exists, so an empty file is created even when
            ' there is none.
            oFileStream = New System.IO.FileStream(Application.StartupPath + "\CLIENT_VIDEOS\" + cdata, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)

            Dim bytes() As Byte

            ' The player's URL is set only after the bytes are written and the stream closed, so
            ' the player gets a complete file that this form no longer holds open.
            If IsDBNull(dtMap.Rows(0)("CLIENT_UPLOAD_VIDEO")) = False Then
                Me.AxWindowsMediaPlayer1.URL = Nothing
                bytes = CType(dtMap.Rows(0)("CLIENT_UPLOAD_VIDEO"), Byte())

                If bytes.Length > 0 Then
                    oFileStream.Write(bytes, 0, bytes.Length)
                    oFileStream.Close()

                    Me.AxWindowsMediaPlayer1.URL = Application.StartupPath + "\CLIENT_VIDEOS\" + cdata
                End If
            Else
                ' Clearing the playlist and URL stops the previous client's video from staying
                ' loaded.
                Me.AxWindowsMediaPlayer1.currentPlaylist.clear()
                Me.AxWindowsMediaPlayer1.URL = Nothing
            End If
            ' Closing an already closed FileStream has no effect; this call closes the file in the
            ' branches that wrote nothing.
            oFileStream.Close()

            Dim st As New MemoryStream

            ' CLIENT_DOCUMENT_TYPE chooses the viewer: ID DOCUMENT in any case loads the bytes as
            ' a PDF, anything else as a picture. The MemoryStream is left open because
            ' Image.FromStream needs its stream for the life of the image.
            If IsDBNull(dtMap.Rows(0)("CLIENT_SELFIE")) = False Then
                bytes = CType(dtMap.Rows(0)("CLIENT_SELFIE"), Byte())
                st = New MemoryStream(bytes)

                If st.Length > 0 Then
                    If dtMap.Rows(0)("CLIENT_DOCUMENT_TYPE").ToString.Trim.ToUpper = "ID DOCUMENT" Then
                        PctImageClient.Visible = False
                        PdfViewer1.Visible = True
                        PdfViewer1.Dock = DockStyle.Fill
                        PdfViewer1.LoadDocument(st)

                    Else
                        PdfViewer1.Visible = False
                        PctImageClient.Visible = True
                        PctImageClient.Dock = DockStyle.Fill
                        PctImageClient.Image = Image.FromStream(st)

                    End If
                Else
                    ' With an empty or null selfie and type ID DOCUMENT nothing changes, so the
                    ' PDF viewer keeps whatever it showed before; other types clear the picture.
                    If dtMap.Rows(0)("CLIENT_DOCUMENT_TYPE").ToString.Trim.ToUpper = "ID DOCUMENT" Then
                    Else
                        PctImageClient.Image = Nothing
                    End If
                End If

            Else
                If dtMap.Rows(0)("CLIENT_DOCUMENT_TYPE").ToString.Trim.ToUpper = "ID DOCUMENT" Then
                Else
                    PctImageClient.Image = Nothing
                End If
            End If

            '' TO LOAD THE ID IMAGE DOCUMENT IN THE DB         **********************************************************************************************
            strSql = String.Empty
            ' Loads the document image for the selected document type with selector 4, the same
            ' lookup leDocType_TextChanged runs when the type changes.
            Dim docImage As String
            docImage = (GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIFIRST_NAME")).ToString.Trim
            ' Val gives 0 when the lookup has no usable CDDOC_ID, and that 0 is sent as the text
            ' "0".
            Dim DocId As Double = Val(leDocType.GetColumnValue("CDDOC_ID"))

            strSql = myData.getIpverification(gTokenauth, 4, "", "", "", docImage, CStr(DocId), "", "", "", "", strUsername, gUserName)
            strMessage = String.Empty
            dtMap = New DataTable
            dtMap = GetDataTableDB(strSql, gconnectionString, gconnectionPassword, gDatabases(0), strMessage, gUserName)
            ' A non-00 code shows the message text and ends the handler with PctImage unchanged.
            If strMessage.Substring(0, 2) <> "00" Then
                Dim vbx As DialogResult = XtraMessageBox.Show(strMessage.Substring(2), Me.Text)
                Exit Sub
            Else
                If dtMap.Rows.Count > 0 Then

                    If Not IsDBNull(dtMap.Rows(0)("DOCUMENT_IMAGE")) Then
                        bytes = CType(dtMap.Rows(0)("DOCUMENT_IMAGE"), Byte())
                        st = New System.IO.MemoryStream(bytes)

                        PctImage.Image = Image.FromStream(st)

                    Else
                        PctImage.Image = Nothing

                    End If

                Else
                    PctImage.Image = Nothing

                End If
            End If

        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub GrVwMain_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles GrVwMain.RowCellClick

    End Sub

    ''' <summary>
    ''' Reloads PctImage for the focused client when another document type is chosen; it exits when
    ''' the grid is empty, so the selection made during Load sends no query.
    ''' </summary>
    Private Sub leDocType_TextChanged(sender As Object, e As EventArgs) Handles leDocType.TextChanged
        Try
            Dim strMultiSQL As String = String.Empty
            Dim dataview As String = String.Empty
            Dim dt As New DataTable

            If GrVwMain.RowCount = 0 Then
                Exit Sub
            End If
            Dim pdfbytes() As Byte
            Dim pdfstream As MemoryStream
            ' Reads the client code straight from the grid, while strUsername still holds the
            ' value set at the last focus change.
            Dim ClientCode As String = (GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIFIRST_NAME")).ToString.Trim
            Dim documentType As Double = Val(leDocType.GetColumnValue("CDDOC_ID"))
            strMultiSQL = myData.getIpverification(gTokenauth, 4, "", "", "", ClientCode, CStr(documentType), "", "", "", "", strUsername, gUserName)
            dataview = String.Empty
            dt = New DataTable
            dt = GetDataTableDB(strMultiSQL, gconnectionString, gconnectionPassword, gDatabases(0), dataview, gUserName)
            If dataview.Substring(0, 2) <> "00" Then
                Dim vbx As DialogResult = XtraMessageBox.Show(dataview.Substring(2), Me.Text)
                Exit Sub
            Else
                ' No row or a null image clears the picture, so the previous type's image never
                ' stays on screen.
                If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("DOCUMENT_IMAGE")) Then
                    pdfbytes = CType(dt.Rows(0)("DOCUMENT_IMAGE"), Byte())
                    pdfstream = New MemoryStream(pdfbytes)
                    PctImage.Image = Image.FromStream(pdfstream)
                Else
                    PctImage.Image = Nothing
                End If
            End If

        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes and the FrmOTPSend dialog, walks the grid rows and writes each row whose status
    ''' is not NEW. For each such row it reads CIVERIFIED_BY with selector 5, writes the status with
    ''' selector 6, runs selectors 7 to 10 in order for VERIFIED rows, calls a stored procedure for
    ''' deceased clients, then looks up a device with selector 11 and notifies it. Any failing
    ''' single-record call ends the whole save, so earlier rows stay written and the success message
    ''' and refresh are skipped.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Try
            Dim strMultiSQL As String = String.Empty
            Dim strMessage As String

            If XtraMessageBox.Show("Do you want to save the changes?", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbSaveRecord = False

                Dim frmPwdOTPr As New FrmOTPSend

                ' The returned DialogResult is not used; only mbSaveRecord decides whether saving
                ' continues.
                Dim result As DialogResult = frmPwdOTPr.ShowDialog()

                If mbSaveRecord = False Then
                    XtraMessageBox.Show("Exit the Form to see the changes")
                    Exit Sub
                End If

                ' Row handles 0 to RowCount - 1 are walked, so the rows the view currently shows
                ' are the ones saved.
                For row As Integer = 0 To GrVwMain.RowCount - 1

                    ' The comparison ignores case, and rows whose status is NEW are skipped
                    ' entirely, so changing a row back to NEW writes nothing.
                    If GrVwMain.GetRowCellValue(row, "CLIENT_STATUS").ToString.Trim <> "NEW" Then
                        Dim dataview As New DataTable
                        strMultiSQL = myData.getIpverification(gTokenauth, 5, "", "", "", "", "", "", "", "", "", strUsername, gUserName)
                        dataview = GetDataTableDB(strMultiSQL, gconnectionString, gconnectionPassword, gDatabases(0), strMessage, gUserName)
                        Dim vb_authenticator As String
                        ' When selector 5 returns no rows, vb_authenticator stays Nothing and is
                        ' passed to selector 6 as such.
                        If dataview.Rows.Count > 0 Then
                            vb_authenticator = dataview.Rows(0)("CIVERIFIED_BY").ToString.Trim
                        End If
                        Dim fiumziodate As Date = CDate(GrVwMain.GetRowCellValue(row, "CISTAFF_ID"))
                        strMultiSQL = ""
                        Dim vbstate As String = CStr(GrVwMain.GetRowCellValue(row, "CLIENT_STATUS"))
                        Dim vbverifieddate As String = Convert.ToString(GrVwMain.GetRowCellValue(row, "CIVERIFIED_DATE"))
                        Dim vbclientcode As String = CStr(GrVwMain.GetRowCellValue(row, "CIFIRST_NAME"))
                        Dim vbverifiedby As String = Convert.ToString(GrVwMain.GetRowCellValue(row, "VERIFIED_BY"))

                        ' Selector 6 receives the edited status, the CISTAFF_ID date formatted
                        ' like the refresh dates, the client code, the connection string, the
                        ' authenticator, VERIFIED_BY and the CIVERIFIED_DATE text, in that
                        ' argument order.
                        strMultiSQL = myData.getIpverification(gTokenauth, 6, vbstate, "", fiumziodate.ToString("dd-MMM-yy"), vbclientcode, "", gconnectionString, vb_authenticator, vbverifiedby, vbverifieddate, strUsername, gUserName)

                        Dim gvrms As String
                        Try
                            gvrms = GetSingleRecordDB(strMultiSQL, gUserName)
                        Catch ex As Exception
                            MainFunctions.SystemErrorHandler(ex, Nothing)
                            Exit Sub
                        End Try

                        ' Only VERIFIED rows run selectors 7 to 10 and the deceased check;
                        ' REJECTED rows go straight to the device lookup.
                        If GrVwMain.GetRowCellValue(row, "CLIENT_STATUS").ToString.Trim = "VERIFIED" Then
                            strMultiSQL = myData.getIpverification(gTokenauth, 7, "", "", "", GrVwMain.GetRowCellValue(row, "CIFIRST_NAME").ToString.Trim, "", "", "", "", "", strUsername, gUserName)

                            Dim icodeS As String
                            Try
                                Dim errTxt As String = GetSingleRecordDB(strMultiSQL, gUserName)
                            Catch ex As Exception
                                MainFunctions.SystemErrorHandler(ex, Nothing)
                                Exit Sub
                            End Try

                            icodeS = GrVwMain.GetRowCellValue(row, "CIFIRST_NAME").ToString.Trim

                            strMultiSQL = myData.getIpverification(gTokenauth, 8, "", "", "", icodeS, "", "", "", "", "", strUsername, gUserName)

                            Try
                                ' Writes the query text and its result to the debug log on both
                                ' sides of the call, and selector 9 does the same below.
                                Logger.WriteLog(LogCategory.Debug, "IP Verification: " + strMultiSQL)
                                Dim datum As String = GetSingleRecordDB(strMultiSQL, gUserName)
                                Logger.WriteLog(LogCategory.Debug, "IP Verification: " + datum)
                            Catch ex As Exception
                                MainFunctions.SystemErrorHandler(ex, Nothing)
                                Exit Sub
                            End Try

                            strMultiSQL = myData.getIpverification(gTokenauth, 9, "", "", "", GrVwMain.GetRowCellValue(row, "CIFIRST_NAME").ToString.Trim, "", "", "", "", "", strUsername, gUserName)

                            Try
                                Logger.WriteLog(LogCategory.Debug, "IP Verification: " + strMultiSQL)
                                Dim rinside As String = GetSingleRecordDB(strMultiSQL, gUserName)
                                Logger.WriteLog(LogCategory.Debug, "IP Verification: " + rinside)
                            Catch ex As Exception
                                MainFunctions.SystemErrorHandler(ex, Nothing)
                                Exit Sub
                            End Try

                            strMultiSQL = myData.getIpverification(gTokenauth, 10, "", "", "", GrVwMain.GetRowCellValue(row, "CIFIRST_NAME").ToString.Trim, "", "", "", "", "", strUsername, gUserName)

                            Try
                                Dim rochi As String = GetSingleRecordDB(strMultiSQL, gUserName)
                            Catch ex As Exception
                                MainFunctions.SystemErrorHandler(ex, Nothing)
                                Exit Sub
                            End Try

                            ' A Y in CIDECEASED_FLG sends the row's details to the cbnBeneficiary
                            ' procedure through SqlProcExecute.
                            If GrVwMain.GetRowCellValue(row, "CIDECEASED_FLG").ToString.Trim = "Y" Then

                                Dim mylist As New ArrayList
                                Dim tmp2 As String = String.Empty
                                Dim procResult As Object
                                Dim resultParts() As String
                                ' The list starts with RepClearanceUpl, followed by label, colon,
                                ' space, value entries; the label text is fixed here and does not
                                ' always match the field read, as with UpDateTime carrying
                                ' CIFIRST_NAME.
                                With mylist
                                    .Add("RepClearanceUpl")
                                    .Add("EnqNumber: " & GrVwMain.GetRowCellValue(row, "CIREPRESENTATIVE_ID"))
                                    .Add("DECEASED_FLG: " & GrVwMain.GetRowCellValue(row, "CIDECEASED_FLG"))
                                    .Add("UpDateTime: " & GrVwMain.GetRowCellValue(row, "CIFIRST_NAME"))
                                    .Add("COUNTRY: " & GrVwMain.GetRowCellValue(row, "CICOUNTRY"))
                                    .Add("ZIP_CODE: " & GrVwMain.GetRowCellValue(row, "CIZIP_CODE"))
                                    .Add("PRODUCT_SUBTYPE: " & GrVwMain.GetRowCellValue(row, "PRODUCT_SUBTYPE"))
                                    .Add("DATE_OF_BIRTH: " & GrVwMain.GetRowCellValue(row, "CIDATE_OF_BIRTH").ToString)
                                    .Add("TAX_ID: " & GrVwMain.GetRowCellValue(row, "CITAX_ID"))
                                    .Add("VAT_NO: " & GrVwMain.GetRowCellValue(row, "CIVAT_NO"))
                                    .Add("COMPANY_REGISTRATION_NO: " & GrVwMain.GetRowCellValue(row, "CICOMPANY_REGISTRATION_NO"))
                                    .Add("REP_GENDER: " & GrVwMain.GetRowCellValue(row, "CIREP_GENDER"))
                                    .Add("REP_NATIONALITY: " & GrVwMain.GetRowCellValue(row, "CIREP_NATIONALITY"))
                                    .Add("REP_PLACEOFBIRTH: " & GrVwMain.GetRowCellValue(row, "CIREP_PLACEOFBIRTH"))
                                    .Add("REP_COUNTRYOFBIRTH: " & GrVwMain.GetRowCellValue(row, "CIREP_COUNTRYOFBIRTH"))
                                    .Add("DATE_OF_UPLOAD: " & GrVwMain.GetRowCellValue(row, "DATE_OF_UPLOAD"))
                                    .Add("Upload_by: " & GrVwMain.GetRowCellValue(row, "CREATED_BY"))
                                    .Add("CITY: " & GrVwMain.GetRowCellValue(row, "CICITY"))
                                End With
                                tmp2 = "cbnBeneficiary"
                                procResult = SqlProcExecute(tmp2, mylist, gconnectionString, gconnectionPassword, gDatabases(0), 1)
                                ' The procedure's result is converted to text and split on every
                                ' semicolon, with case-insensitive comparison.
                                resultParts = Split(CStr(procResult), ";", -1, CompareMethod.Text)
                            End If

                        End If

                        Dim dtMaps As New DataTable

                        ' Runs for every non-NEW row; a notification goes out only when the first
                        ' row's DEVICE_ID is not blank.
                        strMultiSQL = myData.getIpverification(gTokenauth, 11, "", "", "", GrVwMain.GetRowCellValue(row, "CIFIRST_NAME").ToString.Trim, "", "", "", "", "", strUsername, gUserName)
                        dtMaps = New DataTable
                        dtMaps = GetDataTableDB(strMultiSQL, gconnectionString, gconnectionPassword, gDatabases(0), strMessage, gUserName)

                        If dtMaps.Rows.Count > 0 Then

                            If Not String.IsNullOrWhiteSpace(dtMaps.Rows(0)("DEVICE_ID").ToString) Then
                                Dim escort As String = dtMaps.Rows(0)("DEVICE_ID").ToString.Trim
                                Dim telegramstring As String
                                ' VERIFIED rows get a fixed sentence; for other statuses the words
                                ' after has been are whatever text the CIVERIFIED_DATE cell holds.
                                If GrVwMain.GetRowCellValue(row, "CLIENT_STATUS").ToString.Trim = "VERIFIED" Then
                                    telegramstring = "Client IP No: " & GrVwMain.GetRowCellValue(row, "CIFIRST_NAME") & " has been VERIFIED on " & Now.ToString
                                Else
                                    telegramstring = "Client IP No: " & GrVwMain.GetRowCellValue(row, "CIFIRST_NAME") & " has been " & GrVwMain.GetRowCellValue(row, "CIVERIFIED_DATE") & " on " & Now.ToString
                                End If

                                ' generate_txt refreshes the gl_ year and sequence globals first,
                                ' then one line of the form time|device|text is appended to
                                ' Settlement.txt; AppendAllText creates the file if needed but
                                ' throws if the folder is missing, which ends the save in the
                                ' outer handler.
                                generate_txt()
                                System.IO.File.AppendAllText(gl_messages_file & "\Settlement.txt", Now.ToString() & "|" & escort & "|" & telegramstring & System.Environment.NewLine)
                                ' Sends the same text to the device id just logged.
                                Dim mms_response As String = RespondTelegramBot(telegramstring, escort)
                            End If
                        End If

                    End If
                Next

                ' Shown once after every row is processed; PerformClick then re-runs the refresh
                ' query so the grid shows the statuses as stored.
                Dim dlgbx As DialogResult = XtraMessageBox.Show("Status Successfully updated.")

                CmdRefresh.PerformClick()
            End If

        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Two-step lookup: selector 12 returns a YEAR that is put in gl_Year and passed to selector
    ''' 13, whose first row then sets gl_Year again along with the sequence number and start and
    ''' last date parts. An empty first result leaves every global untouched; an empty second result
    ''' leaves gl_Year already changed and the rest as before.
    ''' </summary>
    Private Sub generate_txt()
        Dim sSql As String = ""
        Dim vtwodigits As System.Data.DataTable
        Dim xdata As String = ""
        Dim ermsg As String = ""
        Try
            xdata = myData.getIpverification(gTokenauth, 12, "", "", "", "", "", "", "", "", "", strUsername, gUserName)
            vtwodigits = MainFunctions.GetDataTable(xdata, gUserName)
            If vtwodigits.Rows.Count = 0 Then
                Exit Sub
            End If
            ' ElementAtOrDefault(0) always finds a row here because the count was checked just
            ' above.
            gl_Year = vtwodigits.AsEnumerable().ElementAtOrDefault(0)("YEAR").ToString()
            vtwodigits = Nothing
            xdata = myData.getIpverification(gTokenauth, 13, "", "", "", "", "", gl_Year, "", "", "", strUsername, gUserName)
            vtwodigits = MainFunctions.GetDataTable(xdata, gUserName)
            If vtwodigits.Rows.Count = 0 Then
                Exit Sub
            End If
            gl_Year = vtwodigits.AsEnumerable().ElementAtOrDefault(0)("YEAR").ToString()
            gl_seqNumber = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("SEQ_NUMBER").ToString())
            gl_start_day = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("START_DAY").ToString())
            gl_last_day = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("LAST_DAY").ToString())
            gl_last_yyyy = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("LAST_YYYY").ToString())
            gl_last_mm = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("LAST_MM").ToString())
            gl_last_dd = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("LAST_DD").ToString())
            gl_start_yyyy = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("START_YYYY").ToString())
            gl_start_mm = Trim(vtwodigits.AsEnumerable().ElementAtOrDefault(0)("START_MM").ToString())
        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Try
            If XtraMessageBox.Show("Do you want to close the Module ?", "Closing an application: " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Must be set before Close, otherwise FormClosing would cancel this close as well.
                mbOpenForm = True
                MenuForm.mnuInPersonVer.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            MainFunctions.SystemErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles CmdExcel.Click
        ' Exports the main grid through GridFunctions, with the form passed as owner.
        GridFunctions.GridViewExportAction(GrVwMain, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Queries selector 14 for the focused client's CIFIRST_NAME, replaces dtDocuments with the
    ''' result and rewinds nIndexDocument to 0; grVwMain_FocusedRowChanged calls it on every focus
    ''' change.
    ''' </summary>
    Public Sub upload_document()
        Dim my_pointer As String = String.Empty
        Dim errTxt As String = String.Empty
        Dim clientCode As Object = GrVwMain.GetRowCellValue(GrVwMain.FocusedRowHandle, "CIFIRST_NAME")

        my_pointer = myData.getIpverification(gTokenauth, 14, "", "", "", CStr(clientCode), "", "", "", "", "", strUsername, gUserName)

        Dim vmap_url As String = CryptingEngine.Decrypt(gsassword, "YOUR_DECRYPTION_KEY")
        Dim vmap_password As String = CryptingEngine.Decrypt(guserpassword, "YOUR_DECRYPTION_KEY")
        dtDocuments = GetMultiMapDB(my_pointer, vmap_url, vmap_password, gMultiMapDb, errTxt, gUserName)

        nIndexDocument = 0
    End Sub

    ''' <summary>
    ''' Shows the document at nIndexDocument and then advances it, wrapping back to 0 when the index
    ''' reaches the row count; with three documents, clicks show rows 0, 1, 2, then 0 again.
    ''' ADVERT_DESC containing ID DOCUMENT in any case chooses the PDF viewer, anything else the
    ''' picture box.
    ''' </summary>
    Private Sub cmdnext_Click(sender As Object, e As EventArgs) Handles cmdnext.Click
        Dim vbytes() As Byte
        Dim vstream As New MemoryStream

        ' Only the picture is cleared up front; the PDF viewer keeps its document until another
        ' PDF is loaded.
        PctImageClient.Image = Nothing
        vstream = Nothing
        ' The wrap check runs before the read so the index is always within range when rows exist.
        If (nIndexDocument = dtDocuments.Rows.Count) Then
            nIndexDocument = 0
        End If
        If dtDocuments.Rows.Count > 0 Then
            If Not IsDBNull(dtDocuments.Rows(nIndexDocument)("CLIENT_DOCUMENT")) Then
                vbytes = CType(dtDocuments.Rows(nIndexDocument)("CLIENT_DOCUMENT"), Byte())
                vstream = New MemoryStream(vbytes)
                If vstream.Length > 0 Then
                    If dtDocuments.Rows(nIndexDocument)("ADVERT_DESC").ToString.Trim.ToUpper.Contains("ID DOCUMENT") Then

                        PctImageClient.Visible = False
                        PdfViewer1.Visible = True
                        PdfViewer1.Dock = DockStyle.Fill
                        PdfViewer1.LoadDocument(vstream)

                    Else

                        PdfViewer1.Visible = False
                        PctImageClient.Visible = True
                        PctImageClient.Dock = DockStyle.Fill

                        PctImageClient.Image = Image.FromStream(vstream)
                    End If

                Else
                    If dtDocuments.Rows(0)("ADVERT_DESC").ToString.Trim.Contains("ID DOCUMENT") Then
                    Else
                        PctImageClient.Image = Nothing
                    End If

                End If
            Else
                PctImageClient.Image = Nothing
            End If
        Else
            ' With no documents the index still increases below, but nothing is read until
            ' upload_document resets it for the next client.
            PctImageClient.Image = Nothing
        End If

        nIndexDocument += 1
    End Sub
End Class
