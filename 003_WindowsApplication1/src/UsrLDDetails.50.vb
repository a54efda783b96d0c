' Fills three lookup editors (guardian state, gender, marital status) from query criteria that are
' run through ClsGenerateSQLITE.ConvertToDataView, and handles validation for the nominee and
' guardian country and state fields and the nominee date of birth. Each lookup handler builds a
' WHERE-style string and, when gblnJavaAPIRequired is 1, appends gsC plus a random value, logs it
' and encrypts it before the call; the resulting DefaultView becomes the editor's DataSource. The
' country Validating handlers call the state loaders directly so the state list follows the typed
' country. Nominee state and date of birth are copied onto the CDSL and/or NSDL detail controls of
' gfrmClientMaster depending on lngPrefix.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs on handle creation and again from ctxtldguardiancountry_Validating, so the state list
    ''' is rebuilt for whatever country is typed at that moment.
    ''' </summary>
    Private Sub leldguardianstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldguardianstate.HandleCreated
        Dim strdefaultlookupCriteria As String = String.Empty
        Dim strErrDesc As String = String.Empty
        Try
            With leldguardianstate
                ' Clearing first makes the Is Nothing test below always pass, so every call
                ' requeries instead of keeping an earlier country's list.
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    strdefaultlookupCriteria += "  STATE_ID IS NOT NULL"
                    ' Single quotes in the country text are doubled so a value like O'X stays
                    ' inside the literal as 'O''X'; an empty country yields COUNTRY_ID = '' and so
                    ' an empty list.
                    strdefaultlookupCriteria += " AND COUNTRY_ID = '" & ctxtldguardiancountry.Text.Replace("'", "''") & "' "
                    strdefaultlookupCriteria += " ORDER BY 1 "
                    If gblnJavaAPIRequired = 1 Then
                        ' The Rnd() value lands in the global gstrMasterTime and is appended after
                        ' gsC, so the plain text logged and encrypted differs on every call even
                        ' for the same country.
                        gstrMasterTime = Rnd()
                        strdefaultlookupCriteria = strdefaultlookupCriteria & gsC & gstrMasterTime
                        Logger.WriteLog(LogCategory.Info, "Status MasterTime Data" & strdefaultlookupCriteria)
                        strdefaultlookupCriteria = CommonCryptoEngine.EncryptSql(strdefaultlookupCriteria, "<SQL_ENCRYPTION_KEY>")
                    End If

                    ' strErrDesc is passed by position and is not read afterwards here; a failing
                    ' call that throws is only logged by the Catch, leaving DataSource as Nothing.
                    .Properties.DataSource = ClsGenerateSQLITE.ConvertToDataView(strdefaultlookupCriteria _
                                                                 , gstrTransactionConfiguration, gblnLocalRequired, gstrDBFileLocation(0), strErrDesc, gblnJavaAPIRequired).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Dropdown is suppressed and AutoComplete is set, so the state is picked by
                    ' typing against the loaded list.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' The column is added only once, so repeated reloads from country validation
                    ' do not stack duplicate STATE_ID columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("STATE_ID", 20, "ID"))
                    End If
                    ' Display and value are the same column, so EditValue holds the STATE_ID text
                    ' itself, which lets the validating handlers assign "IN-MH" directly.
                    .Properties.DisplayMember = "STATE_ID"
                    .Properties.ValueMember = "STATE_ID"
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Friend Sub leldgender_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldgender.HandleCreated
        Dim lostrdefaultlookupCriteria As String = String.Empty
        Dim strErrDesc As String = String.Empty

        ' Cleared before the Try, so gender always reloads whenever the handle is created.
        leldgender.Properties.DataSource = Nothing

        Try
            With leldgender
                If .Properties.DataSource Is Nothing Then
                    lostrdefaultlookupCriteria += " GENDER_ID IS NOT NULL "
                    lostrdefaultlookupCriteria += " ORDER BY GENDER_ID "

                    If gblnJavaAPIRequired = 1 Then
                        gstrMasterTime = Rnd()
                        lostrdefaultlookupCriteria = lostrdefaultlookupCriteria & gsC & gstrMasterTime
                        Logger.WriteLog(LogCategory.Info, "Status MasterTime Data" & lostrdefaultlookupCriteria)
                        lostrdefaultlookupCriteria = CommonCryptoEngine.EncryptSql(lostrdefaultlookupCriteria, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = ClsGenerateSQLITE.ConvertToDataView(lostrdefaultlookupCriteria _
                                                                     , gstrTransactionConfiguration, gblnLocalRequired, gstrDBFileLocation(0), strErrDesc, gblnJavaAPIRequired).DefaultView
                    If .Properties.Columns.Count = 0 Then
                        Dim col As Integer = .Properties.Columns.Add(New LookUpColumnInfo("GENDER_ID", 10, "ID"))
                    End If

                    .Properties.DisplayMember = "GENDER_ID"
                    .Properties.ValueMember = "GENDER_ID"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub leldmaritalstatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldmaritalstatus.HandleCreated
        Dim lostrdefaultlookupCriteria As String = String.Empty
        Dim strErrDesc As String = String.Empty

        Try
            With leldmaritalstatus
                ' Unlike the other two loaders nothing clears DataSource here, so the marital list
                ' is loaded only while it is still Nothing. The criteria carry no ORDER BY.
                If .Properties.DataSource Is Nothing Then
                    lostrdefaultlookupCriteria += " MARITAL_ID IS NOT NULL "

                    If gblnJavaAPIRequired = 1 Then
                        gstrMasterTime = Rnd()
                        lostrdefaultlookupCriteria = lostrdefaultlookupCriteria & gsC & gstrMasterTime
                        Logger.WriteLog(LogCategory.Info, "Status MasterTime Data" & lostrdefaultlookupCriteria)
                        lostrdefaultlookupCriteria = CommonCryptoEngine.EncryptSql(lostrdefaultlookupCriteria, "<SQL_ENCRYPTION_KEY>")
                    End If

                    .Properties.DataSource = ClsGenerateSQLITE.ConvertToDataView(lostrdefaultlookupCriteria _
                                                                     , gstrTransactionConfiguration, gblnLocalRequired, gstrDBFileLocation(0), strErrDesc, gblnJavaAPIRequired).DefaultView
                    If .Properties.Columns.Count = 0 Then
                        Dim col As Integer = .Properties.Columns.Add(New LookUpColumnInfo("MARITAL_ID", 20, "ID"))
                    End If
                    .Properties.ValueMember = "MARITAL_ID"
                    .Properties.DisplayMember = "MARITAL_ID"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldnomineecountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldnomineecountry.Validating
        ' Nothing happens while gfrmClientMaster.strInsId is empty, and an empty country is left
        ' alone.
        If gfrmClientMaster.strInsId = "" Then Exit Sub

        If sender.Text = "" Then Exit Sub

        ' Reloads the nominee state list for the new country by calling its HandleCreated handler
        ' directly, passing this event's sender and args.
        leldnomineestate_HandleCreated(sender, e)

        ' With Option Compare Text this also matches "in" or " In ", and the defaults below fill
        ' only fields that are still blank, so user entries are never overwritten.
        If sender.Text.Trim = "IN" Then
            If leldnomineestate.Text.ToString.Trim = "" Then
                leldnomineestate.EditValue = "IN-MH"
                leldnomineestate.Text = "IN-MH"
            End If
            If ctxtldnomineecity.Text.ToString.Trim = "" Then
                ctxtldnomineecity.Text = "IN-MUM"
            End If
        End If
    End Sub
    Private Sub leldnomineestate_Validating(sender As Object, e As CancelEventArgs) Handles leldnomineestate.Validating
        If gfrmClientMaster.strInsId = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        ' Skips when no state list was loaded, such as after a failed query.
        If leldnomineestate.Properties.DataSource Is Nothing Then Exit Sub

        ' Moves focus to the city box only when strInsId equals "IN", compared without regard to
        ' case.
        If gfrmClientMaster.strInsId = "IN" Then
            ctxtldnomineecity.Focus()
        End If

        ' Copies the nominee state to the CDSL control only for lngPrefix 2, 3, 6 or 7; other
        ' values leave it untouched.
        Select Case lngPrefix
            Case 2, 3, 6, 7
                gfrmClientMaster.loUsrCDSLDetails.ctxtcdslnomineestate.Text = leldnomineestate.Text

        End Select
    End Sub

    Private Sub ctxtldguardiancountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldguardiancountry.Validating
        If gfrmClientMaster.strInsId = "" Then Exit Sub

        If sender.Text = "" Then Exit Sub

        ' Same reload as for the nominee: typing a country rebuilds the guardian state list before
        ' defaults are applied.
        leldguardianstate_HandleCreated(sender, e)

        If sender.Text.Trim = "IN" Then
            If leldguardianstate.Text.ToString.Trim = "" Then
                leldguardianstate.EditValue = "IN-MH"
                leldguardianstate.Text = "IN-MH"
            End If
            If ctxtldguardiancity.Text.ToString.Trim = "" Then
                ctxtldguardiancity.Text = "IN-MUM"
            End If
        End If
        ' Focus is sent to the guardian state editor even when no default was set.
        leldguardianstate.Focus()
    End Sub
    Private Sub leldguardianstate_Validating(sender As Object, e As CancelEventArgs) Handles leldguardianstate.Validating
        If gfrmClientMaster.strInsId = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        If leldguardianstate.Properties.DataSource Is Nothing Then Exit Sub

        If gfrmClientMaster.strInsId = "IN" Then
            ctxtldguardiancity.Focus()
        End If
    End Sub

    Private Sub ddpldnomineedob_Validated(sender As Object, e As EventArgs) Handles ddpldnomineedob.Validated
        Select Case lngPrefix
            Case 2, 3
                ' The date 1/1/1900 is treated as "no date": CDSL gets an empty Text rather than
                ' that date. Because day and month are both 01, the literal means the same date
                ' under either day/month order.
                If ddpldnomineedob.DateTime = CDate("01/01/1900") Then
                    gfrmClientMaster.loUsrCDSLDetails.ddpcdslnomineedob.Text = ""
                Else
                    gfrmClientMaster.loUsrCDSLDetails.ddpcdslnomineedob.DateTime = ddpldnomineedob.DateTime
                End If

            Case 4, 5
                ' The NSDL field receives the DateTime as is, including 1/1/1900, with no
                ' empty-date check.
                gfrmClientMaster.loUsrNSDLDetails.ddpnsdlnomineeDOB.DateTime = ddpldnomineedob.DateTime

            ' Values 6 and 7 apply both the CDSL rule with its empty-date check and the
            ' unconditional NSDL copy.
            Case 6, 7
                If ddpldnomineedob.DateTime = CDate("01/01/1900") Then
                    gfrmClientMaster.loUsrCDSLDetails.ddpcdslnomineedob.Text = ""
                Else
                    gfrmClientMaster.loUsrCDSLDetails.ddpcdslnomineedob.DateTime = ddpldnomineedob.DateTime
                End If

                gfrmClientMaster.loUsrNSDLDetails.ddpnsdlnomineeDOB.DateTime = ddpldnomineedob.DateTime

        End Select
    End Sub

End Class
