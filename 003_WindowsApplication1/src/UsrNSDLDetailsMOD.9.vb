' Holds the validation handlers of a DevExpress user control for NSDL client details, most of
' which act only when the parent form's loClientForm._ldfromexternal is non-empty. With Option
' Compare Text every string comparison here ignores case. The address handlers keep lines filled
' from the top, and the category handler toggles the saral checkbox and the general-info minor
' flag. The fee grid handler confirms and deletes rows, the alternate email handler checks and
' then encrypts its value, and the closure reason lookup loads its data once, when its handle is
' created.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtnsdlbankaddress3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtnsdlbankaddress3.Validated
        Try
            ' In VB a Nothing string compares equal to "", so a missing value also exits here, as
            ' in the other guarded handlers.
            If loClientForm._ldfromexternal = "" Then Exit Sub

            If sender.Text.Trim <> "" Then
                If ctxtnsdlbankaddress2.Text.Trim = "" Then
                    Dim ldmessage As New DialogResult
                    ' The DialogResult is never read; the box only informs the user.
                    ldmessage = XtraMessageBox.Show("Please Enter data in Mandatory field", "melveRo")
                    Me.ctxtnsdlbankaddress2.Text = sender.Text
                    sender.Text = ""
                    Me.ctxtnsdlbankaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Same move-up rule as the bank address handler, applied to the ctxtnsdlshaddr2/3 pair.
    ''' </summary>
    Private Sub ctxtnsdlshaddr3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtnsdlshaddr3.Validated
        Try
            If loClientForm._ldfromexternal = "" Then Exit Sub
            If sender.Text.Trim <> "" Then
                If ctxtnsdlshaddr2.Text.Trim = "" Then
                    Dim ldmessage As New DialogResult
                    ldmessage = XtraMessageBox.Show("Please Enter data in Mandatory field", "melveRo")
                    Me.ctxtnsdlshaddr2.Text = sender.Text
                    sender.Text = ""
                    Me.ctxtnsdlshaddr2.Focus()
                End If
            End If
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same move-up rule, applied to the ctxtnsdlthaddr2/3 pair.
    ''' </summary>
    Private Sub ctxtnsdlthaddr3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtnsdlthaddr3.Validated
        Try
            If loClientForm._ldfromexternal = "" Then Exit Sub
            If sender.Text.Trim <> "" Then
                If ctxtnsdlthaddr2.Text.Trim = "" Then
                    Dim ldmessage As New DialogResult
                    ldmessage = XtraMessageBox.Show("Please Enter data in Mandatory field", "melveRo")
                    Me.ctxtnsdlthaddr2.Text = sender.Text
                    sender.Text = ""
                    Me.ctxtnsdlthaddr2.Focus()
                End If
            End If
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same move-up rule, applied to the ctxtnsdlforeignaddress2/3 pair.
    ''' </summary>
    Private Sub ctxtnsdlforeignaddress3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtnsdlforeignaddress3.Validated
        Try
            If loClientForm._ldfromexternal = "" Then Exit Sub
            If sender.Text.Trim <> "" Then
                If ctxtnsdlforeignaddress2.Text.Trim = "" Then
                    Dim ldmessage As New DialogResult
                    ldmessage = XtraMessageBox.Show("Please Enter data in Mandatory field", "melveRo")
                    Me.ctxtnsdlforeignaddress2.Text = sender.Text
                    sender.Text = ""
                    Me.ctxtnsdlforeignaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same move-up rule, applied to the ctxtnsdlnmguardianaddress2/3 pair.
    ''' </summary>
    Private Sub ctxtnsdlnmguardianaddress3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtnsdlnmguardianaddress3.Validated
        Try

            If loClientForm._ldfromexternal = "" Then Exit Sub
            If sender.Text.Trim <> "" Then
                If ctxtnsdlnmguardianaddress2.Text.Trim = "" Then
                    Dim ldmessage As New DialogResult
                    ldmessage = XtraMessageBox.Show("Please Enter data in Mandatory field", "melveRo")
                    Me.ctxtnsdlnmguardianaddress2.Text = sender.Text
                    sender.Text = ""
                    Me.ctxtnsdlnmguardianaddress2.Focus()
                End If
            End If
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorysubtype_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lensdlcategorysubtype.Validated
        If loClientForm._ldfromexternal = "" Then Exit Sub

        ' These two compares use the untrimmed text, while the STAFF compare below trims first;
        ' under Option Compare Text, "minor-demat" also matches.
        If lensdlcategorysubtype.Text = "MINOR-DEMAT" Or lensdlcategorysubtype.Text = "MINOR_RPP" Then

            ' For a minor subtype the minor flag on the general info control is cleared rather
            ' than set.
            If loClientForm.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                loClientForm.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
            End If
            ' Saral stays enabled only for the STAFF subtype; every other value, including blank,
            ' disables it.
            chknsdlsaral.Enabled = False
        ElseIf lensdlcategorysubtype.Text.Trim = "STAFF (0 Brokerage)" Then
            chknsdlsaral.Enabled = True
        Else
            chknsdlsaral.Enabled = False
        End If
    End Sub

    Private Sub repochknsdlfeedel_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repochknsdlfeedel.EditValueChanged
        Try
            With Me.grvwnsdlfeesdetails
                ' Ticking Select on the row with handle 0 never triggers a delete.
                If .FocusedRowHandle = 0 Then
                    Exit Sub
                End If
                If .FocusedColumn.FieldName = "Select" Then

                    If CType(sender, CheckEdit).Checked = True Then
                        If XtraMessageBox.Show("Are You Sure You Want To Delete this row? ", "melveRo", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            .DeleteRow(.FocusedRowHandle)
                            .RefreshData()
                            ' After the delete, the row now last in the view is marked Editable
                            ' "Y".
                            .SetRowCellValue(.RowCount - 1, "Editable", "Y")
                        Else
                            ' On No, the cell goes back to 0, and closing and validating the
                            ' editor makes the grid keep the unchecked value.
                            .SetRowCellValue(.FocusedRowHandle, "Select", 0)
                            .CloseEditor()
                            .ValidateEditor()
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try
    End Sub

    Private Sub ntxtnsdladvanceamt_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtnsdladvanceamt.Validating
        If loClientForm._ldfromexternal = "" Then Exit Sub
        ' A blank advance amount is filled with 500000. e.Cancel is never set, so focus can still
        ' leave.
        If Me.ntxtnsdladvanceamt.Text.ToString.Trim = "" Then Me.ntxtnsdladvanceamt.Text = "500000"
    End Sub

    Private Sub ctxtnsdlaltemailid_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlaltemailid.Validating
        'Validate email id
        Try
            ' Only a value without the marker string is processed, so a value already carrying it
            ' is not encrypted again. If EditValue is Nothing, the late-bound call throws and the
            ' catch reports it.
            If sender.EditValue.IndexOf("<encrypted-marker>") < 0 Then
                If sender.Text <> "" Then

                    Dim ldcommon As New LDcommonFunctions
                    ' On a failed check, focus returns and the method leaves before encrypting.
                    ' Validation is not cancelled.
                    If ldcommon.LD_EmailCheck(sender.EditValue, True) <> True Then
                        sender.Focus()
                        ldcommon = Nothing
                        Exit Sub
                    End If


                End If
                ' The plain value is saved in Properties.Tag before EditValue is replaced. An
                ' empty value skips the email check but is still passed to LDEncryption.
                sender.Properties.Tag = sender.EditValue
                sender.EditValue = LDEncryption("<encryption-key>", sender.Properties.Tag)
            End If
        Catch ex As Exception
            LDMsgbox(ex, Nothing)
        End Try
    End Sub

    Private Sub LeNSDLBONameChangeRea_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles LeNSDLBONameChangeRea.HandleCreated
        Dim lslstr As String = ""
        Dim lsCriStr As String = ""
        ' A DataSource that is already set means the lookup was filled, so the query and the
        ' column additions below run only once.
        If LeNSDLBONameChangeRea.Properties.DataSource IsNot Nothing Then Exit Sub

        lslstr = "select ld_clientclosureclosurereasonnew.* from  ld_clientclosureclosurereasonnew where upper(ld_businesstype)"
        lslstr = lslstr & ("='NSDL' and CLCCL_IS_INTERMEDIARY_CATEGORY = 'N'")

        ' For type "N", a Rnd value is stored in gskmAppID and appended after the closing
        ' parenthesis. The text is logged, encrypted with CommonCryptoEngine.EncryptSql and logged
        ' again.
        If gskmtype = "N" Then
            gskmAppID = Rnd()
            lslstr = lslstr & " AND (CLOSCCL_ID <> 'X')" & gskmAppID
            Logger.WriteLog(LogCategory.ApplicationLayer, "LeNSDLBONameChangeRea_HandleCreated" & lslstr)
            lslstr = CommonCryptoEngine.EncryptSql(lslstr, "<sql-encryption-key>")
            Logger.WriteLog(LogCategory.ApplicationLayer, "ElSQLSCMCMB - RMValidation code after isnew " & lslstr)
        End If

        With LeNSDLBONameChangeRea
            ' The query goes to LDFillLookupAppend along with gskmtype, so that call receives the
            ' encrypted text when the type is "N".
            .Properties.DataSource = LDFillLookupAppend(lslstr, _ldSQLEncryStr, _ldClient, _ldAppPriority(0), lsCriStr, gskmtype)
            .Properties.DisplayMember = "CLCCL_DESC"
            .Properties.ValueMember = "CLCCL_ID"
            .Properties.SearchMode = SearchMode.AutoComplete
            ' The list never drops down, and AutoComplete completes the typed text against
            ' CLCCL_DESC.
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False

            .Properties.Columns.Add(New LookUpColumnInfo("CLCCL_ID", 10, "ID"))
            .Properties.Columns.Add(New LookUpColumnInfo("CLCCL_DESC", 20, "Closure Reason"))
        End With
    End Sub
End Class
