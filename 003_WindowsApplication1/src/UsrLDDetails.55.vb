Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldnomineetel2 As DevExpress.XtraEditors.TextEdit

    Private Sub chkldnmsameaspermanan_CheckedChanged(sender As Object, e As EventArgs) Handles chkldnmsameaspermanan.CheckedChanged
        Try

            ' Checked copies the permanent address; any other state, including indeterminate,
            ' clears the nominee address fields.
            If chkldnmsameaspermanan.CheckState = CheckState.Checked Then

                ' When the nominee name is blank, a message is shown and the nominee fields are
                ' left unchanged, although the box stays checked.
                If ctxtldnomineename.Text.Trim = "" Then

                    Dim resp As DialogResult = XtraMessageBox.Show("Please Enter Applicant Name In General Information !!!", "Message")

                    Exit Sub
                Else
                    ' Unchecks the correspondence option so only one address source is selected at
                    ' a time.
                    chkldnmsameascorresp.CheckState = CheckState.Unchecked
                    Me.ctxtldnomineeaddress1.Text = gobjGenInfo.loUsrGenInfo.ctxtGenpermline1.Text
                    Me.ctxtldnomineeaddress2.Text = gobjGenInfo.loUsrGenInfo.ctxtGenpermline2.Text
                    Me.ctxtldnomineeaddress3.Text = gobjGenInfo.loUsrGenInfo.ctxtGenpermline3.Text
                    Me.ctxtldnomineecountry.Text = gobjGenInfo.loUsrGenInfo.ctxtGenpermcountry.Text
                    ' Runs before the nominee state is assigned, using this event's sender and
                    ' arguments.
                    FillLookUPState(sender, e)
                    ' If the permanent state has no value, the nominee state is set to an empty
                    ' string, and city and pin are still copied.
                    Me.leldnomineestate.EditValue = Convert.ToString(gobjGenInfo.loUsrGenInfo.leGenpermstate.EditValue)
                    ' Text is set after EditValue, so the shown state is the trimmed permanent
                    ' state text.
                    Me.leldnomineestate.Text = gobjGenInfo.loUsrGenInfo.leGenpermstate.Text.Trim
                    Me.ctxtldnomineecity.Text = gobjGenInfo.loUsrGenInfo.ctxtGenpermcity.Text
                    Me.ctxtldnomineepin.Text = gobjGenInfo.loUsrGenInfo.ctxtGenpermpin.Text

                End If

            Else
                ' Unchecking wipes every nominee address field, including values the user typed by
                ' hand.
                Me.ctxtldnomineeaddress1.Text = ""
                Me.ctxtldnomineeaddress2.Text = ""
                Me.ctxtldnomineeaddress3.Text = ""
                Me.ctxtldnomineecountry.Text = ""
                Me.ctxtldnomineecity.Text = ""
                ' The state is reset to an empty string rather than Nothing.
                Me.leldnomineestate.EditValue() = ""
                Me.leldnomineestate.Text = ""
                Me.ctxtldnomineepin.Text = ""
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub picldsign_DoubleClick(sender As Object, e As EventArgs) Handles picldsign.DoubleClick
        ' Without a captured image, a double-click does nothing.
        If picldsign.Image Is Nothing Then Exit Sub
        ' The signature dialog is shown modally, owned by this control, with this image and
        ' boolsignature set to True.
        usrGetSign.PictureEdit1.Image = picldsign.Image
        usrGetSign.boolsignature = True
        Dim resp As DialogResult = usrGetSign.ShowDialog(Me)
    End Sub

    Private Sub ctxtldnomineeaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineeaddress3.Validated, ctxtldnomineeaddress3.EditValueChanged
        Try

            ' When cddpcode is empty, the check and the mirroring below are both skipped.
            If (gobjGenInfo.cddpcode = "") Then Exit Sub

            If Not sender.EditValue.ToString = "" Then
                If ctxtldnomineeaddress2.Text.Trim = "" Then
                    Dim resp As DialogResult = XtraMessageBox.Show("Please Enter Value !!!", "Validation Error")
                    ctxtldnomineeaddress2.Text = sender.EditValue
                    sender.EditValue = ""
                    ctxtldnomineetel2.Focus()
                End If
            End If

            ' Types 2 and 3 update CDSL only, 4 and 5 NSDL only, and 6 and 7 both; any other value
            ' mirrors nothing.
            Select Case gIntScanProcessType

                Case 2, 3
                    gobjGenInfo.loUsrCDSLDetails.ctxtcdslnomineeaddress3.Text = ctxtldnomineeaddress3.Text

                Case 4, 5
                    gobjGenInfo.loUsrNSDLDetails.ctxtnsdlnomineeaddress3.Text = ctxtldnomineeaddress3.Text

                Case 6, 7
                    gobjGenInfo.loUsrCDSLDetails.ctxtcdslnomineeaddress3.Text = ctxtldnomineeaddress3.Text
                    gobjGenInfo.loUsrNSDLDetails.ctxtnsdlnomineeaddress3.Text = ctxtldnomineeaddress3.Text

            End Select

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtldnonindividualcladd3_Validated(sender As Object, e As EventArgs) Handles ctxtldnonindividualcladd3.Validated
        Try

            ' Unlike the nominee and guardian handlers, this one shifts text only and mirrors
            ' nothing into the depository controls.
            If (gobjGenInfo.cddpcode = "") Then Exit Sub

            If Not sender.EditValue.ToString = "" Then
                If ctxtldnonindividualcladd2.Text.Trim = "" Then
                    Dim resp As DialogResult = XtraMessageBox.Show("Please Enter Value !!!", "Validation Error")
                    ctxtldnonindividualcladd2.Text = sender.EditValue
                    sender.EditValue = ""
                    ctxtldnonindividualcladd2.Focus()
                End If
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtldguardianaddr3_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianaddr3.Validated, ctxtldguardianaddr3.EditValueChanged
        Try
            ' Follows the same steps as the nominee line-3 handler, but for the guardian fields.
            If (gobjGenInfo.cddpcode = "") Then Exit Sub
            If Not sender.EditValue.ToString = "" Then

                If ctxtldguardianaddr2.Text.Trim = "" Then
                    Dim resp As DialogResult = XtraMessageBox.Show("Please Enter Value !!!", "Validation Error")
                    ctxtldguardianaddr2.Text = sender.EditValue
                    sender.EditValue = ""
                    ctxtldguardianaddr2.Focus()
                End If
            End If

            Select Case gIntScanProcessType
                Case 2, 3
                    gobjGenInfo.loUsrCDSLDetails.ctxtcdslnmguardianaddress3.Text = ctxtldguardianaddr3.Text
                Case 4, 5
                    gobjGenInfo.loUsrNSDLDetails.ctxtnsdlnmguardianaddress3.Text = ctxtldguardianaddr3.Text
                Case 6, 7
                    gobjGenInfo.loUsrCDSLDetails.ctxtcdslnmguardianaddress3.Text = ctxtldguardianaddr3.Text
                    gobjGenInfo.loUsrNSDLDetails.ctxtnsdlnmguardianaddress3.Text = ctxtldguardianaddr3.Text
            End Select
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub leldshstate_HandleCreated(sender As Object, e As EventArgs) Handles leldshstate.HandleCreated
        Dim strSQLQuery1 As String = String.Empty
        Dim strreturnmsg As String = String.Empty

        Try
            Dim lestate As DevExpress.XtraEditors.LookUpEdit = leldshstate
            ' Clearing the source first means the check below always passes, so the list is
            ' reloaded every time a handle is created.
            lestate.Properties.DataSource = Nothing
            If lestate.Properties.DataSource Is Nothing Then
                strSQLQuery1 = strSQLQuery1 & "Select stateid as CODE from com_states "
                ' Quotes in the country text are doubled for the literal. Example: "O'Hara"
                ' becomes 'O''Hara%'.
                strSQLQuery1 = strSQLQuery1 & " where STATENAME like '" & ctxtldshcountry.Text.Replace("'", "''") & "%' "
                strSQLQuery1 = strSQLQuery1 & " order by STATEID "

                ' CDbl throws if gStrOraConn is not numeric, and the Catch then logs it and leaves
                ' the lookup without data.
                If CDbl(gStrOraConn) = 1 Then
                    ' A random number from Rnd is appended after a semicolon, the query is logged,
                    ' and then the whole string is encrypted before being sent.
                    gStrUniqueID = Rnd()
                    strSQLQuery1 = strSQLQuery1 & " ; " & gStrUniqueID
                    Logger.WriteLog(LogCategory.Debug, " Key Conn (New) :" & strSQLQuery1)
                    strSQLQuery1 = CommonCryptoEngine.EncryptSql(strSQLQuery1, "<SQL_ENCRYPTION_KEY>")
                End If

                lestate.Properties.DataSource = loDataDll.FillComboBox(strSQLQuery1, Ceo_ConnStr1, Ceo_UserId1, Ceo_Pass1(0), strreturnmsg, gStrOraConn).DefaultView

                lestate.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' With AutoComplete and no popup, typed text completes against the loaded codes
                ' without a dropdown list.
                lestate.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lestate.Properties.ShowPopupShadow = False

                ' The column is added only once, so a handle created again does not produce
                ' duplicate columns.
                If lestate.Properties.Columns.Count = 0 Then
                    lestate.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "State Code"))
                End If
                ' Display and value use the same CODE field, so EditValue holds the state id
                ' itself.
                lestate.Properties.DisplayMember = "CODE"
                lestate.Properties.ValueMember = "CODE"

            End If
            lestate = Nothing

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub leldthstate_HandleCreated(sender As Object, e As EventArgs) Handles leldthstate.HandleCreated
        Dim strSQLQuery1 As String = String.Empty
        Dim strreturnmsg As String = String.Empty
        Try
            Dim lestate As DevExpress.XtraEditors.LookUpEdit = leldthstate
            lestate.Properties.DataSource = Nothing
            If lestate.Properties.DataSource Is Nothing Then
                strSQLQuery1 = strSQLQuery1 & "Select stateid as CODE from com_states "
                ' Filters on the same country box as leldshstate, so both lookups load the same
                ' codes.
                strSQLQuery1 = strSQLQuery1 & " where STATENAME like '" & ctxtldshcountry.Text.Replace("'", "''") & "%' "
                strSQLQuery1 = strSQLQuery1 & " order by STATEID "

                ' Uses the same encryption path as leldshstate, and also overwrites the shared
                ' gStrUniqueID.
                If CDbl(gStrOraConn) = 1 Then
                    gStrUniqueID = Rnd()
                    strSQLQuery1 = strSQLQuery1 & " ; " & gStrUniqueID
                    Logger.WriteLog(LogCategory.Debug, " Key Conn (New) :" & strSQLQuery1)
                    strSQLQuery1 = CommonCryptoEngine.EncryptSql(strSQLQuery1, "<SQL_ENCRYPTION_KEY>")
                End If

                lestate.Properties.DataSource = loDataDll.FillComboBox(strSQLQuery1, Ceo_ConnStr1, Ceo_UserId1, Ceo_Pass1(0), strreturnmsg, gStrOraConn).DefaultView

                lestate.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lestate.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lestate.Properties.ShowPopupShadow = False

                ' As above, the CODE column is added only when the lookup has none yet.
                If lestate.Properties.Columns.Count = 0 Then
                    lestate.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "State Code"))
                End If
                lestate.Properties.DisplayMember = "CODE"
                lestate.Properties.ValueMember = "CODE"
            End If
            lestate = Nothing

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

End Class
