' Loads the signing-state lookups for the nominee and the guardian from the country each one has
' entered. It copies the nominee and guardian details typed here into the CDSL and/or NSDL detail
' controls on gblFrmClientMaster, choosing the targets by glbDPId. A country's Validating handler
' calls the matching state HandleCreated handler directly to rebuild that lookup, then moves
' focus. The state's Validating handler moves focus to the city only for NSDL. Option Compare Text
' makes every string comparison here case-insensitive, including the DPType, "EditValue" and
' date-text checks.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity.EntBulkUpload

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the control's handle is created and again from ctxtldthguarcountry_Validating.
    ''' DataSource is reset to Nothing first, so the If branch is always taken and the query reruns
    ''' with the current country on each call.
    ''' </summary>
    Private Sub leldthguarstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldthguarstate.HandleCreated

        Dim strMst_State As String = String.Empty
        Dim bterror As String = String.Empty
        Try

            With leldthguarstate
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then

                    strMst_State &= "SELECT DISTINCT SigningState" _
& vbCrLf & "  From LCOM_Signing_States S " _
& vbCrLf & "  Join Lcom_Signing_Countries C on S.State_Code=C.State_CODE "
                    ' Single quotes in the country are doubled so the text stays inside the SQL
                    ' literal, e.g. O'Brien becomes O''Brien.
                    strMst_State = strMst_State & vbCrLf & "  Where Signing_Country='" & ctxtldthguarcountry.Text.Replace("'", "''") & "'"
                    strMst_State &= " "
                    ' When gblSqlCountInstancesDown is 1, a random tag is added after "--" as a
                    ' SQL line comment, so the query's meaning is unchanged. The text is then
                    ' logged and encrypted before it is run; otherwise it is sent as plain text.
                    If gblSqlCountInstancesDown = 1 Then
                        ' Rnd gives a Single in [0,1); the tag is kept in the shared global
                        ' gblStrRandomTag, so later queries overwrite it.
                        gblStrRandomTag = CStr(Rnd())
                        strMst_State = strMst_State & " --" & gblStrRandomTag
                        Logger.WriteLog(LogCategory.Info, "Enter the function name: " & strMst_State)
                        strMst_State = CCMService.Common.CommonCryptoEngine.EncryptSql(strMst_State, "<sql-encryption-key>")
                    End If
                    ' The same gblSqlCountInstancesDown value goes to ExecuteDataset, which must
                    ' agree on whether the text is encrypted. If this call throws, DataSource
                    ' stays Nothing from the reset above, and leldthguarstate_Validating then
                    ' exits early.
                    .Properties.DataSource = SqlHelper.ExecuteDataset(strMst_State, gblStrConnection_StaticData, gblStrDbProvider, gblStrSchemas(0), bterror, gblSqlCountInstancesDown).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list never pops up. With AutoComplete, typing completes from the loaded
                    ' states instead.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' This runs again each time the country is validated. The guard stops a second
                    ' "SigningState" column from being added on later calls.
                    If .Properties.Columns.Count = 0 Then .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SigningState", 20, "Nominee"))
                    ' DisplayMember and ValueMember are the same column, so EditValue is the shown
                    ' state name itself.
                    .Properties.DisplayMember = "SigningState"
                    .Properties.ValueMember = "SigningState"
                End If
            End With

        Catch ex As Exception
            ' Errors are logged and swallowed, so validation and focus handling continue with an
            ' empty lookup.
            LogException(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Also handles EditValueChanged, so the CDSL guardian state follows every change, not only on
    ''' leaving the field. NSDL-only depositories have no target here.
    ''' </summary>
    Private Sub leldthguarstate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldthguarstate.EditValueChanged, leldthguarstate.Validated
        Select Case glbDPId
            Case enmDepository.CDSL, enmDepository.CDSLTrading, enmDepository.NSDLCDSL, enmDepository.NSDLCDSLTrading
                gblFrmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnmguardianstate.Text = sender.text
                gblFrmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnmguardianstate.EditValue = sender.EditValue
        End Select
    End Sub

    ''' <summary>
    ''' Combined NSDL+CDSL depositories write the same city to both detail controls. For NSDL the
    ''' city goes into the nominee's fourth address line.
    ''' </summary>
    Private Sub ctxtldthguarcity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldthguarcity.EditValueChanged, ctxtldthguarcity.Validated
        Select Case glbDPId
            Case enmDepository.CDSL, enmDepository.CDSLTrading
                gblFrmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnmguarcity.Text = sender.text
            Case enmDepository.NSDL, enmDepository.NSDLTrading
                gblFrmClientMaster.loUsrNSDLDetails.ctxtnsdl3rdnomaddress4.Text = sender.text
            Case enmDepository.NSDLCDSL, enmDepository.NSDLCDSLTrading
                gblFrmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnmguarcity.Text = sender.text
                gblFrmClientMaster.loUsrNSDLDetails.ctxtnsdl3rdnomaddress4.Text = sender.text
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as the guardian state loader, but it reads ctxtldthnomcountry and fills
    ''' leldthnomstate.
    ''' </summary>
    Private Sub leldthnomstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldthnomstate.HandleCreated

        Dim strMst_State As String = String.Empty
        Dim bterror As String = String.Empty
        Try

            With leldthnomstate
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    strMst_State &= "SELECT DISTINCT SigningState" _
& vbCrLf & "  From LCOM_Signing_States S" _
& vbCrLf & "  Join Lcom_Signing_Countries C on S.State_Code=C.State_CODE"
                    strMst_State = strMst_State & vbCrLf & "  Where Signing_Country='" & ctxtldthnomcountry.Text.Replace("'", "''") & "'"
                    strMst_State &= ""
                    If gblSqlCountInstancesDown = 1 Then
                        gblStrRandomTag = CStr(Rnd())
                        strMst_State = strMst_State & " --" & gblStrRandomTag
                        Logger.WriteLog(LogCategory.Info, "Enter the function name: " & strMst_State)
                        strMst_State = CCMService.Common.CommonCryptoEngine.EncryptSql(strMst_State, "<sql-encryption-key>")
                    End If
                    .Properties.DataSource = SqlHelper.ExecuteDataset(strMst_State, gblStrConnection_StaticData, gblStrDbProvider, gblStrSchemas(0), bterror, gblSqlCountInstancesDown).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    If .Properties.Columns.Count = 0 Then .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SigningState", 20, "Nominee"))
                    .Properties.DisplayMember = "SigningState"
                    .Properties.ValueMember = "SigningState"
                End If
            End With

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Copies only Text, not EditValue, unlike the guardian state handler.
    ''' </summary>
    Private Sub leldthnomstate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldthnomstate.EditValueChanged, leldthnomstate.Validated
        Select Case glbDPId
            Case enmDepository.CDSL, enmDepository.CDSLTrading, enmDepository.NSDLCDSL, enmDepository.NSDLCDSLTrading
                gblFrmClientMaster.loUsrCDSLDetails.ctxtcdsl3rdnomstate.Text = sender.text
        End Select
    End Sub


    ''' <summary>
    ''' Does nothing while DPType is empty or the country is blank. Otherwise it rebuilds the
    ''' nominee state list for the new country, passing the CancelEventArgs through as plain
    ''' EventArgs.
    ''' </summary>
    Private Sub ctxtldthnomcountry_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtldthnomcountry.Validating

        If gblFrmClientMaster.DPType = "" Then
        Else
            If sender.Text = "" Then
            Else
                leldthnomstate_HandleCreated(leldthnomstate, e)
                ' The "Select" fill for a blank state or city runs only when the country text
                ' equals the word EditValue, in any letter case.
                If sender.Text.ToString = "EditValue" Then
                    If leldthnomstate.Text.ToString.Trim = "" Then
                        leldthnomstate.EditValue = "Select"
                        leldthnomstate.Text = "Select"
                    End If
                    If ctxtldthnomcity.Text.ToString.Trim = "" Then
                        ctxtldthnomcity.Text = "Select"
                    End If
                End If
                leldnomineestate.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handles the nominee state lookup's Validating event.
    ''' </summary>
    Private Sub ctxtldthnomineecity_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles leldthnomstate.Validating
        If gblFrmClientMaster.DPType = "" Then
        Else
            If sender.Text = "" Then
            Else

                ' The cast reaches the lookup's DataSource. Nothing here means the state query
                ' failed or never ran, so focus is left where it is.
                If DirectCast(leldthnomstate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource Is Nothing Then Exit Sub

                If gblFrmClientMaster.DPType = "NSDL" Then
                    ctxtldthnomcity.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors ctxtldthnomcountry_Validating for the guardian: reloads leldthguarstate, then
    ''' focuses leldguardianstate.
    ''' </summary>
    Private Sub ctxtldthguarcountry_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtldthguarcountry.Validating
        If gblFrmClientMaster.DPType = "" Then
        Else
            If sender.Text = "" Then
            Else
                leldthguarstate_HandleCreated(leldthguarstate, e)
                If sender.Text.ToString = "EditValue" Then
                    If leldthguarstate.Text.ToString.Trim = "" Then
                        leldthguarstate.EditValue = "Select"
                        leldthguarstate.Text = "Select"
                    End If
                    If ctxtldthguarcity.Text.ToString.Trim = "" Then
                        ctxtldthguarcity.Text = "Select"
                    End If
                End If
                leldguardianstate.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For NSDL only, focus moves from the guardian state to the guardian city once the lookup has
    ''' data.
    ''' </summary>
    Private Sub leldthguarstate_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles leldthguarstate.Validating
        If gblFrmClientMaster.DPType = "" Then
        Else
            If sender.Text = "" Then
            Else
                If DirectCast(leldthguarstate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource Is Nothing Then Exit Sub
                If gblFrmClientMaster.DPType = "NSDL" Then
                    ctxtldthguarcity.Focus()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' A nominee DOB of 1800-01-01 is treated as no date. The CDSL target is cleared through Text,
    ''' while the NSDL target receives the DateTime unchanged. The string is converted to a Date for
    ''' the comparison.
    ''' </summary>
    Private Sub ddpldthnomdob_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddpldthnomdob.Validated
        Select Case glbDPId
            Case enmDepository.CDSL, enmDepository.CDSLTrading
                If ddpldthnomdob.DateTime = "1800-01-01" Then
                    gblFrmClientMaster.loUsrCDSLDetails.ddpcdsl3rdnomdob.Text = ""
                Else
                    gblFrmClientMaster.loUsrCDSLDetails.ddpcdsl3rdnomdob.DateTime = ddpldthnomdob.DateTime

                End If

            Case enmDepository.NSDL, enmDepository.NSDLTrading
                gblFrmClientMaster.loUsrNSDLDetails.ddpnsdl3rdminornomdob.DateTime = ddpldthnomdob.DateTime

            Case enmDepository.NSDLCDSL, enmDepository.NSDLCDSLTrading
                If ddpldthnomdob.DateTime = "1800-01-01" Then
                    gblFrmClientMaster.loUsrCDSLDetails.ddpcdsl3rdnomdob.Text = ""
                Else
                    gblFrmClientMaster.loUsrCDSLDetails.ddpcdsl3rdnomdob.DateTime = ddpldthnomdob.DateTime

                End If

                gblFrmClientMaster.loUsrNSDLDetails.ddpnsdl3rdminornomdob.DateTime = ddpldthnomdob.DateTime

        End Select
    End Sub

    ''' <summary>
    ''' A blank DOB clears the minor checkbox, which disables the guardian group through
    ''' chkldthnomineeminor_CheckedChanged.
    ''' </summary>
    Private Sub ddpTextEdit9_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ddpldthnomdob.Validating

        If gblFrmClientMaster.DPType = "" Then Exit Sub

        If sender.Text.ToString = "" Then
            chkldthnomineeminor.Checked = False
        Else
            ' The text 01/01/1800 skips ValidDOB, matching the no-date value handled in the
            ' Validated handler.
            If sender.Text.ToString = "01/01/1800" Then Exit Sub
            ' Setting e.Cancel keeps focus in the DOB field. Focus moves to the PAN field only
            ' when the date passes.
            If Not gblFrmClientMaster.ValidDOB(ddpldthnomdob.Text, "Nominee Date of Birth") Then e.Cancel = True
            If Not e.Cancel Then ctxtldthnompan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The guardian group is enabled only while the nominee is marked minor. While DPType is empty,
    ''' the group's state is left unchanged.
    ''' </summary>
    Private Sub chkldthnomineeminor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldthnomineeminor.CheckedChanged
        If gblFrmClientMaster.DPType = "" Then
        Else
            If chkldthnomineeminor.CheckState = CheckState.Checked Then
                grpldthguardiandetails.Enabled = True
            Else
                grpldthguardiandetails.Enabled = False
            End If
        End If
    End Sub

End Class
