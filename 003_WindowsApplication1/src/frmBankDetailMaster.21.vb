' Handles the bank-detail form's grid and editor events. It checks rows of grVwldbankdetails,
' loads a blank multi-firm bank grid, steps through loaded records with the DNFillDisplay
' navigator, and works out mode, account-type and POA values that are written into row 0 of
' grVwldbankdetails or grvwMFBankDetails. fillDneFillDisplay fills sgsqLDdataSet, which the
' navigator handler then indexes, so the load must run before the navigator is used. Option
' Compare Text makes every string comparison here case-insensitive, including the "CREDIT", "BANK"
' and "LD Bank Detail" tests. Every method sends caught exceptions to CustomExceptionHandling with
' this form.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR.NotifyMessage

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Records shown through the navigator. Column 0 of each row is the key passed to
    ''' DNAfterDisplay.
    ''' </summary>
    Dim sgsqLDdataSet As DataTable
    Dim commonfuncs As LDcommonFunctions
    ''' <summary>
    ''' When empty, most handlers return at once. ctxtnsdlAddress3_Validating is the one handler
    ''' that ignores it.
    ''' </summary>
    Dim frmAction As String
    ''' <summary>
    ''' Display caption of the group chosen in grVwMultifirmDetails. It is passed on when the wait
    ''' panel is closed.
    ''' </summary>
    Dim moredetailinfo As String
    ''' <summary>
    ''' Together with LopMode = "1", this decides whether the POA flag is copied into the multi-firm
    ''' editor and grid.
    ''' </summary>
    Dim iscreatemultiform As Boolean
    Dim cldclientInfo As TORVEDOR.clsClientMaster


    Private Sub ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwldbankdetails.ValidateRow
        Try
            If frmAction = "" Then Return

            ' True only when the focused row is the last row of the view. That row gets defaults
            ' once it has an account number. Every other row goes through the locked-account check
            ' instead.
            If Me.grVwldbankdetails.RowCount - 1 = grVwldbankdetails.FocusedRowHandle Then

                Dim row As Integer = grVwldbankdetails.FocusedRowHandle
                If Not grVwldbankdetails.GetRowCellValue(row, gridColNames.BankDetails.Default_Bank_Account_No).ToString.Trim = "" Then
                    ' Late-bound call on the sender view. It closes the active editor so its
                    ' pending value is in the row before UpdateCurrentRow commits it.
                    sender.HideEditor()

                    Dim result As Boolean = grVwldbankdetails.UpdateCurrentRow

                    ' The commit can change the row count, so focus and row are taken again from
                    ' the new count. The three defaults below then land on the last row.
                    Me.grVwldbankdetails.FocusedRowHandle = grVwldbankdetails.RowCount - 1
                    row = grVwldbankdetails.RowCount - 1

                    ' New accounts start with POA flag "0", mode CREDIT and default-bank flag "0".
                    grVwldbankdetails.SetRowCellValue(row, gridColNames.BankDetails.ldbankpoaflag, "0")
                    grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, gridColNames.BankDetails.ldbankdefaultmode, "CREDIT")
                    grVwldbankdetails.SetRowCellValue(row, gridColNames.BankDetails.default_bankflag, "0")
                End If
            Else
                Dim row As Integer = Me.grVwldbankdetails.FocusedRowHandle
                ' Option Compare Text makes this test case-insensitive, so "a" counts as "A". An
                ' account with status A is locked unless filpaccountSt is "1". The user sees a
                ' message here, and the row is marked invalid so the edit is not committed.
                If grVwldbankdetails.GetRowCellValue(row, gridColNames.BankDetails.waccountSt).ToString.Trim = "A" And grVwldbankdetails.GetRowCellValue(row, gridColNames.BankDetails.filpaccountSt).ToString.Trim <> "1" Then

                    Dim Choice As DialogResult = XtraMessageBox.Show("Account No Cant be Updated. Kindly Add new Account")
                    e.Valid = False
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub


    Private Sub fillinvoiceid(ByRef vFirmID As String)
        Dim vInvoiceid As Integer = 0
        Dim sgsqlcode As New DataTable
        Dim sgsqlstr As String = ""
        Dim strinvoiceid As String = ""
        Try

            ' Editing and both containers are switched on for every firm ID, before the firm ID is
            ' checked.
            Me.grVwldbankdetails.OptionsBehavior.Editable = True
            Me.grpLDDetails.Enabled = True
            Me.grConldbankdetails.Enabled = True

            Select Case vFirmID
                Case FirmNames.multifirm
                    ' The blank grid is loaded only for the multi-firm ID and only while that grid
                    ' has no rows. A second call keeps rows already entered.
                    If grvwMFBankDetails.RowCount = 0 Then
                        sgsqlcode = Nothing
                        sgsqlstr = cldclientInfo.getLDBlankgrid(LODRD_ID, 2, formId)
                        sgsqlcode = getdata(sgsqlstr, formId)
                        Me.grConMFBankDetails.DataSource = sgsqlcode.DefaultView
                    End If
            End Select

        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub


    Private Sub fillDneFillDisplay()
        Try
            Dim strRcode As String = ""
            Dim lstrsql As String = cldclientInfo.getfilldnanddisplay(LODRD_ID, 1, formId)
            sgsqLDdataSet = getdata(lstrsql, formId)
            ' The navigator is bound only to a non-empty result. With zero rows it keeps its
            ' previous source.
            If sgsqLDdataSet IsNot Nothing Then
                If sgsqLDdataSet.Rows.Count > 0 Then
                    Me.DNFillDisplay.DataSource = sgsqLDdataSet.DefaultView
                End If
            End If

            ' The navigator is hidden whether or not anything was loaded.
            Me.DNFillDisplay.Visible = False
        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Starts from the navigator's current position. A button type that matches none of the
            ' four constants leaves the position unchanged, so the current record is shown again.
            Dim ncurrentrow As Integer = Me.DNFillDisplay.Position
            Dim nexecutecase As String = e.Button.ButtonType.ToString
            Select Case nexecutecase
                Case DNControlButtons.DNFirst
                    ncurrentrow = 0
                Case DNControlButtons.DNLast
                    ncurrentrow = sgsqLDdataSet.Rows.Count - 1
                Case DNControlButtons.DNNext
                    ncurrentrow = ncurrentrow + 1
                Case DNControlButtons.DNPrevious
                    ncurrentrow = ncurrentrow - 1
            End Select
            ' Keeps the index inside the loaded rows. For example, with 3 rows at position 2, Next
            ' gives 3. Since 3 is not ≤ 2, nothing is cleared or shown.
            If ncurrentrow >= 0 And ncurrentrow <= sgsqLDdataSet.Rows.Count - 1 Then
                ' Controls are cleared first so the values of the previous record do not stay in
                ' fields the next record leaves empty.
                commonfuncs.LD_ClearControls(Me)
                DNAfterDisplay(sgsqLDdataSet.Rows(ncurrentrow)(0).ToString)
            End If
        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub


    Private Sub grVwMultifirmDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMultifirmDetails.CellValueChanged
        Try
            If frmAction = "" Then Return
            ' The cell text is compared with the number 1, which means a value of "1". Only then
            ' is the group layout changed and the wait panel closed.
            If grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, gridColNames.ChangeGroupGridColumns.GridColumnName).ToString = 1 Then
                Me.Cursor = Cursors.WaitCursor
                moredetailinfo = grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, gridColNames.ChangeGroupGridColumns.GridColumnDispCaptions).ToString
                ChangedGroupLayoutControl(sender, e)
                CallWaitFormPanelClosure(ProgressBarConstants.CloseMethod, moredetailinfo, "1")
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub


    Private Sub leldbankdefaultmode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldbankdefaultmode.Validating
        If frmAction = "" Then Return
        Try
            ' This block runs only when row 0 has a bank name.
            If lstrPLA_ACTNO(16) = "LD Bank Detail" Then
                If grVwldbankdetails.GetRowCellValue(0, gridColNames.BankDetails.ldBankName).ToString.Trim <> "" Then
                    If Me.leldBankName.EditValue.ToString.Trim = PlaceholderValues.CreditMode Then
                        Me.leldbankdefaultmode.Text = "CREDIT"
                        Me.leldbankdefaultmode.EditValue = "CREDIT"
                        grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, "CREDIT")
                    Else

                        If ctxtldbankmicr.Text <> "" Then
                            Me.leldbankdefaultmode.Text = "CASH"
                            Me.leldbankdefaultmode.EditValue = "CASH"
                            grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, "CASH")
                        Else
                            Me.leldbankdefaultmode.Text = "DEFAULT"
                            Me.leldbankdefaultmode.EditValue = "DEFAULT"
                            grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, "DEFAULT")
                        End If
                    End If
                End If
            End If
            ' This block runs whenever the block above does, and it writes the same editor and
            ' grid cell, so its choice is the one that stays. CREDIT is chosen if the bank name is
            ' either placeholder value. Otherwise any non-empty MICR text gives CASH. With no MICR
            ' text, the result is DEFAULT.
            If lstrPLA_ACTNO(16) = "LD Bank Detail" Then
                If Me.leldBankName.EditValue.ToString.Trim = PlaceholderValues.CreditMode _
                       Or Me.leldBankName.EditValue.ToString.Trim = PlaceholderValues.DefaultString Then
                    Me.leldbankdefaultmode.Text = "CREDIT"
                    Me.leldbankdefaultmode.EditValue = "CREDIT"

                    grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, "CREDIT")
                Else

                    If ctxtldbankmicr.Text <> "" Then
                        Me.leldbankdefaultmode.Text = "CASH"
                        Me.leldbankdefaultmode.EditValue = "CASH"

                        grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, "CASH")
                    Else
                        Me.leldbankdefaultmode.Text = "DEFAULT"
                        Me.leldbankdefaultmode.EditValue = "DEFAULT"

                        grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, "DEFAULT")
                    End If
                End If
            End If


            ' When row 0 has an account-number value, the chosen mode is mirrored into the
            ' multi-firm editor and written back to row 0.
            If Not grVwldbankdetails.GetRowCellValue(0, gridColNames.BankDetails.Default_Bank_Account_No) Is Nothing Then
                Me.leMFbankdefaultmode.EditValue = Me.leldbankdefaultmode.Text
                Me.leMFbankdefaultmode.Text = Me.leldbankdefaultmode.Text
                grVwldbankdetails.SetRowCellValue(0, gridColNames.BankDetails.ldbankdefaultmode, Me.leldbankdefaultmode.EditValue)
            End If

        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub


    Private Sub leMFbankactype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leMFbankactype.Validating
        Try
            If frmAction = "" Then Return
            ' The numeric code for the account type: DEMAT ACCOUNT gives 1, MUTUAL FUND gives 2,
            ' BANK gives 3. Any other text keeps 0 and leaves EditValue as it was.
            Dim maciryptionflag As Integer = 0
            If Me.leMFbankactype.Text = "DEMAT ACCOUNT" Then
                Me.leMFbankactype.EditValue = 1
                maciryptionflag = 1
            ElseIf Me.leMFbankactype.Text = "MUTUAL FUND" Then
                Me.leMFbankactype.EditValue = 2
                maciryptionflag = 2
            ElseIf Me.leMFbankactype.Text = "BANK" Then
                Me.leMFbankactype.EditValue = 3
                maciryptionflag = 3
            End If

            ' Both the type text and its code go to row 0 of the multi-firm grid only when the
            ' text is not blank.
            If Me.leMFbankactype.Text.ToString.Trim <> "" Then
                grvwMFBankDetails.SetRowCellValue(0, gridColNames.BankDetails.actype, leMFbankactype.Text)
                grvwMFBankDetails.SetRowCellValue(0, gridColNames.BankDetails.encryptionflag, maciryptionflag)
            End If

        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub


    Private Sub leldbankpoaflag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldbankpoaflag.Validating
        Try
            If frmAction = "" Then Return

            ' Normalised to "0" for empty or "0", and to "1" for any other text. The grid column
            ' is found through its FieldName.
            If Me.leldbankpoaflag.Text = "" Or Me.leldbankpoaflag.Text = "0" Then
                grVwldbankdetails.SetRowCellValue(0, Me.grVwldbankdetails.Columns(gridColNames.BankDetails.poaflag).FieldName, "0")
            Else
                grVwldbankdetails.SetRowCellValue(0, Me.grVwldbankdetails.Columns(gridColNames.BankDetails.poaflag).FieldName, "1")
            End If

            ' The multi-firm copy takes the raw editor text, not the normalised "0" or "1".
            If LopMode = "1" And iscreatemultiform Then
                Me.leMFbankpoaflag.EditValue = Me.leldbankpoaflag.EditValue
                Me.leMFbankpoaflag.Text = Me.leldbankpoaflag.Text
                Me.leMFbankpoaflag.EditValue = Me.leldbankpoaflag.Text
                grvwMFBankDetails.SetRowCellValue(0, gridColNames.BankDetails.poaflag, Me.leMFbankpoaflag.Text)
            End If
        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try

    End Sub

    Private Sub ctxtnsdlAddress3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlAddress3.Validating
        Try
            If Me.ctxtnsdlAddress3.Text.ToString.Trim <> "" Then
                If Me.ctxtnsdlAddress1.Text.ToString.Trim = "" Then
                    ' The caption joins the message constant with the form's own Text.
                    Dim Choice As DialogResult = XtraMessageBox.Show(FormMessages.OperationWithoutFilling, FormMessages.EnterAddress & Text, MessageBoxButtons.OK)
                    Me.ctxtnsdlAddress1.Focus()
                    Exit Sub
                End If
                If Me.ctxtnsdlAddress2.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(FormMessages.OperationWithoutScheme, FormMessages.EnterAddress & Text, MessageBoxButtons.OK)
                    Me.ctxtnsdlAddress2.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CustomExceptionHandling(ex, Me)
        End Try
    End Sub

End Class
