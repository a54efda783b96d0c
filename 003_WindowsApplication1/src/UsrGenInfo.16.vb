' Validates the general-info panel's permanent country, state and city fields, and handles their
' F2 lookups. Each accepted value is copied into the KRA, CDSL, NSDL and FATCA panels held by
' frmClientMaster_New. Every handler does nothing when frmClientMaster_New.usrname is empty.
' Checks run through frmClientMaster_New.ValidateEntry or through an icod_allfieldcodes query sent
' to lo_FS.GetRecord, and the query is encrypted when gFLAG is 1. Because of Option Compare Text,
' tests such as = "NRI" ignore case, so "nri" also matches.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Both lookup queries in this file go through this field's GetRecord, which takes the SQL text
    ''' and gFLAG and returns a single string.
    ''' </summary>
    Dim lo_FS As clsValidate

    ''' <summary>
    ''' Runs after Validating has copied the country text. When ValidateEntry accepts the value
    ''' under the country search code, this handler decides whether the KRA country control is
    ''' locked or editable.
    ''' </summary>
    Private Sub ctxtGenpermcountry_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtGenpermcountry.Validated
        If frmClientMaster_New.usrname = "" Then
        Else
            Dim value As String
            value = "001025"
            Dim msgResult As Boolean
            ' The tag of the sender is passed through as the third argument, and the last two
            ' arguments are left empty. The KRA updates below happen only when this returns True.
            msgResult = frmClientMaster_New.ValidateEntry(value, sender.EditValue.ToString, sender.Tag, "", "")
            If msgResult Then
                ' For "NRI", the KRA permanent country is forced to code "3" shown as India and
                ' disabled. Any other accepted value re-enables that control, so switching away
                ' from NRI unlocks it again.
                If sender.EditValue.ToString = "NRI" Then
                    frmClientMaster_New.loUsrKRADetails.lefhkrapfrcountry.EditValue = "3"
                    frmClientMaster_New.loUsrKRADetails.lefhkrapfrcountry.Text = "India"
                    frmClientMaster_New.loUsrKRADetails.lefhkrapfrcountry.Enabled = False
                    ' A stored mobile number longer than 10 characters after trimming is cleared.
                    ' For example, 12 characters triggers the message and both the text and
                    ' AccessibleDescription are emptied. In that case the nationality default is
                    ' skipped.
                    If ctxtGenmobileno.Properties.AccessibleDescription.Trim.Length > 10 Then
                        Dim pcResult As DialogResult = XtraMessageBox.Show("Mobile no. length is invalid", "Mobile No.")
                        ctxtGenmobileno.Text = ""
                        ctxtGenmobileno.Properties.AccessibleDescription = ""
                    Else
                        ' Nationality is defaulted to IND/INDIAN only for non-institution clients
                        ' whose mobile number passed the length check.
                        If chkInstitutionClient.Checked = False Then
                            frmClientMaster_New.loUsrKRADetails.lefhkranationality.EditValue = "IND"
                            frmClientMaster_New.loUsrKRADetails.lefhkranationality.Text = "INDIAN"
                        End If
                    End If
                Else
                    frmClientMaster_New.loUsrKRADetails.lefhkrapfrcountry.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub ctxtGenpermcountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermcountry.Validating
        If frmClientMaster_New.usrname = "" Then
        Else
            Dim pcSql As String = String.Empty
            Dim pcRetstr As String = String.Empty
            Try
                ' The CDSL permanent field is overwritten only while its same-as-correspondence
                ' box is unchecked. This line writes the country text into the CDSL permanent
                ' state box.
                If frmClientMaster_New.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    frmClientMaster_New.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = Me.ctxtGenpermcountry.Text
                End If
                If Me.ctxtGenpermcountry.Text <> "" Then
                    frmClientMaster_New.loUsrKRADetails.lefhkrapfrcountry.Text = Me.ctxtGenpermcountry.Text
                End If
                ' Only for client category 16 equal to "NON INDIVIDUAL" is the country code looked
                ' up and pushed into the incorporation, residence, TIN and FATCA residence
                ' controls.
                If gArrClientInfo(16) = "NON INDIVIDUAL" Then

                    pcSql = pcSql & "select cod_allfieldcode,cod_alltable,cod_fieldname from icod_allfieldcodes"
                    pcSql = pcSql & " where cod_alltable='ICOD_COUNTRY'"
                    ' Doubling single quotes keeps a name like O'X inside the quoted literal. The
                    ' comparison uses the upper-cased, trimmed text against upper(cod_fieldname).
                    pcSql = pcSql & " and upper(cod_fieldname)='" & Replace(Me.ctxtGenpermcountry.Text.Trim.ToUpper, "'", "''") & "'"

                    ' With gFLAG = 1, a random number is appended after "--", so it is an SQL
                    ' comment that leaves the result unchanged. The plain query is logged before
                    ' the text is encrypted.
                    If gFLAG = 1 Then
                        glseqNo = Rnd()
                        pcSql = pcSql & "--" & glseqNo
                        Logger.WriteLog(LogCategory.Debug, ":---SQL:- " & pcSql)
                        pcSql = CommonCryptoEngine.EncryptSql(pcSql, "SQL_ENCRYPTION_KEY")
                    End If

                    ' The returned string becomes the EditValue of four lookups, while their Text
                    ' keeps the typed country name.
                    pcRetstr = lo_FS.GetRecord(pcSql, gFLAG)
                    frmClientMaster_New.loUsrKRADetails.leCountryofIncorporation.EditValue = pcRetstr
                    frmClientMaster_New.loUsrKRADetails.leCountryofIncorporation.Text = Me.ctxtGenpermcountry.Text.Trim
                    frmClientMaster_New.loUsrKRADetails.leCountryofResidence.EditValue = pcRetstr
                    frmClientMaster_New.loUsrKRADetails.leCountryofResidence.Text = Me.ctxtGenpermcountry.Text
                    frmClientMaster_New.loUsrKRADetails.leTINIssuingCountry.EditValue = pcRetstr
                    frmClientMaster_New.loUsrKRADetails.leTINIssuingCountry.Text = Me.ctxtGenpermcountry.Text
                    frmClientMaster_New.loUsrFATCADet.leFatcaTaxResidence1.EditValue = pcRetstr
                    frmClientMaster_New.loUsrFATCADet.leFatcaTaxResidence1.Text = Me.ctxtGenpermcountry.Text
                End If
            Catch ex As Exception
                Call ShowErrorLog(ex, Nothing)
            End Try
        End If
    End Sub

    Private Sub ctxtGenpermcity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermcity.KeyDown
        Dim GetFrm As New frmCommonSearch
        Try
            If frmClientMaster_New.usrname = "" Then
                Exit Sub
            End If
            ' The city search is skipped entirely when the permanent state is NRI.
            If UCase(Trim(leGenpermstate.EditValue.ToString)) = "NRI" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gstrMasCodeForSearch = "732025"
                ' frmCommonSearch reads these globals. The search code is reset to empty after the
                ' dialog closes, so later searches don't inherit it.
                gstrSearchReturnValue = UCase(leGenpermstate.Text)
                GetFrm.ShowDialog(Me)
                gstrMasCodeForSearch = ""

                If GetFrm.pcSearchRetString <> "" Then
                    Dim pcStrData() As String
                    ' Only the text before the first apostrophe is kept. A result of "PUNE'MH"
                    ' fills the box with "PUNE".
                    pcStrData = Split(GetFrm.pcSearchRetString, "'")
                    ctxtGenpermcity.Text = pcStrData(0).ToString
                End If

            End If
        Catch ex As Exception
            Call ShowErrorLog(ex, Nothing)
        Finally
            GetFrm.Dispose()
        End Try
    End Sub

    Private Sub ctxtGenpermcity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermcity.Validating
        If frmClientMaster_New.usrname = "" Then
        Else
            Try
                If frmClientMaster_New.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    frmClientMaster_New.loUsrCDSLDetails.ctxtcdslpermanentcity.Text = Me.ctxtGenpermcity.Text
                End If

                ' The NSDL city is mirrored only when the account type EditValue is 4, 5, 6 or 7.
                If CBool(frmClientMaster_New.leAcType.EditValue = 4 Or frmClientMaster_New.leAcType.EditValue = 5 Or frmClientMaster_New.leAcType.EditValue = 6 Or frmClientMaster_New.leAcType.EditValue = 7) Then
                    frmClientMaster_New.loUsrNSDLDetails.ctxtnsdlcity.Text = Me.ctxtGenpermcity.Text
                End If

                Dim pcSql As String
                Dim pcOprName As String
                If gArrClientInfo(16) = "NON INDIVIDUAL" Then
                    ' For non-individual clients with a non-NRI state, the city must pass
                    ' ValidateEntry against the state. On failure the box is cleared, focus
                    ' returns to it, and the lookup below is skipped.
                    If (Me.ctxtGenpermcity.Text.Trim <> "" AndAlso leGenpermstate.EditValue IsNot Nothing AndAlso UCase(Trim(leGenpermstate.EditValue.ToString)) <> "NRI") Then
                        Dim result As Boolean
                        Dim value As String = "732025"

                        result = frmClientMaster_New.ValidateEntry(value, Me.ctxtGenpermcity.Text.Trim(), leGenpermstate.EditValue, "", "")
                        If result = False Then
                            Me.ctxtGenpermcity.Text = String.Empty
                            Me.ctxtGenpermcity.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                'Default Value from Field to Field Begin
                pcSql = String.Empty
                pcOprName = String.Empty
                pcSql = pcSql & "select cod_allfieldcode,cod_alltable,cod_fieldname,cod_longdesc from icod_allfieldcodes"
                pcSql = pcSql & " where cod_alltable='ICOD_CITY'"
                pcSql = pcSql & " and upper(cod_fieldname)='" & Replace(Me.ctxtGenpermcity.Text.Trim.ToUpper, "'", "''") & "'"

                If gFLAG = 1 Then
                    glseqNo = Rnd()
                    pcSql = pcSql & "--" & glseqNo
                    Logger.WriteLog(LogCategory.Debug, ":---SQL:- " & pcSql)
                    pcSql = CommonCryptoEngine.EncryptSql(pcSql, "SQL_ENCRYPTION_KEY")
                End If

                ' An empty result means no ICOD_CITY row matched the name. The user is told, and
                ' the box is cleared without cancelling validation.
                pcOprName = lo_FS.GetRecord(pcSql, gFLAG)
                If pcOprName = "" Then
                    Dim pcResult As DialogResult = XtraMessageBox.Show("City is not found", "City")
                    Me.ctxtGenpermcity.Text = ""
                    Exit Sub
                End If
            Catch ex As Exception
                Call ShowErrorLog(ex, Nothing)
            End Try
        End If
    End Sub

    Private Sub leGenpermstate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGenpermstate.Validated
        If frmClientMaster_New.usrname = "" Then
        Else
            If Me.chkInstitutionClient.Checked = False Then
                ' The KRA state is set with "02" only for non-institution clients. Afterwards the
                ' free-text other-state box is enabled for NRI, or cleared and disabled otherwise.
                frmClientMaster_New.setkrastate("02")
            End If
            If RTrim(frmClientMaster_New.loUsrKRADetails.lefhkrapfrstate.Text) = "NRI" Then
                frmClientMaster_New.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = True
            Else
                frmClientMaster_New.loUsrKRADetails.ctxtfhkrapfrstateother.Text = ""
                frmClientMaster_New.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = False
            End If
        End If
    End Sub

    Private Sub leGenpermstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leGenpermstate.Validating
        Try
            If frmClientMaster_New.usrname = "" Then
                Exit Sub
            End If
            If frmClientMaster_New.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                ' This copy is trimmed and upper-cased, unlike the city copy above it.
                frmClientMaster_New.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = leGenpermstate.Text.Trim.ToUpper
            End If
        Catch ex As Exception
            Call ShowErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This one handler serves both the correspondence and permanent country boxes, so sender
    ''' decides which box F2 fills. Every key press, not just F2, then re-copies whichever country
    ''' texts are non-empty into the KRA panel.
    ''' </summary>
    Private Sub ctxtGenpermcountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGencorrecountry.KeyDown, ctxtGenpermcountry.KeyDown
        Dim GetFrm As New frmCommonSearch
        Try
            If frmClientMaster_New.usrname = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                gstrMasCodeForSearch = "001025"
                gstrSearchReturnValue = UCase(sender.Text)
                GetFrm.ShowDialog(Me)
                gstrMasCodeForSearch = ""

                If GetFrm.pcSearchRetString <> "" Then
                    ' The picked country is trimmed before being written back, whereas the city
                    ' handler keeps surrounding spaces.
                    Dim pcStrData() As String
                    pcStrData = Split(GetFrm.pcSearchRetString, "'")
                    sender.Text = pcStrData(0).ToString.Trim
                End If

            End If

            If Me.ctxtGencorrecountry.Text <> "" Then
                frmClientMaster_New.loUsrKRADetails.lefhkracorraddresscountry.Text = Me.ctxtGencorrecountry.Text
            End If
            If Me.ctxtGenpermcountry.Text <> "" Then
                frmClientMaster_New.loUsrKRADetails.lefhkrapfrcountry.Text = Me.ctxtGenpermcountry.Text
            End If
        Catch ex As Exception
            Call ShowErrorLog(ex, Nothing)
        Finally
            ' The search form is created on every key press and is disposed here, whether or not
            ' it was shown.
            GetFrm.Dispose()
        End Try
    End Sub
End Class
