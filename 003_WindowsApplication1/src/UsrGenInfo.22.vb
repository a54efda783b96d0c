' Event handlers for the general-information control check what is typed into the name, address,
' fax and city fields, then copy accepted values into matching fields on other detail panels
' reached through FrmObj and FrmClientMaster_New. Which checks and copies run depends on the
' shared globals gobjClientParams(16) and glngDPType. The address handlers also look at
' FrmObj.strCopyCommAdrs. Option Compare Text makes every string comparison here, including the
' digit range tests, a text comparison that ignores case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Security.Cryptography

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs the city lookup query. It must hold an instance before the city handler fires;
    ''' otherwise the call throws and the exception goes to MiscError.
    ''' </summary>
    Dim mobjValidate As clsValidate

    ''' <summary>
    ''' Copies on every edit, not on Validating, so the CDSL branch code follows each keystroke.
    ''' </summary>
    Private Sub ctxtGenCommonBranch_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtGenCommonBranch.EditValueChanged
        FrmObj.loUsrCDSLDetails.ctxtcdslbranchcode.Text = ctxtGenCommonBranch.Text
    End Sub

    ''' <summary>
    ''' A blank country gives the three SMS detail fields a limit of 10 characters; any country
    ''' gives them 12.
    ''' </summary>
    Private Sub ctxtGencorrecountry_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtGencorrecountry.EditValueChanged
        If ctxtGencorrecountry.Text = "" Then
            FrmObj.loUsrLDDetails.ctxtldsmsdetails1.Properties.MaxLength = 10
            FrmObj.loUsrLDDetails.ctxtldsmsdetails2.Properties.MaxLength = 10
            FrmObj.loUsrLDDetails.ctxtldsmsdetails3.Properties.MaxLength = 10
        Else
            FrmObj.loUsrLDDetails.ctxtldsmsdetails1.Properties.MaxLength = 12
            FrmObj.loUsrLDDetails.ctxtldsmsdetails2.Properties.MaxLength = 12
            FrmObj.loUsrLDDetails.ctxtldsmsdetails3.Properties.MaxLength = 12
        End If
    End Sub

    ''' <summary>
    ''' Handles validation of the correspondence city: an optional match against the state, an
    ''' optional copy to the KRA declaration place, then a lookup that clears the city when no
    ''' record is found. None of these paths sets e.Cancel, so focus can still leave the field.
    ''' </summary>
    Private Sub ctxtGencorrecity_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtGencorrecity.Validating
        Try
            If FrmObj.strCopyCommAdrs = "" Then
                Exit Sub
            End If

            Dim strQuery As String
            Dim strRetMsg As String

            If gobjClientParams(16) = CyraLor Then
                ' When no state is chosen, the state match is skipped and the city lookup below
                ' still runs.
                If ctxtGencorrecity.Text.Trim <> "" AndAlso leGencorrestate.EditValue IsNot Nothing AndAlso UCase(Trim(leGencorrestate.EditValue.ToString())) <> "" Then
                    ' If the city does not match the chosen state, the city is cleared and the
                    ' remaining steps are skipped.
                    If Not FrmObj.ValidateEntry("", ctxtGencorrecity.Text.Trim, leGencorrestate.EditValue, "", "") Then
                        ctxtGencorrecity.Text = String.Empty
                        ctxtGencorrecity.Focus()
                        Exit Sub
                    End If
                End If
            End If

            If gobjClientParams(16) = "" Or gobjClientParams(16) = "" Then
                If glngDPType = 1 Or glngDPType = 3 Or glngDPType = 5 Then
                    ' Copies the city into the KRA declaration place for DP types 1, 3 and 5.
                    FrmClientMaster_New.loUsrKRADetails.ctxtDeclarationplace.Text = ctxtGencorrecity.Text
                End If
            End If

            strQuery = String.Empty
            strRetMsg = String.Empty
            strQuery &= ""
            strQuery &= ""
            ' Single quotes are doubled so the city fits inside an SQL string literal; for
            ' example, St. John's becomes St. John''s.
            strQuery = strQuery & "" & ctxtGencorrecity.Text.Trim.Replace("'", "''") & ""
            If gstrEncryptSql = 1 Then
                ' Four random bytes are read as a UInt32. Shifting right by 8 keeps the top 24
                ' bits, and dividing by 2^24 gives a fraction in [0, 1). For example, 0xFFFFFFFF
                ' gives 16777215/16777216, about 0.99999994. The result is kept in the global
                ' gstrRandomNo and appended to the query.
                Dim bytRandom(3) As Byte
                Using objRng As New RNGCryptoServiceProvider
                    objRng.GetBytes(bytRandom)
                End Using
                gstrRandomNo = CStr(CSng((BitConverter.ToUInt32(bytRandom, 0) >> 8) / 16777216.0))
                strQuery = strQuery & "" & gstrRandomNo
                ' The query is logged before it is encrypted, so the log holds the readable text.
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "SQL_ENCRYPTION_KEY")
            End If
            ' An empty reply means the location was not found, so the city is cleared after the
            ' message.
            strRetMsg = mobjValidate.GetRecord(strQuery, CInt(gstrEncryptSql))
            If strRetMsg = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("Location does not exist. Please insert !", "Confirmation")
                ctxtGencorrecity.Text = ""
            End If

        Catch ex As Exception
            MiscError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves 13 name, address, PAN and mobile fields. Under CyraLor, leaving any of
    ''' them while the first name is blank sends focus to the first name and skips the generic rule
    ''' below.
    ''' </summary>
    Private Sub ctxtGencorreline2_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtGencorreline2.Validating, ctxtGencorreline1.Validating, ctxtGenpermline1.Validating, ctxtGenmiddlename.Validating, ctxtGenlastname.Validating, ctxtGenpan.Validating, ctxtGenmothermaidenname.Validating, ctxtGenfathername.Validating, ctxtGenpermline2.Validating, ctxtGenpermline3.Validating, ctxtGenmobileno.Validating, ctxtGencorreline3.Validating, ctxtGenfirstname.Validating
        Try

            If gobjClientParams(16) = CyraLor Then
                If ctxtGenfirstname.Text.Trim = "" Then
                    '---- First Validation will be check the Empty String or NULL value 
                    XtraMessageBox.Show("Name is required.", Me.Text)
                    ctxtGenfirstname.Focus()
                    Exit Sub
                End If
            End If

            If gobjClientParams(16) = "" Then
                If glngDPType = 1 Or glngDPType = 3 Or glngDPType = 5 Then
                    ' For DP types 1, 3 and 5, the first name is copied into the LD individual
                    ' first name.
                    FrmClientMaster_New.loUsrLDDetails.ctxtldindividualfirstname.Text = ctxtGenfirstname.Text
                End If
            End If
            Try
                ' sender is used late-bound, so sender.Properties is resolved at run time. The
                ' field's NullText serves as its label in the rule's message. The inner Try
                ' reports a rule failure on its own.
                Dim t_Validations As New clsValidate.CustomValidationRule
                Dim blnischeck As Boolean = t_Validations.Validate(sender, CType(sender, TextEdit).Text, sender.Properties.NullText & "", "Enter a Proper the ", False)
            Catch ex As Exception
                MiscError(ex, Nothing)
            End Try
        Catch ex As Exception
            MiscError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGenfax_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtGenfax.Validating
        Try
            ' For DP types 2, 3, 6 and 7, a non-blank fax goes to both the permanent and the
            ' correspondence CDSL fax. A blank fax leaves both unchanged.
            If glngDPType = 2 Or glngDPType = 3 Or glngDPType = 6 Or glngDPType = 7 Then
                If ctxtGenfax.Text.ToString.Trim = "" Then
                    Exit Sub
                Else
                    FrmObj.loUsrCDSLDetails.ctxtcdslperfax.Text = ctxtGenfax.Text.ToString.Trim
                    FrmObj.loUsrCDSLDetails.ctxtcdslcorrfax.Text = ctxtGenfax.Text.ToString.Trim

                End If
            End If
        Catch ex As Exception
            MiscError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGencorreline3_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtGencorreline3.Validating
        If FrmObj.strCopyCommAdrs = "" Then
            Exit Sub
        End If

        Dim strMobileno As String = String.Empty
        If gobjClientParams(16) = TELRAVAN Then
            If sender.Text.Trim = "" Then Exit Sub
            If Not sender.Text.Trim.ToString.Length > 7 Then
                If sender.Text.Trim = "9" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Mobile Number Should Be Digits Only. Please Enter. Number is Invalid !", "Confirmation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
            If sender.Text.Trim.ToString.Substring(0, 1) = "9" Or sender.Text.Trim.ToString.Substring(0, 1) = "0" Then
                Dim result As DialogResult = XtraMessageBox.Show("Mobile Number Should Be Digits Only. Please Enter. Number is Invalid !", "Confirmation")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            Dim FinalText As Int32 = 0
            ' Counts characters other than 9 and 0 that lie outside the range 4 to 7, and stops at
            ' 8. For example, "12345678" counts only 1, 2, 3 and 8, giving 4, so it is rejected;
            ' "11111111" reaches 8 and passes.
            For x As Integer = 0 To sender.Text.Trim.ToString.Length - 1
                If FinalText >= 8 Then Exit For
                strMobileno = sender.Text.Trim.ToString.Substring(x, 1)

                If Not strMobileno = "9" And Not strMobileno = "0" Then
                    If strMobileno < "4" Or strMobileno > "7" Or strMobileno >= "9" Or strMobileno <= "0" Then
                        FinalText = FinalText + 1
                    End If
                End If
            Next

            If (FinalText < 8) Then
                Dim result As DialogResult = XtraMessageBox.Show("Mobile Number Should Be Digits Only. Please Enter. Number is Invalid !", "Confirmation")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
        End If

        If gobjClientParams(16) = OBLANOR Then
            ' Text made only of zeros, such as "000", becomes empty after Replace and is refused.
            ' e.Cancel is not set here.
            If sender.Text.ToString.Trim <> "" AndAlso sender.Text.ToString.Trim.Replace("0", "") = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("Registration No. Can not be Zero.Please Enter Again!", "Confirmation")
                sender.Focus()
                Exit Sub
            End If
        End If

        If FrmObj.strCopyCommAdrs = "N" Then
            If glngDPType = 2 Or glngDPType = 3 Or glngDPType = 6 Or glngDPType = 7 Then
                FrmObj.loUsrCDSLDetails.ctxtcdslcorraddress3.Text = ctxtGencorreline3.Text.ToString.Trim
            End If

        End If
        If glngDPType = 1 Or glngDPType = 3 Or glngDPType = 5 Or glngDPType = 7 Then
            If ctxtGencorreline2.Text.Trim <> "" Then
                If ctxtGencorreline2.Text.Trim = ctxtGencorreline3.Text.Trim Then
                    Dim result As DialogResult = XtraMessageBox.Show("Address1,Address2 and Address3 Should not be same", "Validation")
                    ctxtGencorreline3.Text = ""
                End If
            End If
        End If

    End Sub

    Private Sub leGencorrestate_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leGencorrestate.Validating
        ' When strCopyCommAdrs is "N", the state is copied to the CDSL correspondence state for DP
        ' types 2, 3, 6 and 7.
        If FrmObj.strCopyCommAdrs = "N" Then
            If glngDPType = 2 Or glngDPType = 3 Or glngDPType = 6 Or glngDPType = 7 Then
                FrmObj.loUsrCDSLDetails.ctxtcdslcorrstate.Text = leGencorrestate.Text.ToString.Trim
            End If
        End If
    End Sub
End Class
