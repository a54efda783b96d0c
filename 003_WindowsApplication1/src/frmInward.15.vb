' Handles events on a form for inward and outward documents, and runs all of its lookups the same
' way: an objclsMasterClient method builds a query string from a numeric query type plus field
' values, and CreateDatatable runs it against connstring. strMode gates most handlers: email
' validation works only when a mode is set, while navigation, tab reloads and outward double-click
' work only outside add and edit, and the tab control cannot change pages during add or edit.
' dtInward feeds the record navigator, and clicking a document row writes its stored image to disk
' and unzips it into the documents folder. Option Compare Text makes every string "=" test here
' case-insensitive.
Option Compare Text
Imports System.IO
Imports Chilkat
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Rows back the inward navigator; column 0 holds the key passed to DisplayInwardRecords, and a
    ''' row's index is also used directly as the grid row handle.
    ''' </summary>
    Dim dtInward As DataTable
    ''' <summary>
    ''' Last tab index seen in SelectedPageChanged, used to pick which number field reloads the
    ''' inward record.
    ''' </summary>
    Dim ntabSelectPosition As Integer

    ''' <summary>
    ''' Supplies every query string used by the handlers; while it is Nothing, each call raises an
    ''' exception that the handlers pass to HandleException.
    ''' </summary>
    Dim objclsMasterClient As TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' Runs only when strMode is set: it rejects a blank value unless strEmailCheckMode allows it,
    ''' then checks the format with LD_EmailCheck, then, when Company(16) is "1", runs duplicate
    ''' query type 1. Any matching rows are shown in a modal grid before the user is asked whether
    ''' to continue.
    ''' </summary>
    Sub ctxtInEmailID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtInEmailID.Validating
        Try

            If strMode = "" Then Exit Sub
            If ctxtInEmailID.Text.ToString().Trim() = "" Then
                If strEmailCheckMode = "UNREADABLE_VALUE" Then Exit Sub
                Dim msgBlank As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Email Id Can't be blank." & vbNewLine, strAppName & " - " & vbCrLf & Me.Text, MessageBoxButtons.OK)
                ' Setting Cancel keeps focus in the email box until the value passes.
                e.Cancel = True
                ctxtInEmailID.Focus()
                Exit Sub
            End If
            If strMode = "" Then Exit Sub
            Dim msg As DialogResult
            Dim objCommonFunctions As New LDcommonFunctions
            If Not objCommonFunctions.LD_EmailCheck(ctxtInEmailID.Text, True) Then
                e.Cancel = True
                ctxtInEmailID.Focus()
                Exit Sub
            End If
            If Company(16) = "1" Then
                Dim dsstring As String
                ' The email is trimmed and upper-cased; PAN, client code and account type narrow
                ' the match, and an empty account type lookup makes EditValue Nothing, so ToString
                ' throws here.
                dsstring = objclsMasterClient.getInwardEMAILMOBILE(Company2, 1, ctxtInEmailID.Text.Trim.ToUpper, ctxtInPAN.Text.Trim, ctxtInClientCode.Text.Trim, leInAccountType.EditValue.ToString, connstring)
                Dim objdt As DataTable = CreateDatatable(dsstring, connstring)
                If objdt.Rows.Count > 0 Then

                    msg = DevExpress.XtraEditors.XtraMessageBox.Show("PAN ALREADY EXISTS FOR ANOTHER CLIENT ", strAppName & " - " & vbCrLf & Me.Text, MessageBoxButtons.OK)
                    Dim frmGrid As New frmdisplaygrid
                    frmGrid.Text = "Existing Client PAN Details"
                    frmGrid.grConClient.DataSource = objdt
                    frmGrid.StartPosition = FormStartPosition.CenterParent
                    frmGrid.ShowDialog(Me)

                    msg = DevExpress.XtraEditors.XtraMessageBox.Show("DO U WISH TO CONTINUE......?", strAppName & " - " & vbCrLf & Me.Text, MessageBoxButtons.YesNo)
                    ' Choosing No only puts focus back on the field; e.Cancel is not set on this
                    ' path, so focus can still move on.
                    If msg = Windows.Forms.DialogResult.No Then
                        ctxtInEmailID.Focus()
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the target row from the navigator's current position: NAV_BUTTON_1 goes to the
    ''' first row, _2 to the last, _3 one forward, _4 one back. For example, with 5 rows at position
    ''' 4, NAV_BUTTON_3 gives 5, which fails the range check, so nothing changes.
    ''' </summary>
    Private Sub DnFillDisplayIn_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DnFillDisplayIn.ButtonClick
        Try
            ' Single selection keeps the focused-row change below from selecting several rows.
            grvwInwardDetails.OptionsSelection.MultiSelect = False
            If strMode <> CST_ADD And strMode <> CST_EDIT Then
                Dim nPosition As Integer = DnFillDisplayIn.Position
                Select Case e.Button.ButtonType.ToString()
                    Case "NAV_BUTTON_1"
                        nPosition = 0
                    Case "NAV_BUTTON_2"
                        nPosition = dtInward.Rows.Count - 1
                    Case "NAV_BUTTON_3"
                        nPosition = nPosition + 1
                    Case "NAV_BUTTON_4"
                        nPosition = nPosition - 1
                End Select
                If nPosition >= 0 And nPosition <= dtInward.Rows.Count - 1 Then
                    DisplayInwardRecords(dtInward.Rows(nPosition)(0).ToString())
                    grvwInwardDetails.FocusedRowHandle = nPosition
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the document-type lookup from query type 10 the first time the control's handle is
    ''' created; the DataSource check stops the columns from being added again if the handle is
    ''' recreated.
    ''' </summary>
    Sub leInDocumentType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leInDocumentType.HandleCreated
        Dim strSelect As String = ""
        Try
            If leInDocumentType.Properties.DataSource Is Nothing Then
                strSelect = objclsMasterClient.getinwardValidation(Company2, 10, "", "", "", "", connstring)
                leInDocumentType.Properties.DataSource = CreateDatatable(strSelect, connstring).DefaultView
                leInDocumentType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                leInDocumentType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                Dim mColIndex1 As Integer = leInDocumentType.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IN_DOC_DESC", 20, "IN_DOC_DESC"))
                Dim mColIndex2 As Integer = leInDocumentType.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IN_DOC_ID", 10, "IN_DOC_ID"))

                leInDocumentType.Properties.DisplayMember = "IN_DOC_DESC"
                leInDocumentType.Properties.ValueMember = "IN_DOC_ID"

                ' The ID column stays in the column list because it is the ValueMember, but it is
                ' hidden from the popup.
                leInDocumentType.Properties.Columns("IN_DOC_ID").Visible = False
                leInDocumentType.Properties.ShowPopupShadow = False
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached with AddHandler; it shows the
    ''' current image in the shared frmMaximizeImage instance as a modal dialog.
    ''' </summary>
    Sub piceditDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If piceditDoc.Image Is Nothing Then Exit Sub
            frmMaximizeImage.PictureEdit1.Image = piceditDoc.Image
            frmMaximizeImage.Text = "DOC IMAGE"
            frmMaximizeImage.ShowDialog(Me)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves the DOCUMENT_ID column, checks the row above the focused one, so focused
    ''' row 3 checks row 2. On mandatory rows with flag Y or N and a blank ID, it warns and moves
    ''' focus back to that cell.
    ''' </summary>
    Private Sub grvwDocDetail_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwDocDetail.FocusedColumnChanged
        Try
            If grvwDocDetail.FocusedRowHandle < 0 Then Exit Sub
            Dim prevRow As Integer = grvwDocDetail.FocusedRowHandle - 1
            If e.PrevFocusedColumn.FieldName = "DOCUMENT_ID" Then
                If grvwDocDetail.GetRowCellValue(prevRow, "MANDATORY_YN") = 1 Then
                    If grvwDocDetail.GetRowCellValue(prevRow, "DOCUMENT_PROVIDED_FLAG").ToString().Trim() = "Y" Then
                        If grvwDocDetail.GetRowCellValue(prevRow, "DOCUMENT_ID").ToString.Trim = "" Then
                            Dim msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("MANDATORY DOCUMENT.", strAppName & " - " & vbCrLf & Me.Text)
                            grvwDocDetail.FocusedRowHandle = prevRow
                            grvwDocDetail.FocusedColumn = e.PrevFocusedColumn
                        End If
                    ElseIf grvwDocDetail.GetRowCellValue(prevRow, "DOCUMENT_PROVIDED_FLAG").ToString().Trim() = "N" Then
                        If grvwDocDetail.GetRowCellValue(prevRow, "DOCUMENT_ID").ToString.Trim = "" Then
                            Dim msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("NON MANDATORY DOCUMENT.", strAppName & " - " & vbCrLf & Me.Text)
                            grvwDocDetail.FocusedRowHandle = prevRow
                            grvwDocDetail.FocusedColumn = e.PrevFocusedColumn
                        ElseIf CDate(grvwDocDetail.GetRowCellValue(prevRow, "DOCUMENT_ID").ToString()) > _strSysDate Then
                            Dim msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("DOC DATE CAN'T BE GREATER THAN TODAY.", strAppName & " - " & vbCrLf & Me.Text)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the document number from the first column, fetches its image with query type 12, binds
    ''' it to piceditDoc, saves the bytes as a zip file and extracts that archive. Lines before the
    ''' Try are not covered by its handler.
    ''' </summary>
    Private Sub grvwDocDetail_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwDocDetail.RowCellClick
        Dim strSelect As String = ""
        Dim dt As New DataTable
        Dim zip As New Chilkat.Zip()
        Dim success As Long
        Dim Filepath As String
        Dim filenm As String
        Dim FileSelected As Integer

        FileSelected = grvwDocDetail.FocusedRowHandle
        Dim strDocNo As String = grvwDocDetail.GetRowCellValue(grvwDocDetail.FocusedRowHandle, grvwDocDetail.Columns(0).FieldName)
        ' With document number 5, for example, this gives LorrebexDocDB & "INW000000005docs.zip".
        Filepath = LorrebexDocDB & "INW00000000" & strDocNo & "docs.zip"
        filenm = strDocNo & "docs.zip"
        Dim id As String = grvwDocDetail.GetRowCellValue(FileSelected, "DOCUMENT_ID")
        Try
            strSelect = objclsMasterClient.getInward(Company2, 12, id, "", ctxtInAcSpecificCode.Text.ToString.Trim, "", connstring)
            dt = CreateDatatable(strSelect, connstring)
            If dt.Rows.Count > 0 Then
                piceditDoc.Image = Nothing
                piceditDoc.DataBindings.Clear()
                ' Binding to the table shows the DOC_IMG value of its current row, which is row 0
                ' right after loading.
                piceditDoc.DataBindings.Add(New Binding("Image", dt, "DOC_IMG"))
                Dim dr As DataRow = dt.Rows(0)
                ' With document number 5, the bytes are written to LorrebexDocs &
                ' "PDD000000005docs.zip", and FileMode.Create replaces any earlier copy.
                Dim fs As New FileStream(LorrebexDocs & "PDD00000000" & filenm, FileMode.Create, FileAccess.ReadWrite)
                Dim data As Byte()
                Try
                    ' The cell value must be a Byte array, so a DBNull image throws here; the
                    ' Finally still closes the file.
                    data = dt.Rows(0)("DOC_IMG")
                    fs.Write(data, 0, data.Length)
                Finally
                    fs.Close()
                End Try
                fs = Nothing
                data = Nothing
                dr = Nothing
            End If
            success = zip.UnlockComponent("CHILKAT_UNLOCK_CODE")
            ' Chilkat puts its temporary files in the same documents folder.
            zip.TempDir = LorrebexDocs
            Dim strpassword As String = ""
            ' When the query returned no rows, nothing is written, so no archive is opened.
            If dt.Rows.Count = 0 Then Exit Sub
            zip.OpenZip(LorrebexDocs & "PDD00000000" & filenm)
            ' Entries are extracted into the path LorrebexDocs & "INW00000000", and the result is
            ' held in nUnzipResult.
            Dim nUnzipResult As Integer = zip.UnzipInto(LorrebexDocs & "INW00000000")

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub TabMain_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles TabMain.SelectedPageChanged
        ntabSelectPosition = TabMain.SelectedTabPageIndex
        ' The index is compared with the string "2", which Visual Basic converts for the
        ' comparison; page 2 turns on the outward filter and print controls.
        If TabMain.SelectedTabPageIndex = "2" Then
            DtOutFromDate.Enabled = True
            dtOutToDate.Enabled = True
            LeCourierName1.Enabled = True
            ChkPrint.Enabled = True
            nchkSelectAllClient.Enabled = True
            ctxtPODno.Enabled = True
        ElseIf ntabSelectPosition = 1 And strMode <> CST_ADD And strMode <> CST_EDIT Then
            ' Outside add and edit, opening page 1 reloads the inward record from the number in
            ' ntxtInwardNo.
            getInward(Me.ntxtInwardNo.Text.ToString.Trim)
        ElseIf ntabSelectPosition = 2 And strMode <> CST_ADD And strMode <> CST_EDIT Then
            getInward(Me.ctxtoutInNo.Text.ToString.Trim)
        End If

    End Sub

    Private Sub TabMain_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles TabMain.SelectedPageChanging
        ' Cancelling the change keeps the user on the current page while a record is being added
        ' or edited.
        If strMode = CST_ADD Or strMode = CST_EDIT Then e.Cancel = True
    End Sub


    ''' <summary>
    ''' Acts only when the first grid column is DOC_FOR_NO and the focused row has a non-blank value
    ''' there; it loads courier details, then the inward record.
    ''' </summary>
    Private Sub grvwOutwardDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwOutwardDetails.DoubleClick
        Try

            If strMode <> CST_ADD And strMode <> CST_EDIT Then
                Dim rHandle As Integer = grvwOutwardDetails.FocusedRowHandle
                If rHandle < 0 Then Exit Sub
                If grvwOutwardDetails.Columns(0).FieldName <> "DOC_FOR_NO" Then Exit Sub
                If grvwOutwardDetails.GetRowCellValue(rHandle, "DOC_FOR_NO").ToString.Trim = "" Then Exit Sub
                getCourierDetl(grvwOutwardDetails.GetRowCellValue(rHandle, "DOC_FOR_NO"))
                getInward(grvwOutwardDetails.GetRowCellValue(rHandle, "DOC_FOR_NO"))
                ' The navigator uses the data source row index, which can differ from the row
                ' handle when the grid is sorted or grouped.
                DnFillDisplayOut.Position = grvwOutwardDetails.GetDataSourceRowIndex(rHandle)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
End Class
