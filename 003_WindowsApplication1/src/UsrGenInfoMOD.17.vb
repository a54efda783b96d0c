Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Data access object used by the city lookup to run the existence query.
    ''' </summary>
    Dim objData As clsValidate

    Private Sub ctxtGencorrecity_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorrecity.Validating
        Try
            ' With no mode set on the holder form, city validation is skipped entirely.
            If gfrmHolderMove.lcMode = "" Then Exit Sub
            ' Entity accounts check the city against the chosen state, but only when a state is
            ' selected and it is not "UNVERIFIED". On failure the city is cleared and refocused,
            ' and the later steps are not reached.
            If garrAccountDetails(16) = gclsConstant.CDSL_ACCOUNT_TYPE_ENTITY Then
                If ctxtGencorrecity.Text.Trim <> "" AndAlso leGencorrestate.EditValue IsNot Nothing AndAlso UCase(Trim(leGencorrestate.EditValue.ToString())) <> "UNVERIFIED" Then
                    If gfrmHolderMove.ValidateEntry(gclsConstant.CDSL_ADDRESS_VALID_CITY, ctxtGencorrecity.Text.Trim, leGencorrestate.EditValue, "", "") = False Then
                        ctxtGencorrecity.Text = String.Empty
                        ctxtGencorrecity.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' For minor-on-behalf and individual accounts of types 1, 3 or 5, the city also
            ' becomes the KRA declaration place.
            If garrAccountDetails(16) = gclsConstant.CDSL_ACCOUNT_TYPE_MINORONBEHALF Or garrAccountDetails(16) = gclsConstant.CDSL_ACCOUNT_TYPE_INDIVIDUAL Then
                If gfrmHolderMove.lnAccounttype = 1 Or gfrmHolderMove.lnAccounttype = 3 Or gfrmHolderMove.lnAccounttype = 5 Then
                    gfrmMainHolder.frmKRAEntry.loUsrKRADetails.ctxtDeclarationplace.Text = ctxtGencorrecity.Text
                End If
            End If
            ' Builds a lookup on the city table, doubling single quotes so a name such as O'Hara
            ' becomes O''Hara inside the literal. When the query returns an empty record, the city
            ' is reported as not found and cleared.
            Dim query As String = ""
            Dim par3 As String = ""
            query += "select t.APPLNTCITY as APPLNTCITY "
            query += "from cmsmain5.TBLJOINTAPPPERSONLOCALDETLS t where "
            query += "APPLNTCITY='" + ctxtGencorrecity.Text.Trim.Replace("'", "''") + "'"
            ' When gcServerType is empty, the query gets a random ordering and is encrypted before
            ' it runs; both forms are logged.
            If gcServerType = "" Then
                gcRandomNo = Rnd()
                query = query + "order by " + gcRandomNo

                Logger.WriteLog(LogCategory.Information, "order by " + query)

                query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, "SQL_ENCRYPTION_KEY")

                Logger.WriteLog(LogCategory.Information, vbCrLf + "KEY>=>" + query)
            End If
            par3 = objData.GetRecord(query, CInt(gcServerType))
            If par3 = "" Then
                XtraMessageBox.Show("City not Found", "Information")
                ctxtGencorrecity.Text = ""
            End If
        Catch ex As Exception
            ' Any exception is logged and swallowed, so the user can still leave the field.
            WriteToErrorLogFC(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtGenfirstname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenfirstname.Validating
        Try
            ' A blank first name on an entity account shows a message and refocuses the field;
            ' e.Cancel is left unchanged.
            If garrAccountDetails(16) = gclsConstant.CDSL_ACCOUNT_TYPE_ENTITY Then
                If ctxtGenfirstname.Text.Trim = "" Then
                    Dim a As DialogResult
                    a = XtraMessageBox.Show(gclsConstant.MSG_CDSL_NAME_BLANK, Me.Text)
                    ctxtGenfirstname.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WriteToErrorLogFC(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGenCommonBranch_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtGenCommonBranch.EditValueChanged
        ' Runs on every edit, so the CDSL branch code always mirrors the current text.
        gfrmHolderMove.loUsrCDSLDetails.ctxtcdslbranchcode.Text = ctxtGenCommonBranch.Text
    End Sub

#Region "common"
    Private Sub ctxtGenfax_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenfax.Validating
        Try
            ' For account types 2, 3, 6 and 7, a non-blank fax is copied into both the permanent
            ' and the correspondence fax fields. A blank fax leaves them as they are.
            If gfrmHolderMove.lnAccounttype = 2 Or
                gfrmHolderMove.lnAccounttype = 3 Or
                gfrmHolderMove.lnAccounttype = 6 Or
                gfrmHolderMove.lnAccounttype = 7 Then
                If ctxtGenfax.Text.ToString.Trim <> "" Then
                    gfrmHolderMove.loUsrCDSLDetails.ctxtcdslperfax.Text = ctxtGenfax.Text.ToString.Trim
                    gfrmHolderMove.loUsrCDSLDetails.ctxtcdslcorrfax.Text = ctxtGenfax.Text.ToString.Trim
                End If
            End If
        Catch ex As Exception
            WriteToErrorLogFC(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGencorreline3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline3.Validating

        ' sender is used late-bound, so its Text property is resolved at run time.
        If gfrmHolderMove.lcMode = "" Then Exit Sub

        Dim myselect As String = ""

        ' For special accounts, the value is checked with the pin-code message. A blank value is
        ' accepted, and a value that is exactly "0" or starts with "0" or "-" is rejected with
        ' e.Cancel set.
        If garrAccountDetails(16) = gclsConstant.CDSL_ACCOUNT_TYPE_SPECIAL Then

            If sender.Text.Trim = "" Then Exit Sub
            If Not (sender.Text.Trim.ToString.Length > 7) Then
                If sender.Text.Trim = "0" Then
                    Dim a As DialogResult
                    a = XtraMessageBox.Show(gclsConstant.MSG_CDSL_pincode_ZERO, gclsConstant.MSG_CDSL_NAME_IS_TITLEBOX)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

            If sender.Text.Trim.ToString.Substring(0, 1) = "0" Or sender.Text.Trim.ToString.Substring(0, 1) = "-" Then
                Dim a As DialogResult
                a = XtraMessageBox.Show(gclsConstant.MSG_CDSL_pincode_ZERO, gclsConstant.MSG_CDSL_NAME_IS_TITLEBOX)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' Counts the characters other than "0" and "-", stopping at 8. Fewer than 8 rejects
            ' the value: "12345678" gives 8 and passes, while "1234-567" gives 7 and fails.
            Dim cmp1 As Integer = 0

            For i As Integer = 0 To sender.Text.Trim.ToString.Length - 1
                If cmp1 >= 8 Then Exit For
                myselect = sender.Text.Trim.ToString.Substring(i, 1)
                If (myselect <> "0" And myselect <> "-") Then
                    If myselect < "4" Or myselect > "4" Or myselect >= "6" Or myselect <= "7" Then
                        cmp1 = cmp1 + 1
                    End If
                End If
            Next

            If (cmp1 < 8) Then
                Dim a As DialogResult
                a = XtraMessageBox.Show(gclsConstant.MSG_CDSL_pincode_ZERO, gclsConstant.MSG_CDSL_NAME_IS_TITLEBOX)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

        End If

        ' For other accounts, the value is refused when it is numeric once dashes are removed; for
        ' example "12-34" becomes "1234". Only a message and a refocus follow, without cancelling.
        If garrAccountDetails(16) = gclsConstant.CDSL_ACCOUNT_TYPE_OTHER Then
            If IsNumeric(sender.text.ToString.Trim.Replace("-", "")) Then
                Dim aa As DialogResult
                aa = XtraMessageBox.Show(gclsConstant.MSG_CDSL_NAME_IS_NUMERIC, gclsConstant.MSG_CDSL_NAME_IS_TITLEBOX)
                sender.Focus()
                Exit Sub
            End If
        End If

        If gfrmHolderMove.lcMode = "Modification" Then
            If gfrmHolderMove.lnAccounttype = 2 Or
                gfrmHolderMove.lnAccounttype = 3 Or
                gfrmHolderMove.lnAccounttype = 6 Or
                gfrmHolderMove.lnAccounttype = 7 Then
                gfrmHolderMove.loUsrCDSLDetails.ctxtcdslcorraddress3.Text = ctxtGencorreline3.Text.ToString.Trim
            End If
        End If

        If gfrmHolderMove.lnAccounttype = 1 Or gfrmHolderMove.lnAccounttype = 3 Or
            gfrmHolderMove.lnAccounttype = 5 Or gfrmHolderMove.lnAccounttype = 7 Then
            If ctxtGencorreline2.Text.Trim <> "" Then
                If ctxtGencorreline2.Text.Trim = ctxtGencorreline3.Text.Trim Then
                    Dim a As DialogResult
                    a = XtraMessageBox.Show(gclsConstant.MSG_CDSL_EQUAL_ADDRESS, gclsConstant.MSG_CDSL_NAME_IS_TITLEBOX)

                    ctxtGencorreline3.Text = ""
                    Exit Sub
                End If
            End If
        End If

    End Sub

    Private Sub leGencorrestate_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles leGencorrestate.Validating
        ' Mirrors the selected state into the CDSL correspondence state, only in Modification mode
        ' and only for account types 2, 3, 6 and 7.
        If gfrmHolderMove.lcMode = "Modification" Then
            If gfrmHolderMove.lnAccounttype = 2 Or
                gfrmHolderMove.lnAccounttype = 3 Or
                gfrmHolderMove.lnAccounttype = 6 Or
                gfrmHolderMove.lnAccounttype = 7 Then
                gfrmHolderMove.loUsrCDSLDetails.ctxtcdslcorrstate.Text = leGencorrestate.Text.ToString.Trim
            End If
        End If

    End Sub
#End Region

End Class
