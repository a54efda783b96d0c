' Fills lookup editors on this user control from database queries when their handles are created,
' and checks entries as the user leaves fields. Each loader builds a query from shared
' clsconstants fragments plus quote-doubled user input. When glbIsEncryption is 1, it appends
' gstrRandomSeparator and a fresh gstrRandomNo, logs the text and encrypts it with gstrSQLEncKey
' before handing it to clsCommon.GetDataView, whose DefaultView becomes the editor's DataSource.
' Most validators do nothing while gfrmClientEntry.strLenValidated is empty. Option Compare Text
' makes string comparisons such as the prefix check case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.Text.RegularExpressions

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used only by ntxtFOInterest_Validating to run its lookup query through GetRecord.
    ''' </summary>
    Dim objValidate As clsValidate

    ''' <summary>
    ''' Loads the DP list for the firm chosen in leldfirmname, so the list always reflects that
    ''' control's value at handle-creation time.
    ''' </summary>
    Friend Sub ctxtNSDLDDPIID_HandleCreated(sender As Object, e As EventArgs) Handles ctxtNSDLDDPIID.HandleCreated
        Dim TempSQL As String = String.Empty
        Dim ErrMsg As String = String.Empty
        Try
            With ctxtNSDLDDPIID
                ' Clearing the source first makes the guard below always pass, so the list is
                ' re-queried every time the handle is created.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    ' EditValue.ToString throws when no firm is selected; the Catch below logs it
                    ' and the editor is left without a source.
                    strclientid = leldfirmname.EditValue.ToString
                    ' Doubling single quotes keeps a firm value containing an apostrophe inside
                    ' the quoted SQL literal.
                    TempSQL = TempSQL & clsconstants.gstrPIQuery & leldfirmname.EditValue.ToString.Replace("'", "''") & clsconstants.gstrCloseBracket
                    TempSQL = TempSQL & clsconstants.gstrPIQueryOrder
                    If clsconstants.glbIsEncryption = 1 Then
                        gstrRandomNo = CStr(Rnd())
                        TempSQL = TempSQL & clsconstants.gstrRandomSeparator & gstrRandomNo
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, clsconstants.gstrSqlLogPrefix & TempSQL)
                        TempSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(TempSQL, clsconstants.gstrSQLEncKey)
                    End If
                    .Properties.DataSource = clsCommon.GetDataView(TempSQL, strPath, mvstGblStrServerDet, mvstrConDPAp(0), ErrMsg, clsconstants.glbIsEncryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    ' A handle can be created more than once, so the three columns are added only
                    ' on the first pass to avoid duplicates.
                    If .Properties.Columns.Count = 0 Then
                        Dim colAddNo As Integer = .Properties.Columns.Add(New LookUpColumnInfo(clsconstants.gstrCompleteddpid, 20, clsconstants.gstrDPName))
                        Dim colADD1 As Integer = .Properties.Columns.Add(New LookUpColumnInfo(clsconstants.gstrSTLOC, 20, clsconstants.gstrDPCode))
                        Dim colADD2 As Integer = .Properties.Columns.Add(New LookUpColumnInfo(clsconstants.gstrSid, 20, clsconstants.gstrDPID))
                    End If
                    ' The Sid column stays in the data as ValueMember but is hidden from the
                    ' popup.
                    .Properties.Columns(clsconstants.gstrSid).Visible = False
                    .Properties.DisplayMember = clsconstants.gstrCompleteddpid
                    .Properties.ValueMember = clsconstants.gstrSid
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End If
            End With
        Catch ex As Exception
            SaveErrorInLog(ex, Nothing)
        End Try
    End Sub

#Region "Validation of control"
    ''' <summary>
    ''' Shared by four DP editors; the prefix check applies only to ctxtNSDLDDPIID, while the
    ''' 8-character length check applies to all four.
    ''' </summary>
    Private Sub ctxtNSDLDDPICode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtNSDLDDPICode.Validating, ctxtCDSLDDPICode.Validating, ctxtNSDLDDPIID.Validating, ctxtCDSLDDPIID.Validating
        If gfrmClientEntry.strLenValidated = "" Then Exit Sub
        ' This check runs only when ctxtNSDLDDPIID itself raised the event.
        If sender Is ctxtNSDLDDPIID AndAlso ctxtNSDLDDPIID.Text <> "" Then
            Dim PIMatch As Match
            ' "[0-9]" succeeds if at least one digit appears anywhere in the text. The one-second
            ' timeout bounds the match time.
            PIMatch = Regex.Match(ctxtNSDLDDPIID.Text, "[0-9]", RegexOptions.None, TimeSpan.FromSeconds(1))
            ' Or (not OrElse) evaluates both tests. The text is rejected if its first two
            ' characters differ from gstrIN, compared case-insensitively, or if it has no digit.
            ' Strings.Left returns the whole text when it is shorter than two characters.
            If Strings.Left(ctxtNSDLDDPIID.Text, 2) <> clsconstants.gstrIN Or PIMatch.Success = False Then
                Dim strerr As DialogResult
                strerr = DevExpress.XtraEditors.XtraMessageBox.Show(clsconstants.gstrPIMsg, clsconstants.gstrMessageCaption)
                ctxtNSDLDDPIID.Focus()
                ' Leaving here skips the length check, so a bad prefix produces only one message.
                Exit Sub
            End If
        End If

        ' Empty text is accepted. Otherwise exactly 8 characters are required: "IN123456" passes,
        ' while "IN12345" (7) shows gstrPICodeLength and refocuses. e.Cancel is not set; focus is
        ' pulled back with Focus() instead.
        If CType(sender, DevExpress.XtraEditors.TextEdit).Text.Length = 0 Then
            Exit Sub
        Else
            If CType(sender, DevExpress.XtraEditors.TextEdit).Text.Length = 8 Then

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(clsconstants.gstrPICodeLength, clsconstants.gstrMessageCaption)
                sender.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the guarantor share percentage into the CDSL details control for client IDs 2, 3, 6
    ''' and 7. For any other ID nothing is copied.
    ''' </summary>
    Private Sub ctxtldguarsharepercentage_Validated(sender As Object, e As EventArgs) Handles ctxtldguarsharepercentage.Validated
        If gfrmClientEntry.strLenValidated = "" Then Exit Sub
        If sender.Text = "" Then
            Exit Sub
        Else
            Select Case Common.clsconstants.glngClientID
                Case 2, 3
                    gfrmClientEntry.loUsrCDSLDetails.ctxtcdslgurperofshares.Text = ctxtldguarsharepercentage.Text
                Case 6, 7
                    gfrmClientEntry.loUsrCDSLDetails.ctxtcdslgurperofshares.Text = ctxtldguarsharepercentage.Text
            End Select
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Unlike the other validators, this one is not gated by strLenValidated. It runs whenever
    ''' either interest field has text.
    ''' </summary>
    Private Sub ntxtFOInterest_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtFOInterest.Validating, ntxtCurrencyInt.Validating
        If sender.Text = "" Then
            Exit Sub
        Else
            Dim TempSQL As String = String.Empty
            Dim Recordcreated As String = String.Empty
            TempSQL = String.Empty
            ' The entered value is quote-doubled and wrapped between the two RMS validation
            ' fragments.
            TempSQL = TempSQL & clsconstants.gstrRMSnoValidation & CStr(sender.Text).Replace("'", "''") & clsconstants.gstrRMSnoValidationEnd
            If clsconstants.glbIsEncryption = 1 Then
                gstrRandomNo = CStr(Rnd())
                TempSQL = TempSQL & clsconstants.gstrRandomSeparator & gstrRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, clsconstants.gstrSqlLogPrefix & TempSQL)
                TempSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(TempSQL, clsconstants.gstrSQLEncKey)
            End If

            Recordcreated = objValidate.GetRecord(TempSQL, clsconstants.glbIsEncryption)
            ' Only the INVALID_RMS_NO result is treated as a failure; any other returned value is
            ' accepted silently.
            If Recordcreated = clsconstants.INVALID_RMS_NO Then
                Dim strerr As DialogResult
                strerr = DevExpress.XtraEditors.XtraMessageBox.Show(clsconstants.gstrInvalidRMSNo, clsconstants.gstrVMSCaption)
                ' Clearing the text means the next validation of this field exits at the empty
                ' check instead of repeating the lookup.
                sender.Text = ""
                sender.Focus()
                Exit Sub
            Else
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shared by three prefix lookups and reached late-bound through sender. It loads only when
    ''' DataSource is still Nothing, so each editor queries the title codes once.
    ''' </summary>
    Private Sub leldnomineeprefix_HandleCreated(sender As Object, e As EventArgs) Handles leldshnomprefix.HandleCreated, leldthnomprefix.HandleCreated, leldnomineeprefix.HandleCreated
        Dim sql As String = String.Empty
        Dim msg As String = String.Empty
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    sql = sql & clsconstants.gstrTitleCodeSql
                    sql = sql & clsconstants.gstrTitleCodeOrder
                    If clsconstants.glbIsEncryption = 1 Then
                        gstrRandomNo = CStr(Rnd())
                        sql = sql & clsconstants.gstrRandomSeparator & gstrRandomNo
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, clsconstants.gstrSqlLogPrefix & sql)
                        sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, clsconstants.gstrSQLEncKey)
                    End If
                    .Properties.DataSource = clsCommon.GetDataView(sql, strPath, mvstGblStrServerDet, mvstrConDPAp(0), msg, clsconstants.glbIsEncryption).DefaultView
                    ' The column is added without a count check. The DataSource guard keeps this
                    ' to once per editor.
                    .Properties.Columns.Add(New LookUpColumnInfo(clsconstants.gstrTitleCode, 10, clsconstants.gstrTitleCaption))
                    .Properties.DisplayMember = clsconstants.gstrTitleCode
                    ' Display and value use the same title-code column, so EditValue holds the
                    ' code shown.
                    .Properties.ValueMember = clsconstants.gstrTitleCode
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            SaveErrorInLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the states for the guarantor country as typed in ctxtldguarcountry when this handle is
    ''' created. A later change of country does not requery here.
    ''' </summary>
    Private Sub ctxtldguarState_HandleCreated(sender As Object, e As EventArgs) Handles ctxtldguarState.HandleCreated
        Dim TempSQL As String = String.Empty
        Dim ErrMsg As String = String.Empty
        Try
            With ctxtldguarState
                ' As with the DP list, resetting the source forces a fresh query on every handle
                ' creation.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then

                    TempSQL = TempSQL & clsconstants.gstrStateSqlQuery
                    TempSQL = TempSQL & clsconstants.gstrStateCodeWhereCondition & ctxtldguarcountry.Text.Replace("'", "''") & clsconstants.gstrCloseBracket
                    TempSQL = TempSQL & clsconstants.gstrStateQueryOrder
                    If clsconstants.glbIsEncryption = 1 Then
                        gstrRandomNo = CStr(Rnd())
                        TempSQL = TempSQL & clsconstants.gstrRandomSeparator & gstrRandomNo
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, clsconstants.gstrSqlLogPrefix & TempSQL)
                        TempSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(TempSQL, clsconstants.gstrSQLEncKey)
                    End If
                    .Properties.DataSource = clsCommon.GetDataView(TempSQL, strPath, mvstGblStrServerDet, mvstrConDPAp(0), ErrMsg, clsconstants.glbIsEncryption).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' The column check prevents a second State column when the handle is
                    ' recreated.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo(clsconstants.gstrState, 20, clsconstants.gstrStateName))
                    End If

                    .Properties.DisplayMember = clsconstants.gstrState
                    .Properties.ValueMember = clsconstants.gstrState
                End If

            End With
        Catch ex As Exception
            SaveErrorInLog(ex, Nothing)
        End Try
    End Sub

End Class
