' Event handlers for a bank-details form that keep a DevExpress grid of bank rows in step with the
' standalone editors and lookups around it. Pressing F2 in the IFSC or code cell opens a shared
' search dialog; the search kind and the current code are passed to it through globals, and the
' chosen entry comes back as one delimited string that is split into the row's LDCODE and IFSCCODE
' cells. Validating handlers copy the UPI id and bank status into grid row 0, and set the
' default-mode value from the bank name and MICR text, depending on gFormatId(16). Account-number
' edits are checked against payment reconciliation records, and a button shows the stored
' signature image in a shared dialog. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports System.IO
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While this is empty, both F2 search handlers return at once without opening the dialog.
    ''' </summary>
    Dim pcOldBankCode As String
    ''' <summary>
    ''' Passed with the account type to SaveSignDetail when the signature is shown.
    ''' </summary>
    Dim nAcno As Integer
    Dim pobjClientMaster As clsClientMaster
    Dim pobjclsMasterLookup As clsMasterLookup

    ''' <summary>
    ''' Acts only on F2, only when the focused column is IFSCCODE, and only on a data row; negative
    ''' row handles are skipped.
    ''' </summary>
    Private Sub reptxtIFSCCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reptxtIFSCCode.KeyDown
        Dim obj As New frmCommonSearch
        Dim koldBankId As String = ""

        Try
            If pcOldBankCode = "" Then
                Exit Sub
            End If
            Dim lnRowHandle As Integer
            lnRowHandle = grVwldbankdetails.FocusedRowHandle

            If lnRowHandle < 0 Then Exit Sub

            If grVwldbankdetails.FocusedColumn.FieldName = "IFSCCODE" Then

                If e.KeyCode = Keys.F2 Then
                    Dim lcItem() As String
                    ' The search kind goes through the global gLbid and the row's current code
                    ' through gLC, both set before the dialog opens; gLbid is cleared right after
                    ' it closes.
                    gLbid = "IFSCCODE"
                    ' If LDCODE is DBNull, gLC is left holding whatever value it had before.
                    If IsDBNull(grVwldbankdetails.GetRowCellValue(lnRowHandle, "LDCODE")) = False Then
                        gLC = UCase(Trim(grVwldbankdetails.GetRowCellValue(lnRowHandle, "LDCODE")))
                    End If

                    Dim OK As DialogResult = obj.ShowDialog(Me)
                    gLbid = ""
                    If obj.pcSearchRetString <> "" Then
                        ' The returned fields are separated by "@#@"; part 1 goes to LDCODE and
                        ' part 2 to IFSCCODE, and part 0 is not used, so "a@#@B1@#@C2" sets LDCODE
                        ' "B1" and IFSCCODE "C2". A string with fewer than three parts raises an
                        ' index error that the Catch reports.
                        lcItem = Split(obj.pcSearchRetString, "@#@")
                        grVwldbankdetails.SetRowCellValue(lnRowHandle, "LDCODE", lcItem(1).ToString.Trim)
                        grVwldbankdetails.SetRowCellValue(lnRowHandle, "IFSCCODE", lcItem(2).ToString.Trim)
                    End If
                End If

            End If
        Catch ex As Exception
            Call ExceptionMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the IFSC search, but started from the LDCODE column with gLbid set to
    ''' "MICRCODE"; it fills the same two cells and passes Me to ExceptionMsg.
    ''' </summary>
    Private Sub reptxtMicrCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reptxtMicrCode.KeyDown
        Dim obj As New frmCommonSearch
        Try
            If pcOldBankCode = "" Then
                Exit Sub
            End If
            Dim lnRowHandle As Integer
            lnRowHandle = grVwldbankdetails.FocusedRowHandle

            If lnRowHandle < 0 Then Exit Sub

            If grVwldbankdetails.FocusedColumn.FieldName = "LDCODE" Then

                If e.KeyCode = Keys.F2 Then
                    Dim lcItem() As String
                    gLbid = "MICRCODE"
                    If IsDBNull(grVwldbankdetails.GetRowCellValue(lnRowHandle, "LDCODE")) = False Then
                        gLC = UCase(Trim(grVwldbankdetails.GetRowCellValue(lnRowHandle, "LDCODE")))
                    End If

                    obj.ShowDialog(Me)
                    gLbid = ""
                    If obj.pcSearchRetString <> "" Then
                        lcItem = Split(obj.pcSearchRetString, "@#@")
                        grVwldbankdetails.SetRowCellValue(lnRowHandle, "LDCODE", lcItem(1).ToString.Trim)
                        grVwldbankdetails.SetRowCellValue(lnRowHandle, "IFSCCODE", lcItem(2).ToString.Trim)
                    End If
                End If

            End If
        Catch ex As Exception
            Call ExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the UPI id into grid row 0, whichever row has focus, and only when both the bank name
    ''' and the UPI text are non-empty.
    ''' </summary>
    Private Sub ctxtldmbankupiid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldmbankupiid.Validating
        Try
            If leldBankName.Text = "" Then Exit Sub
            If ctxtldmbankupiid.Text = "" Then Exit Sub
            grVwldbankdetails.SetRowCellValue(0, "LDMBANKUPIID", ctxtldmbankupiid.Text)

        Catch ex As Exception
            Call ExceptionMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the status lookup the first time its handle is created; the DataSource check stops the
    ''' column from being added again if the handle is re-created.
    ''' </summary>
    Private Sub leldbankstatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldbankstatus.HandleCreated
        Dim strQuery As String = ""
        Dim lcErrorMsg As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' The query text comes from getLDbanklookup with selector 5, and its result's
                    ' DefaultView is bound with LDBANKSTATUS as both the display value and the
                    ' stored value.
                    strQuery = pobjclsMasterLookup.getLDbanklookup(gConnectionString, 5, "", UserID)
                    .Properties.Columns.Add(New LookUpColumnInfo("LDBANKSTATUS", 10, "Bank Status"))
                    .Properties.DataSource = (clsGeneral.FillDataReader(strQuery, gDBUserName, gDBPassword, gDBServer(0), lcErrorMsg, UserID)).DefaultView
                    .Properties.DisplayMember = "LDBANKSTATUS"
                    .Properties.ValueMember = "LDBANKSTATUS"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoFilter
                End If
            End With
        Catch ex As Exception
            Call ExceptionMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the status text into row 0 only under the "gLDForm" format.
    ''' </summary>
    Private Sub leldbankstatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldbankstatus.Validating
        If gFormatId(16) = "gLDForm" Then
            grVwldbankdetails.SetRowCellValue(0, "LDBANKSTATUS", leldbankstatus.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Runs for every cell edit, but only checks when the focused column is LDMACCOUNTNUMBER and
    ''' both LDMTYPE and the account number on that row are non-null.
    ''' </summary>
    Private Sub grVwldbankdetails_ValidatingEditor(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles grVwldbankdetails.ValidatingEditor
        If IsDBNull(grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "LDMTYPE")) Then
        ElseIf IsDBNull(grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "LDMACCOUNTNUMBER")) Then
        Else
            If grVwldbankdetails.FocusedColumn.FieldName = "LDMACCOUNTNUMBER" Then
                Dim daBankDt As New DataTable
                Dim lcErrormsg As String
                ' Firm, client code, the row's LDCOD and the account number build a query string,
                ' which GetRecord runs; any non-empty result counts as a match.
                lcErrormsg = pobjClientMaster.validateBankInPayreco(gConnectionString, 1, leFirm.EditValue, ctxtLdCode.Text.Trim, grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "LDCOD").ToString.Trim, grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "LDMACCOUNTNUMBER").ToString.Trim, UserID)

                Dim obj As New clsValidate
                Dim sql As String = obj.GetRecord(lcErrormsg, UserID)
                If sql <> "" Then
                    ' Only informs the user; e.Valid is not changed, so the edit is still
                    ' accepted.
                    XtraMessageBox.Show("This bank account already exists in payment reconciliation.", "Information of " & Me.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same duplicate check for multi-firm rows, except that the firm code comes from each row's
    ''' LDFIRMCODE and no user id is passed.
    ''' </summary>
    Private Sub grvwMFBankDetails_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles grVwMultifirmDetails.ValidatingEditor
        If IsDBNull(grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "LDMTYPE")) Then
        ElseIf IsDBNull(grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "LDMACCOUNTNUMBER")) Then
        Else
            If grvwMFBankDetails.FocusedColumn.FieldName = "LDMACCOUNTNUMBER" Then
                Dim daBankDt As New DataTable
                Dim lcErrormsg As String
                lcErrormsg = pobjClientMaster.validateBankInPayreco(gConnectionString, 1, grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "LDFIRMCODE").ToString.Trim, ctxtLdCode.Text.Trim, grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "LDCOD").ToString.Trim, grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "LDMACCOUNTNUMBER").ToString.Trim, Nothing)

                Dim obj As New clsValidate
                Dim sql As String = obj.GetRecord(lcErrormsg, 0)
                If sql <> "" Then
                    XtraMessageBox.Show("This bank account already exists in payment reconciliation.", "Information of " & Me.Text)
                End If
            End If
        End If
    End Sub

    Private Sub CmdShowSign_Click(sender As Object, e As EventArgs) Handles CmdShowSign.Click
        ' Cleared first so a signature from a previous account does not stay in the shared dialog.
        frmSignatures.PictureEdit1.Image = Nothing
        Dim filestream As MemoryStream = SaveSignDetail(leAcType.Text, nAcno, UserID)
        ' An empty stream means no stored signature, so the picture stays blank.
        If filestream.Length > 0 Then
            frmSignatures.PictureEdit1.Image = Image.FromStream(filestream)
        Else
            frmSignatures.PictureEdit1.Image = Nothing
        End If
        frmSignatures.boolsignature = True

        Dim lcOK As DialogResult = frmSignatures.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Sets the default mode both as Text and as EditValue, so the editor shows and stores the same
    ''' value.
    ''' </summary>
    Private Sub leldBankName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldBankName.Validating
        If gFormatId(16) = "gLDForm" Then
            ' Under gLDForm the mode is only changed when row 0 already has an IFSC code. A bank
            ' name of "D[BANK NAME]" gives Available, otherwise any MICR text gives Yes, and no
            ' MICR text gives No.
            If grVwldbankdetails.GetRowCellValue(0, "IFSCCODE").ToString.Trim <> "" Then
                If Convert.ToString(leldBankName.EditValue).Trim = "D[BANK NAME]" Then
                    leldbankdefaultmode.Text = "Available"
                    leldbankdefaultmode.EditValue = "Available"
                ElseIf Not ctxtldbankmicr.Text = "" Then
                    leldbankdefaultmode.Text = "Yes"
                    leldbankdefaultmode.EditValue = "Yes"
                Else
                    leldbankdefaultmode.Text = "No"
                    leldbankdefaultmode.EditValue = "No"
                End If
            End If
        End If

        ' Under gLNForm there is no IFSC check, and "DILFERENT" also gives Available; because of
        ' Option Compare Text, "d[bank name]" matches too.
        If gFormatId(16) = "gLNForm" Then
            If Convert.ToString(leldBankName.EditValue).Trim = "D[BANK NAME]" Or Convert.ToString(leldBankName.EditValue).Trim = "DILFERENT" Then
                leldbankdefaultmode.Text = "Available"
                leldbankdefaultmode.EditValue = "Available"
            ElseIf Not ctxtldbankmicr.Text = "" Then
                leldbankdefaultmode.Text = "Yes"
                leldbankdefaultmode.EditValue = "Yes"
            Else
                leldbankdefaultmode.Text = "No"
                leldbankdefaultmode.EditValue = "No"
            End If
        End If
    End Sub

End Class
