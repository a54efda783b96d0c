' Validating handlers for the KRA detail fields on this user control. Each handler checks its own
' field when focus leaves it. Some handlers show a message and put the cursor back in the field.
' Others attach a required-field rule to the shared DxValidationProvider1, copy the chosen risk
' category into the CDSL details control on the main form, or check the KYC declaration date
' against a database row. Which checks run depends on global state: the flow value in gRights(16),
' the client in gCAData and the connection settings. Option Compare Text makes every = and <>
' string comparison here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs only when gRights(16) is "Modification". Setting e.Cancel keeps focus in the date
    ''' editor until the date lies between one year ago and today, inclusive at both ends.
    ''' </summary>
    Private Sub ddpfhkranetworthdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpfhkranetworthdt.Validating
        If gRights(16) = "Modification" Then


            ''//// new logic of networth date as raguest by operations on 20220713
            If ddpfhkranetworthdt.Text.Equals(String.Empty) Then
                ' An empty date is accepted, so the field can be cleared without triggering the
                ' checks below.
                Exit Sub
            End If

            ''// check future date
            If CDate(ddpfhkranetworthdt.Text) > Now.Date Then
                Dim result As DialogResult = XtraMessageBox.Show("Net worth as on date cannot be of future.", "Confirmation")
                e.Cancel = True
            End If
            ''-check future date

            Dim lastoneYear As Date = Nothing
            ' The lower bound is today minus one calendar year. A date exactly on that day passes;
            ' the day before it is rejected.
            lastoneYear = DateAdd(DateInterval.Year, -1, Now.Date)
            If CDate(ddpfhkranetworthdt.Text) < lastoneYear Then
                XtraMessageBox.Show("Net worth as on date cannot be before last one year.", "Confirmation")
                e.Cancel = True
            End If

        End If

    End Sub



    Private Sub ctxtfhkraadharno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtfhkraadharno.Validating

    End Sub


    Private Sub ctxtfhkraadharno_Validating1(sender As Object, e As CancelEventArgs) Handles ctxtfhkraadharno.Validating
        ' Skipped for the two listed flows. For all other flows, a blank entry is allowed through.
        If gRights(16) <> "FLOW_CODE_1" And gRights(16) <> "FLOW_CODE_2" Then
            If sender.Text.Trim = "" Then
                Exit Sub
            End If

            ' Option Compare Text and CompareMethod.Text make this a plain character search; an
            ' entry made only of zeros is rejected.
            Dim position As Integer = InStr(sender.Text, "0", CompareMethod.Text)

            ' An entry with at least one "0" that becomes empty once every zero is removed is all
            ' zeros, for example "000000000000".
            If position > 0 AndAlso Replace(sender.Text.Trim, "0", "").Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Zeros cannot be entered as an Aadhaar Number. Please Enter Valid Aadhaar Number", "Information")
                sender.Focus()
                Exit Sub
            End If
            ' The message and Focus call move the user back to the field. e.Cancel is not set.
            If sender.Text.Trim.ToString.Length < 12 Then
                Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Aadhaar Number entered should be of 12 digits", "Information")
                sender.Focus()
                Exit Sub
            ElseIf sender.Text.Trim.ToString.Length = 12 Then
                ' Removes every copy of the first character. Nothing remains only when all 12
                ' characters are the same, for example "111111111111" becomes "" and is rejected,
                ' while "123456789012" leaves 11 characters and passes.
                If Replace(sender.EditValue, sender.EditValue.Substring(0, 1), "").Trim.Length = 0 Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("First digit cannot have same values for all 12 digits. Please Enter Valid Aadhaar Number", "Information")
                    sender.Focus()
                End If

            End If

        End If

    End Sub

    Private Sub leRiskCategory_Validating(sender As Object, e As CancelEventArgs) Handles leRiskCategory.Validating
        If sender.Text.Trim = "" Then
            Exit Sub
        End If
        ' Only the FLOW_CODE_3 flow, with account type 2 or 3, copies the risk category into the
        ' CDSL category editor. Text and EditValue are both checked, and because of Option Compare
        ' Text, "high" matches "High".
        If gRights(16) = "FLOW_CODE_3" Then
            If gCAData.lnAccounttype = 2 Or gCAData.lnAccounttype = 3 Then
                If leRiskCategory.Text = "High" Or leRiskCategory.EditValue = "High" Then
                    ' The code and the display text of the CDSL category are set together so they
                    ' stay in step. Any other risk value leaves the CDSL category unchanged.
                    clsForms.gfrmMain.loUsrClientDetails.loUsrCDSLDetails.lecdslcategory.EditValue = "603"
                    clsForms.gfrmMain.loUsrClientDetails.loUsrCDSLDetails.lecdslcategory.Text = "HIGH AUM (HIGH)"
                End If
                If leRiskCategory.Text = "Medium" Or leRiskCategory.EditValue = "Medium" Then
                    clsForms.gfrmMain.loUsrClientDetails.loUsrCDSLDetails.lecdslcategory.EditValue = "6A"
                    clsForms.gfrmMain.loUsrClientDetails.loUsrCDSLDetails.lecdslcategory.Text = "MEDIUM AUM (MEDIUM)"
                End If
                If leRiskCategory.Text = "Low" Or leRiskCategory.EditValue = "Low" Then
                    clsForms.gfrmMain.loUsrClientDetails.loUsrCDSLDetails.lecdslcategory.EditValue = "6B"
                    clsForms.gfrmMain.loUsrClientDetails.loUsrCDSLDetails.lecdslcategory.Text = "LOW AUM (LOW)"
                End If
            End If
        End If


    End Sub

    Private Sub lefhkraPFRAddproof_Validating(sender As Object, e As CancelEventArgs) Handles lefhkraPFRAddproof.Validating
        ' With no client loaded, no rule is attached. The same guard opens each of the
        ' required-field handlers below.
        If gCAData.ClientCode = "" Then
            Exit Sub
        End If
        ' The not-blank rule is registered with DxValidationProvider1 only while the entity text
        ' differs from "ENTITY_CODE". The check itself happens when the provider validates, not in
        ' this handler.
        If ctxtfhkraentity.Text.Trim <> "ENTITY_CODE" Then
            Dim checkvalid1 As ConditionValidationRule = New ConditionValidationRule()
            checkvalid1.ConditionOperator = ConditionOperator.IsNotBlank
            checkvalid1.ErrorText = "This field can not be empty."
            Me.DxValidationProvider1.SetValidationRule(Me.lefhkraPFRAddproof, checkvalid1)
        End If


    End Sub

    Private Sub ddpfhkrapfrproofdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpfhkrapfrproofdt.Validating
        If gCAData.ClientCode = "" Then
            Exit Sub
        End If
        ' Besides the client and entity conditions, this date also skips the required rule in the
        ' FLOW_CODE_1 and FLOW_CODE_4 flows.
        If gRights(16) <> "FLOW_CODE_1" And gRights(16) <> "FLOW_CODE_4" Then
            If ctxtfhkraentity.Text.Trim <> "ENTITY_CODE" Then

                Dim checkvalid1 As ConditionValidationRule = New ConditionValidationRule()
                checkvalid1.ConditionOperator = ConditionOperator.IsNotBlank
                checkvalid1.ErrorText = "This field can not be empty."
                Me.DxValidationProvider1.SetValidationRule(Me.ddpfhkrapfrproofdt, checkvalid1)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same guard and not-blank rule as the address-proof handler, applied to the correspondence
    ''' address state.
    ''' </summary>
    Private Sub lefhkracorraddressstate_Validating(sender As Object, e As CancelEventArgs) Handles lefhkracorraddressstate.Validating
        If gCAData.ClientCode = "" Then
            Exit Sub
        End If
        If ctxtfhkraentity.Text.Trim <> "ENTITY_CODE" Then
            Dim checkvalid1 As ConditionValidationRule = New ConditionValidationRule()
            checkvalid1.ConditionOperator = ConditionOperator.IsNotBlank
            checkvalid1.ErrorText = "This field can not be empty."
            Me.DxValidationProvider1.SetValidationRule(Me.lefhkracorraddressstate, checkvalid1)
        End If

    End Sub

    ''' <summary>
    ''' Same not-blank rule, applied to the permanent address state.
    ''' </summary>
    Private Sub lefhkrapfrstate_Validating(sender As Object, e As CancelEventArgs) Handles lefhkrapfrstate.Validating
        If gCAData.ClientCode = "" Then
            Exit Sub
        End If
        If ctxtfhkraentity.Text.Trim <> "ENTITY_CODE" Then
            Dim checkvalid1 As ConditionValidationRule = New ConditionValidationRule()
            checkvalid1.ConditionOperator = ConditionOperator.IsNotBlank
            checkvalid1.ErrorText = "This field can not be empty."
            Me.DxValidationProvider1.SetValidationRule(Me.lefhkrapfrstate, checkvalid1)
        End If

    End Sub

    ''' <summary>
    ''' Same not-blank rule, applied to the correspondence address country.
    ''' </summary>
    Private Sub lefhkracorraddresscountry_Validating(sender As Object, e As CancelEventArgs) Handles lefhkracorraddresscountry.Validating


        If gCAData.ClientCode = "" Then
            Exit Sub
        End If
        If ctxtfhkraentity.Text.Trim <> "ENTITY_CODE" Then
            Dim checkvalid1 As ConditionValidationRule = New ConditionValidationRule()
            checkvalid1.ConditionOperator = ConditionOperator.IsNotBlank
            checkvalid1.ErrorText = "This field can not be empty."
            Me.DxValidationProvider1.SetValidationRule(Me.lefhkracorraddresscountry, checkvalid1)
        End If

    End Sub

    ''' <summary>
    ''' Same not-blank rule, applied to the permanent address country.
    ''' </summary>
    Private Sub lefhkrapfrcountry_Validating(sender As Object, e As CancelEventArgs) Handles lefhkrapfrcountry.Validating
        If gCAData.ClientCode = "" Then
            Exit Sub
        End If
        If ctxtfhkraentity.Text.Trim <> "ENTITY_CODE" Then
            Dim checkvalid1 As ConditionValidationRule = New ConditionValidationRule()
            checkvalid1.ConditionOperator = ConditionOperator.IsNotBlank
            checkvalid1.ErrorText = "This field can not be empty."
            Me.DxValidationProvider1.SetValidationRule(Me.lefhkrapfrcountry, checkvalid1)
        End If

    End Sub

    Private Sub ddpshkycDeclarationDate_Validating(sender As Object, e As CancelEventArgs) Handles ddpshkycDeclarationDate.Validating
        Try
            Dim lostrQuery As String = ""


            Dim lodtblKraduplicate As DataTable
            Dim lostrResult As String = ""

            ' The lookup needs both a loaded client and a declaration date. Without either,
            ' nothing is queried.
            If gCAData.ClientCode = "" Or sender.Text.Trim = "" Then

                Exit Sub
            End If

            lostrQuery = ""
            ' Doubling each single quote keeps the date text inside the SQL string literal.
            lostrQuery = lostrQuery + "SELECT A.fhkycdate,A.fdskycvaliduptocdate FROM t_kyc_fatca A WHERE A.fhkycdate= '" + Me.ddpshkycDeclarationDate.Text.Replace("'", "''") + "' "
            If gConnectionFrom = "Server" Then
                Dim loRandomBytes(3) As Byte
                Using loRandom As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    loRandom.GetBytes(loRandomBytes)
                End Using
                ' Four random bytes are read as a UInt32 and shifted right by 8, leaving a 24-bit
                ' value. Dividing by 16777216 gives a fraction in [0, 1). For example, 0x80000000
                ' shifted becomes 8388608, which yields 0.5. The result is stored in the shared
                ' gstrRandomKey.
                gstrRandomKey = CStr(CSng((BitConverter.ToUInt32(loRandomBytes, 0) >> 8) / 16777216.0))
                ' The key follows "--", so the database reads it as a comment and the query result
                ' is unchanged.
                lostrQuery = lostrQuery + "--" + gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "Query: " + lostrQuery)
                ' On a "Server" connection, the query is logged and then encrypted before
                ' execution. Other connection types send the plain text.
                lostrQuery = CommonCryptoEngine.EncryptSql(lostrQuery, "SQL_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "Encrypted query: " + lostrQuery)
            End If
            ' lostrResult is passed along with the connection details and the database name taken
            ' from globals.
            lodtblKraduplicate = clsDBHelper.GetDataTable(lostrQuery, gstrDBUser, gSTRASSESSExportDBNAME, gArrServerNames(0), lostrResult, gConnectionFrom)
            ' Reads the first returned row. The message appears when the KYC date is the same as,
            ' or later than, the valid-up-to date stored in that row.
            If Not (CDate(lodtblKraduplicate.Rows(0).Item("fhkycdate")) < CDate(lodtblKraduplicate.Rows(0).Item("fdskycvaliduptocdate"))) Then
                Dim result As DialogResult = XtraMessageBox.Show("KYC Pan Compliant Date can not be lessthan KRA PAN ValidUPTODate.", "Confirmation")
                sender.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            ' Any failure, including a failed query or an unparseable date, is passed to the
            ' shared exception handler.
            clsGlobal.gHandleException(ex, Nothing)
        End Try
    End Sub
End Class
