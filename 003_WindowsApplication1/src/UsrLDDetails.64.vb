' Supports a client-registration detail control: it fills an interest-name lookup, checks numeric
' and flag entries, looks up and validates an investor group ID, and copies nominee fields into
' the CDSL and NSDL detail controls. Almost every validation handler does nothing while
' goClientRegistration.gcStateCd is empty. The nominee handlers instead pick their target through
' gnimpexptype. Every query built here follows the same development-mode path when
' gnDevelopmentEnviro is 1: a random number is appended, the text is logged, and it is passed
' through CommonCryptoEngine.EncryptSql before use. With Option Compare Text, string comparisons
' such as the "Yes" test ignore case.
Option Compare Text

Imports GOauth.GOauthValidation
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports TORVEDOR
Imports CCMService.Entity

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Declared WithEvents so the Handles clause of ctxtldnomineetel1_Changed can bind to it. Its
    ''' text is the fallback source for the CDSL nominee phone.
    ''' </summary>
    Friend WithEvents ctxtldnomineemobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineetel1 As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Runs each time the control's window handle is created. The data source is cleared first, so
    ''' the lookup is reloaded every time rather than kept from an earlier load.
    ''' </summary>
    Friend Sub leldspanintereston_HandleCreated(sender As Object, e As EventArgs) Handles leldspanintereston.HandleCreated
        Dim lcQuery As String = String.Empty
        Dim lcerrmsg As String = String.Empty
        Try
            With leldspanintereston
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    ' In normal mode this is a query name passed as is. Only development mode adds
                    ' the random suffix and encrypts it.
                    lcQuery &= "SPAN_INTEREST_MASTER_QUERY"
                    If gnDevelopmentEnviro = 1 Then
                        glRNDNumberToAppend = Rnd()
                        lcQuery &= " " & glRNDNumberToAppend
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Query in objects " & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "SQLSCRIPT")
                    End If
                    .Properties.DataSource = loCatalog.getDataset(lcQuery, dsExternalDB, gcActiveExternalProvider, gaExternalConnection(0), lcerrmsg, gnDevelopmentEnviro).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False

                    ' Guards against adding a duplicate column when the handle is re-created,
                    ' since the columns outlive the data source reset.
                    If .Properties.Columns().Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IntrstName", 20, "Interest Name"))
                    End If
                    ' Display and value members are both IntrstName, so EditValue holds the
                    ' interest name itself.
                    .Properties.DisplayMember = "IntrstName"
                    .Properties.ValueMember = "IntrstName"
                End If
            End With
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the span interest rate and the Nifty span benefit fields. Val takes the leading
    ''' number, so "-2.5" warns, while "abc" gives 0 and passes. The event is not cancelled; focus
    ''' is only moved back to the sender.
    ''' </summary>
    Private Sub ntxtldspaninterestrate_Validating(sender As Object, e As CancelEventArgs) Handles ntxtldspaninterestrate.Validating, ntxtldniftyspanbenefit.Validating
        Try
            If goClientRegistration.gcStateCd = "" Or sender.Text.ToString.Trim = "" Then Exit Sub
            If Val(sender.Text) < 0 Then
                Dim lresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Value... Please Re-Check", Me.Text)
                sender.focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtowntradingac_Validating(sender As Object, e As CancelEventArgs) Handles ctxtowntradingac.Validating
        Try
            If goClientRegistration.gcStateCd = "" Then Exit Sub
            ' Only an answer of "Yes" (any case) forces the FII, warehousing and institutional
            ' flags to "No". Other values leave them as they are.
            If ctxtowntradingac.Text <> "" Then
                If ctxtowntradingac.Text = "Yes" Then
                    ctxtfiiclient.Text = "No"
                    ctxtwarehousingclient.Text = "No"
                    ctxtinstitutionalclient.Text = "No"
                End If
            End If

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    Private Sub ntxtmarktomarket_Validating(sender As Object, e As CancelEventArgs) Handles ntxtmarktomarket.Validating
        Try
            If goClientRegistration.gcStateCd = "" Then Exit Sub
            ' Mark-to-market must not be positive: "5" warns, while "0" and "-3" pass.
            If Val(ntxtmarktomarket.Text) > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Provide Negative Value...", Me.Text)
                ntxtmarktomarket.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtldInvestorgroupid_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldInvestorgroupid.KeyDown
        Dim loCommonSearch As New frmCommonSearch
        Try
            If goClientRegistration.gcStateCd = "" Then Exit Sub

            ' Only F2 opens the search; other keys fall straight through to Finally, which
            ' disposes the unused search form.
            If e.KeyCode = Windows.Forms.Keys.F2 Then

                Dim lcResult As String()
                Dim lcSQLQuery As String = String.Empty

                lcSQLQuery &= "SELECT detail_code as INVESTORGROUPID, detail_name as CLIENTGROUPNAME "
                lcSQLQuery &= "FROM access_detail_mast WHERE DELETED='No' AND "
                ' The firm code comes from leldfirmname, with single quotes doubled so a value
                ' like O'Neil becomes O''Neil inside the SQL literal.
                lcSQLQuery &= "FIRM_CODE='" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "'"

                If gnDevelopmentEnviro = 1 Then
                    glRNDNumberToAppend = Rnd()
                    lcSQLQuery &= " " & glRNDNumberToAppend
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Query in objects " & lcSQLQuery)
                    lcSQLQuery = CommonCryptoEngine.EncryptSql(lcSQLQuery, "SQLSCRIPT")
                End If
                With loCommonSearch
                    pcSearchFormCap = ""
                    .pcSearchFormCap = "Investor Group Details"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "INVESTORGROUPID:Group ID,CLIENTGROUPNAME:Group Name"
                    .SearchSQL = lcSQLQuery
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = "CLIENTGROUPNAME"
                    Dim result As DialogResult = .ShowDialog()
                    ' An empty ResultList means nothing was chosen. Exiting here still runs
                    ' Finally, so the form is disposed.
                    If .ResultList.Trim = "" Then Exit Sub
                    lcResult = Split(loCommonSearch.pcSearchRetString, pcSearchDelimeter)
                    ' The ID is the first element because INVESTORGROUPID is the first field
                    ' listed in SearchFiledsList.
                    ctxtldInvestorgroupid.Text = lcResult(0)
                End With

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            loCommonSearch.Dispose()
        End Try
    End Sub
    Private Sub ctxtldInvestorgroupid_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldInvestorgroupid.Validating
        Dim loValidate As New clsValidate
        Dim sqlQuery As String = String.Empty
        Dim lcresult As String = String.Empty
        Try
            ' Blank IDs skip the check, so an empty group ID is allowed.
            If goClientRegistration.gcStateCd = "" Or sender.Text.trim = "" Then Exit Sub

            sqlQuery = String.Empty
            sqlQuery &= "select detail_code as InvestorID from access_detail_mast where "
            sqlQuery &= "FIRM_CODE='" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "'"
            ' The ID must exist for the same firm as the F2 search uses, so an ID valid for
            ' another firm fails here.
            sqlQuery &= " and DETAIL_CODE='" & Replace(ctxtldInvestorgroupid.Text.Trim, "'", "''") & "'"

            If gnDevelopmentEnviro = 1 Then
                glRNDNumberToAppend = Rnd()
                sqlQuery &= " " & glRNDNumberToAppend
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DebugInfo, "Query in objects " & sqlQuery)
                sqlQuery = CommonCryptoEngine.EncryptSql(sqlQuery, "SQLSCRIPT")
            End If
            lcresult = loValidate.GetRecord(sqlQuery, gnDevelopmentEnviro)
            ' GetRecord returning an empty string is treated as "not found". The field is cleared
            ' and e.Cancel keeps focus in the control.
            If lcresult = "" Then
                Dim lresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Investor Group ID doesn't Exist...", "InvestorGroupID Checkup in :" & Me.Text)
                ctxtldInvestorgroupid.Text = ""
                ctxtldInvestorgroupid.Focus()
                e.Cancel = True
            End If
            loValidate = Nothing

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on both EditValueChanged and Validated so the copy tracks typing and the final value.
    ''' Type 2 or 3 targets CDSL, 4 or 5 targets NSDL, 6 or 7 targets both, and any other value
    ''' copies nothing.
    ''' </summary>
    Private Sub ctxtldnomineeaddress1_Changed(sender As Object, e As EventArgs) Handles ctxtldnomineeaddress1.EditValueChanged, ctxtldnomineeaddress1.Validated
        Select Case gnimpexptype
            Case 2, 3
                goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineeaddress1.Text = ctxtldnomineeaddress1.Text
            Case 4, 5
                goClientRegistration.loUsrNSDLDetails.ctxtnsdlnomineeaddress1.Text = ctxtldnomineeaddress1.Text
            Case 6, 7
                goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineeaddress1.Text = ctxtldnomineeaddress1.Text
                goClientRegistration.loUsrNSDLDetails.ctxtnsdlnomineeaddress1.Text = ctxtldnomineeaddress1.Text
        End Select
    End Sub
    Private Sub ctxtldnomineeaddress2_Changed(sender As Object, e As EventArgs) Handles ctxtldnomineeaddress2.Validated, ctxtldnomineeaddress2.EditValueChanged
        Select Case gnimpexptype
            Case 2, 3
                goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineeaddress2.Text = ctxtldnomineeaddress2.Text
            Case 4, 5
                goClientRegistration.loUsrNSDLDetails.ctxtnsdlnomineeaddress2.Text = ctxtldnomineeaddress2.Text
            Case 6, 7
                goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineeaddress2.Text = ctxtldnomineeaddress2.Text
                goClientRegistration.loUsrNSDLDetails.ctxtnsdlnomineeaddress2.Text = ctxtldnomineeaddress2.Text
        End Select
    End Sub
    ''' <summary>
    ''' Country goes only to the CDSL control; NSDL types 4 and 5 get no copy.
    ''' </summary>
    Private Sub ctxtldnomineecountry_Changed(sender As Object, e As EventArgs) Handles ctxtldnomineecountry.Validated, ctxtldnomineecountry.EditValueChanged
        Select Case gnimpexptype
            Case 2, 3, 6, 7
                goClientRegistration.loUsrCDSLDetails.lecdslnomineecountry.Text = ctxtldnomineecountry.Text
        End Select
    End Sub
    Private Sub ctxtldnomineecity_Changed(sender As Object, e As EventArgs) Handles ctxtldnomineecity.Validated, ctxtldnomineecity.EditValueChanged
        Select Case gnimpexptype
            Case 2, 3
                goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineecity.Text = ctxtldnomineecity.Text
            Case 4, 5
                goClientRegistration.loUsrNSDLDetails.ctxtnsdlnomineecity.Text = ctxtldnomineecity.Text
            Case 6, 7
                goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineecity.Text = ctxtldnomineecity.Text
                goClientRegistration.loUsrNSDLDetails.ctxtnsdlnomineecity.Text = ctxtldnomineecity.Text
        End Select
    End Sub
    ''' <summary>
    ''' Also fires when the mobile number changes, because the CDSL phone falls back to the mobile
    ''' when tel1 is blank.
    ''' </summary>
    Private Sub ctxtldnomineetel1_Changed(sender As Object, e As EventArgs) Handles ctxtldnomineemobile.EditValueChanged, ctxtldnomineetel1.Validated, ctxtldnomineetel1.EditValueChanged
        Select Case gnimpexptype
            Case 2, 3, 6, 7
                If gnimpexptype = 6 Or gnimpexptype = 7 Then goClientRegistration.loUsrNSDLDetails.ctxtnsdl1stnomntelno.Text = ctxtldnomineetel1.Text
                ' Tel1 wins whenever it has non-blank text. For example, tel1 "  " trims to empty,
                ' so the mobile is used. The AccessibleDescription is copied from whichever
                ' control supplied the text.
                If ctxtldnomineetel1.Text.Trim <> "" Then
                    goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineePhone.Text = DecryptText("CDSL", ctxtldnomineetel1.Text)
                    goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineePhone.Properties.AccessibleDescription = ctxtldnomineetel1.Properties.AccessibleDescription
                Else
                    goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineePhone.Text = DecryptText("CDSL", ctxtldnomineemobile.Text)
                    goClientRegistration.loUsrCDSLDetails.ctxtcdslnomineePhone.Properties.AccessibleDescription = ctxtldnomineemobile.Properties.AccessibleDescription
                End If
            ' Types 4 to 7 copy to the NSDL phone field, and the text is copied without
            ' DecryptText.
            Case 4, 5
                goClientRegistration.loUsrNSDLDetails.ctxtnsdl1stnomntelno.Text = ctxtldnomineetel1.Text
        End Select
    End Sub

End Class
