' Event handlers for the permanent-address fields (country, city, state, ISD/STD code) of this
' user control, copying what is typed into the matching fields on other detail panels of
' gfrmCdslHolderMove. Every handler does nothing while gfrmCdslHolderMove.sClientCode is empty.
' The country and city handlers build a request string with Chr(15)/Chr(16) delimiters, encrypt it
' with a random suffix when sActionFlag is "A", and pass it to objClientDtls.GetRecord. F2 in the
' city or country box opens frmCommonSearch, passing context through the globals gCSelected and
' gCodeSearch. Option Compare Text makes every = and <> string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository

Imports CCMService.Entity
Imports System.ComponentModel
Imports CCMService.Common
Imports CCMService.Authentication
Imports System.Net.Http.Headers
Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Lookup object that receives the request strings built by both Validating handlers; its
    ''' result decides what the KRA and FATCA country lookups hold and whether a city is accepted.
    ''' </summary>
    Private objClientDtls As clsValidate

    ''' <summary>
    ''' Copies the permanent country onward whenever the box loses focus; it never sets e.Cancel, so
    ''' focus always leaves.
    ''' </summary>
    Private Sub ctxtGenpermcountry_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermcountry.Validating
        If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub
        Dim strRecord As String = ""
        Dim FS As String = ""
        Try
            ' The CDSL permanent-state box is overwritten only while the same-as-correspondence
            ' box is unchecked.
            If gfrmCdslHolderMove.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                gfrmCdslHolderMove.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = ctxtGenpermcountry.Text
            End If

            ' The lookup and the copy into the KRA and FATCA panels happen only when this company
            ' flag is "True"; otherwise only the CDSL copy above runs.
            If gblCompanyCode(16) = "True" Then
                ' Example: typing " india " gives "3" + Chr(15) + "INDIA" + Chr(16).
                strRecord = strRecord & "3" & Chr(15) & ctxtGenpermcountry.Text.Trim.ToUpper & Chr(16)


                ' For "A", a random value follows another Chr(15), and the whole string is
                ' encrypted; the log lines record it before and after encryption.
                If sActionFlag = "A" Then
                    randomIntval = Rnd()
                    strRecord = strRecord & $"{Chr(15)}{randomIntval}"

                    Logger.WriteLog(5, "UsrClientDetailsPDReg : Validate : After adding sActionFlag : strRecord : " & strRecord)

                    strRecord = CommonCryptoEngine.EncryptSql(strRecord, "ACTIONFLAG")

                    Logger.WriteLog(5, "UsrClientDetailsPDReg : Validate : after encryption : sActionFlag : strRecord : " & strRecord)
                End If

                ' The returned value FS becomes EditValue of each of the four lookups below, while
                ' their Text shows the typed country.
                FS = objClientDtls.GetRecord(strRecord, CInt(sActionFlag))
                gfrmCdslHolderMove.loUsrKRADetails.leCountryofIncorporation.EditValue = FS
                gfrmCdslHolderMove.loUsrKRADetails.leCountryofIncorporation.Text = ctxtGenpermcountry.Text.Trim

                gfrmCdslHolderMove.loUsrKRADetails.leCountryofResidence.EditValue = FS
                gfrmCdslHolderMove.loUsrKRADetails.leCountryofResidence.Text = ctxtGenpermcountry.Text

                gfrmCdslHolderMove.loUsrKRADetails.leTINIssuingCountry.EditValue = FS
                gfrmCdslHolderMove.loUsrKRADetails.leTINIssuingCountry.Text = ctxtGenpermcountry.Text

                gfrmCdslHolderMove.loUsrFATCADet.leFatcaTaxResidence1.EditValue = FS
                gfrmCdslHolderMove.loUsrFATCADet.leFatcaTaxResidence1.Text = ctxtGenpermcountry.Text

            End If
        Catch ex As Exception
            Errorlog_Report(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 search for the permanent city, offered only when the permanent state is not "MP".
    ''' </summary>
    Private Sub ctxtGenpermcity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermcity.KeyDown
        Dim LfrmCOmmonSearch As New frmCommonSearch
        Try
            If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub
            ' If the state lookup has no EditValue, ToString throws and the exception goes to
            ' Errorlog_Report.
            If UCase(Trim(leGenpermstate.EditValue.ToString)) <> "MP" Then
                Select Case e.KeyCode
                    Case Is = Keys.F2
                        gCSelected = "CITY"
                        gCodeSearch = UCase(leGenpermstate.Text)
                        Dim x As DialogResult = LfrmCOmmonSearch.ShowDialog(Me)
                        ' Cleared straight after the dialog so the next search does not reuse the
                        ' "CITY" context.
                        gCSelected = ""
                        If LfrmCOmmonSearch.pcSearchRetString <> "" Then
                            ' The search returns "∩"-separated fields; only the first goes into
                            ' the box.
                            Dim ArtoA() As String = Split(LfrmCOmmonSearch.pcSearchRetString, "∩")
                            ctxtGenpermcity.Text = ArtoA(0).ToString
                        End If
                End Select
            End If
        Catch ex As Exception
            Errorlog_Report(ex, Nothing)
        Finally
            ' Runs even on the early Exit Sub, so the search form created above is always
            ' disposed.
            LfrmCOmmonSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtGenpermcity_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermcity.Validating
        Dim FS As String = ""
        Dim strCitycode As String = ""
        If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub

        Try
            If gfrmCdslHolderMove.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                gfrmCdslHolderMove.loUsrCDSLDetails.ctxtcdslpermanentcity.Text = ctxtGenpermcity.Text
            End If
            ' Account types 4 to 7 also mirror the city into the NSDL city box.
            If gfrmCdslHolderMove.lnAccounttype = 4 Or gfrmCdslHolderMove.lnAccounttype = 5 Or gfrmCdslHolderMove.lnAccounttype = 6 Or gfrmCdslHolderMove.lnAccounttype = 7 Then
                gfrmCdslHolderMove.loUsrNSDLDetails.ctxtnsdlcity.Text = ctxtGenpermcity.Text
            End If
            If gblCompanyCode(16) = "True" Then

                ' The ValidateEntry check needs all three: a non-blank city, a state value, and a
                ' state other than "MP".
                If ctxtGenpermcity.Text.Trim <> "" AndAlso leGenpermstate.EditValue IsNot Nothing AndAlso UCase(Trim(leGenpermstate.EditValue.ToString)) <> "MP" Then
                    If gfrmCdslHolderMove.ValidateEntry("CITY", ctxtGenpermcity.Text.Trim, leGenpermstate.EditValue, "", "") = False Then
                        ctxtGenpermcity.Text = String.Empty
                        ctxtGenpermcity.Focus()
                        ' The box is cleared and refocused but e.Cancel stays False, so focus can
                        ' still move on.
                        Exit Sub
                    End If
                End If
            End If

            ' Request example: city "Pune" gives "573" + Chr(15) + "3" + Chr(15) + "Pune" +
            ' Chr(16), then the same "A" encryption as the country handler.
            strCitycode = ""
            strCitycode = strCitycode & "573" & Chr(15)
            strCitycode = strCitycode & "3" & Chr(15) & ctxtGenpermcity.Text.Trim & Chr(16)


            If sActionFlag = "A" Then
                randomIntval = Rnd()
                strCitycode = strCitycode & $"{Chr(15)}{randomIntval}"

                Logger.WriteLog(5, "UsrClientDetailsPDReg : Validate : After adding sActionFlag : strRecord : " & strCitycode)

                strCitycode = CommonCryptoEngine.EncryptSql(strCitycode, "ACTIONFLAG")

                Logger.WriteLog(5, "UsrClientDetailsPDReg : Validate : after encryption : sActionFlag : strRecord : " & strCitycode)
            End If


            FS = objClientDtls.GetRecord(strCitycode, CInt(sActionFlag))
            ' An empty result counts as an unknown city: the user is told and the box is emptied.
            If FS = "" Then
                Dim MSG1 As DialogResult = XtraMessageBox.Show("Invalid City", "CDSL")
                ctxtGenpermcity.Text = ""
                Exit Sub
            End If
        Catch ex As Exception
            Errorlog_Report(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after leGenpermstate_Validating has copied the state onward.
    ''' </summary>
    Private Sub leGenpermstate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGenpermstate.Validated
        If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub
        If chkInstitutionClient.Checked = False Then
            ' setkrastate("2") is called for all but institution clients.
            gfrmCdslHolderMove.setkrastate("2")
        End If
        ' RTrim drops only trailing spaces, and Option Compare Text lets "mp" match too; in that
        ' case the "other state" box is enabled, otherwise it is emptied and disabled.
        If RTrim(gfrmCdslHolderMove.loUsrKRADetails.lefhkrapfrstate.Text) = "MP" Then
            gfrmCdslHolderMove.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = True
        Else
            gfrmCdslHolderMove.loUsrKRADetails.ctxtfhkrapfrstateother.Text = ""
            gfrmCdslHolderMove.loUsrKRADetails.ctxtfhkrapfrstateother.Enabled = False
        End If
    End Sub

#Region "permanent state"

    Private Sub leGenpermstate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leGenpermstate.Validating
        Try
            If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub
            If gfrmCdslHolderMove.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                ' Stored trimmed and upper-cased, only while same-as-correspondence is unchecked.
                gfrmCdslHolderMove.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = leGenpermstate.Text.Trim.ToUpper
            End If
        Catch ex As Exception
            Errorlog_Report(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both country boxes; sender is used late-bound, so whichever box raised F2 receives
    ''' the trimmed first field of the search result.
    ''' </summary>
    Private Sub Country_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermcountry.KeyDown, ctxtGencorrecountry.KeyDown
        Dim LfrmCOmmonSearch As New frmCommonSearch
        Try
            If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gCSelected = "COUNTRY"
                ' The box's current text, upper-cased, is handed to the search form through
                ' gCodeSearch.
                gCodeSearch = UCase(sender.Text)
                Dim x As DialogResult = LfrmCOmmonSearch.ShowDialog(Me)
                gCSelected = ""
                If LfrmCOmmonSearch.pcSearchRetString <> "" Then
                    Dim ArtoA() As String = Split(LfrmCOmmonSearch.pcSearchRetString, "∩")
                    sender.Text = ArtoA(0).ToString.Trim
                End If
            End If

        Catch ex As Exception
            Errorlog_Report(ex, Nothing)
        Finally
            LfrmCOmmonSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtGenisdstdno_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenisdstdno.Validating
        Try
            If gfrmCdslHolderMove.sClientCode = "" Then Exit Sub
            If ctxtGenisdstdno.Text = "" Then Exit Sub
            ' Longer than MaxLength: e.Cancel keeps focus in the box until the user shortens it.
            If Len(ctxtGenisdstdno.Text) > ctxtGenisdstdno.Properties.MaxLength Then
                Dim res As DialogResult = XtraMessageBox.Show("ISD/STD number too long - should have only " & ctxtGenisdstdno.Properties.MaxLength & " digits. Recheck.", "CDSL")
                e.Cancel = True
                ctxtGenisdstdno.Focus()
                Exit Sub
            End If
            If gblCompanyCode(16) = "True" Then
                ' Val reads only a leading number, so "0", "abc" or "x12" all give 0 and are
                ' refused under this flag.
                If Val(ctxtGenisdstdno.Text) = 0.0 Then
                    XtraMessageBox.Show("Please Enter ISD/STD code", "CDSL")
                    e.Cancel = True
                    ctxtGenisdstdno.Focus()
                    Exit Sub
                End If
            End If
            ' Account types 2, 3, 6 and 7 copy the code into the first CDSL ISD box.
            If gfrmCdslHolderMove.lnAccounttype = 2 Or gfrmCdslHolderMove.lnAccounttype = 3 Or gfrmCdslHolderMove.lnAccounttype = 6 Or gfrmCdslHolderMove.lnAccounttype = 7 Then
                gfrmCdslHolderMove.loUsrCDSLDetails.ctxtcdslIsdNo1.Text = ctxtGenisdstdno.Text.Trim
            End If
        Catch ex As Exception
            Errorlog_Report(ex, Nothing)
        End Try
    End Sub

#End Region


End Class
