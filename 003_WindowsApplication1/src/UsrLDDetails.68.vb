' Handlers for the LD share second-nominee and guardian sections. They fill the state lookups from
' CMN_ADDSTATE_MSTR, filtered by the country typed beside each lookup, and copy edited values into
' the CDSL and NSDL detail controls according to BaseCDSLDPType. Each country box's Validating
' handler calls its state lookup's HandleCreated handler directly, so the state list follows
' whatever country was entered last. With Option Compare Text, the "NP", "NEPAL" and empty-string
' tests below ignore case, so "np" or "Nepal" also match.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ' ======================== LD SHARE : PROCESS NOMINEE SEARCH DETAILS BY STATES =====================================

    Private Sub leldshnomstate_HandleCreated(sender As Object, e As EventArgs) Handles leldshnomstate.HandleCreated
        Dim qrystate As String = String.Empty
        Dim errstr As String = String.Empty

        Try
            ' ==== LD Share : Nominee State
            With leldshnomstate
                ' Clearing the source first makes the If below always pass, so every call reruns
                ' the query for the current country, whether it comes from handle creation or from
                ' country validation.
                .Properties.DataSource = Nothing

                If .Properties.DataSource Is Nothing Then
                    qrystate += " SELECT Trim(CMN_ADDSTATE_CODE) AS CMN_ADDSTATE_CODE , Trim(CMN_ADDSTATE_DESC) AS CMN_ADDSTATE_DESC FROM CMN_ADDSTATE_MSTR"
                    ' Doubling apostrophes keeps a country text such as O'X inside the SQL literal
                    ' as 'O''X'.
                    qrystate += " WHERE CMN_ADDSTATE_COUNTRY_CODE='" & Replace(ctxtldshnomcountry.Text, "'", "''") & "' "
                    qrystate += " GROUP BY CMN_ADDSTATE_CODE , CMN_ADDSTATE_DESC ORDER BY CMN_ADDSTATE_CODE"
                    ' For transaction type 1, a fresh Rnd value in [0,1) is appended after "<>"
                    ' and the plain text is logged. The whole string is then encrypted before it
                    ' is sent.
                    If BaseCDSLDBTransactionType = 1 Then
                        BaseEncryptionRndm = Rnd()
                        qrystate += "<>" & BaseEncryptionRndm
                        Logger.WriteLog(LogCategory.Information, "qrystate : " & vbCrLf & qrystate)
                        qrystate = CommonCryptoEngine.EncryptSql(qrystate, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' The DefaultView of the returned data becomes the lookup's rows.
                    .Properties.DataSource = DBCDSLServiceObj.StringDsReturn(qrystate, BaseDBCDSLStrconString, BaseReportingFilePath, BaseDBCDSLParameters(0), errstr, BaseCDSLDBTransactionType).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' No popup list opens, so the user types a code and AutoComplete completes it
                    ' from the loaded rows.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' The column is added only on the first load, so repeated reloads do not stack
                    ' duplicate columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo(("CMN_ADDSTATE_CODE"), 20, "State Code"))
                    End If
                    ' Display and value are both the trimmed state code, so the Text copied
                    ' elsewhere is that code.
                    .Properties.DisplayMember = "CMN_ADDSTATE_CODE"
                    .Properties.ValueMember = "CMN_ADDSTATE_CODE"
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This also handles EditValueChanged, so the CDSL second-nominee state follows every change.
    ''' DP types outside 2, 3, 6 and 7 copy nothing.
    ''' </summary>
    Private Sub leldshnomstate_Validated(sender As Object, e As EventArgs) Handles leldshnomstate.Validated, leldshnomstate.EditValueChanged
        Select Case BaseCDSLDPType
            Case 2, 3, 6, 7
                scdslclientdetail.loUsrCDSLDetails.ctxtcdsl2ndnomstate.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Skipped while the client country or the typed country is empty. Otherwise the state list is
    ''' reloaded for the new country before any defaults are applied.
    ''' </summary>
    Private Sub ctxtldshnomcountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldshnomcountry.Validating
        If scdslclientdetail.ClientCountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        leldshnomstate_HandleCreated(leldshnomstate, e)

        ' For NP, only a state or city that is still empty gets Kathmandu, so values the user
        ' typed are kept.
        If sender.Text.Trim = "NP" Then
            If leldshnomstate.Text.ToString.Trim = "" Then
                leldshnomstate.EditValue = "Kathmandu"
                leldshnomstate.Text = "Kathmandu"
            End If

            If ctxtldshnomcity.Text.ToString.Trim = "" Then ctxtldshnomcity.Text = "Kathmandu"
        End If
        ' Focus moves to leldnomineestate for every country that reaches this point, not only for
        ' NP.
        leldnomineestate.Focus()
    End Sub

    Private Sub leldshnomstate_Validating(sender As Object, e As CancelEventArgs) Handles leldshnomstate.Validating
        If scdslclientdetail.ClientCountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        ' A lookup with no rows loaded is left alone.
        If ((leldshnomstate.Properties.DataSource) Is Nothing) Then Exit Sub
        ' The jump to the city box happens only when the client country is NEPAL.
        If scdslclientdetail.ClientCountry = "NEPAL" Then
            ctxtldshnomcity.Focus()
        End If
    End Sub

    ' ======================== LD SHARE : PROCESS GUARDIAN SEARCH DETAILS BY STATES =====================================

    Private Sub leldshguarstate_HandleCreated(sender As Object, e As EventArgs) Handles leldshguarstate.HandleCreated
        Dim qrystate As String = String.Empty
        Dim errstr As String = String.Empty

        Try
            ' ==== LD Share : Guardian State
            With leldshguarstate
                ' Same rebuild-on-every-call pattern as the nominee state lookup, keyed on the
                ' guardian country text.
                .Properties.DataSource = Nothing

                If .Properties.DataSource Is Nothing Then
                    qrystate += " SELECT Trim(CMN_ADDSTATE_CODE) AS CMN_ADDSTATE_CODE , Trim(CMN_ADDSTATE_DESC) AS CMN_ADDSTATE_DESC FROM CMN_ADDSTATE_MSTR"
                    qrystate += " WHERE CMN_ADDSTATE_COUNTRY_CODE='" & Replace(ctxtldshguarcountry.Text, "'", "''") & "' "
                    qrystate += " GROUP BY CMN_ADDSTATE_CODE , CMN_ADDSTATE_DESC ORDER BY CMN_ADDSTATE_CODE"
                    If BaseCDSLDBTransactionType = 1 Then
                        BaseEncryptionRndm = Rnd()
                        qrystate += "<>" & BaseEncryptionRndm
                        Logger.WriteLog(LogCategory.Information, "qrystate : " & vbCrLf & qrystate)
                        qrystate = CommonCryptoEngine.EncryptSql(qrystate, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = DBCDSLServiceObj.StringDsReturn(qrystate, BaseDBCDSLStrconString, BaseReportingFilePath, BaseDBCDSLParameters(0), errstr, BaseCDSLDBTransactionType).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo(("CMN_ADDSTATE_CODE"), 20, "State Code"))
                    End If
                    .Properties.DisplayMember = "CMN_ADDSTATE_CODE"
                    .Properties.ValueMember = "CMN_ADDSTATE_CODE"
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the nominee handler, this copies EditValue as well as Text, so the CDSL
    ''' guardian-state lookup gets the selected code.
    ''' </summary>
    Private Sub leldshguarstate_Validated(sender As Object, e As EventArgs) Handles leldshguarstate.Validated, leldshguarstate.EditValueChanged
        Select Case BaseCDSLDPType
            Case 2, 3, 6, 7
                scdslclientdetail.loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate.Text = sender.Text
                scdslclientdetail.loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate.EditValue = sender.EditValue
        End Select
    End Sub

    Private Sub ctxtldshguarcity_Validated(sender As Object, e As EventArgs) Handles ctxtldshguarcity.Validated, ctxtldshguarcity.EditValueChanged
        Select Case BaseCDSLDPType
            Case 2, 3
                scdslclientdetail.loUsrCDSLDetails.ctxtcdsl2ndnmguarcity.Text = sender.Text
            Case 4, 5
                scdslclientdetail.loUsrNSDLDetails.ctxtnsdl2ndnomaddress4.Text = sender.Text
            Case 6, 7
                scdslclientdetail.loUsrCDSLDetails.ctxtcdsl2ndnmguarcity.Text = sender.Text
                scdslclientdetail.loUsrNSDLDetails.ctxtnsdl2ndnomaddress4.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldshguarcountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldshguarcountry.Validating
        If scdslclientdetail.ClientCountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        ' Reloads the guardian state list for the country just typed, then applies the NP defaults
        ' below.
        leldshguarstate_HandleCreated(leldshguarstate, e)

        If sender.Text.Trim = "NP" Then
            If leldshguarstate.Text.ToString.Trim = "" Then
                leldshguarstate.EditValue = "Kathmandu"
                leldshguarstate.Text = "Kathmandu"
            End If

            If ctxtldshguarcity.Text.ToString.Trim = "" Then ctxtldshguarcity.Text = "Kathmandu"
        End If
        ' Focus goes to leldguardianstate after every non-empty country entry.
        leldguardianstate.Focus()
    End Sub

    Private Sub leldshguarstate_Validating(sender As Object, e As CancelEventArgs) Handles leldshguarstate.Validating
        If scdslclientdetail.ClientCountry = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        If ((leldshguarstate.Properties.DataSource) Is Nothing) Then Exit Sub
        If scdslclientdetail.ClientCountry = "NEPAL" Then
            ctxtldshguarcity.Focus()
        End If
    End Sub

    ' ============================ LIQ 2ND NOMINEE DETAILS =================================
    Private Sub ddpldshnomdob_Validated(sender As Object, e As EventArgs) Handles ddpldshnomdob.Validated
        ' 1 Jan 1900 stands for a blank date. The CDSL field is cleared rather than shown as 1900,
        ' but the NSDL field in cases 4 to 7 always gets the raw DateTime, including 1900.
        Select Case BaseCDSLDPType
            Case 2, 3
                ' CDate parses this literal with the current culture's date rules.
                If ddpldshnomdob.DateTime = CDate("01/Jan/1900") Then
                    scdslclientdetail.loUsrCDSLDetails.ddpcdsl2ndnomdob.Text = ""
                Else
                    scdslclientdetail.loUsrCDSLDetails.ddpcdsl2ndnomdob.DateTime = ddpldshnomdob.DateTime
                End If
            Case 4, 5
                scdslclientdetail.loUsrNSDLDetails.ddpnsdl2ndminornomdob.DateTime = ddpldshnomdob.DateTime
            Case 6, 7
                If ddpldshnomdob.DateTime = CDate("01/Jan/1900") Then
                    scdslclientdetail.loUsrCDSLDetails.ddpcdsl2ndnomdob.Text = ""
                Else
                    scdslclientdetail.loUsrCDSLDetails.ddpcdsl2ndnomdob.DateTime = ddpldshnomdob.DateTime
                End If
                scdslclientdetail.loUsrNSDLDetails.ddpnsdl2ndminornomdob.DateTime = ddpldshnomdob.DateTime
        End Select
    End Sub

    Private Sub ddpldshnomdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpldshnomdob.Validating
        If scdslclientdetail.ClientCountry = "" Then Exit Sub
        ' Clearing the date unticks the minor box, and its CheckedChanged handler then disables
        ' the guardian group.
        If sender.Text.Trim = "" Then
            chkldshnomineeminor.Checked = False
        Else
            ' The literal text 01/01/1900 is accepted without running ValidDOB.
            If sender.Text.Trim = "01/01/1900" Then Exit Sub
            If scdslclientdetail.ValidDOB(ddpldshnomdob.Text, "Nominee") = False Then
                ' Cancelling keeps focus in the date box until ValidDOB accepts the value. Focus
                ' moves to the PAN box only when the date passes.
                e.Cancel = True
            End If
            If Not e.Cancel Then ctxtldshnompan.Focus()
        End If
    End Sub

    Private Sub chkldshnomineeminor_CheckedChanged(sender As Object, e As EventArgs) Handles chkldshnomineeminor.CheckedChanged
        ' With no client country, the guardian group keeps whatever enabled state it already had.
        If scdslclientdetail.ClientCountry = "" Then Exit Sub
        If chkldshnomineeminor.CheckState = CheckState.Checked Then
            grpldshguardiandetails.Enabled = True
        Else
            grpldshguardiandetails.Enabled = False
        End If
    End Sub
End Class
