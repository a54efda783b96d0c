' Pushes values entered in the general-info PAN and fax boxes out to the sibling KRA, LD, CDSL,
' NSDL and FATCA controls reached through gobjNewCltOpn. The PAN handler reads the value kept in
' the box's AccessibleDescription and classifies the client by its fourth character. From that it
' toggles nominee and corporate fields, sets the minor flag from the category or a date query,
' then copies the PAN onward. Both handlers do nothing until gobjNewCltOpn.cdslclienttype is set.
' Option Compare Text makes every string comparison here case-insensitive, so "p" matches "P".
Option Compare Text

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub ctxtGenpan_Validated(sender As Object, e As EventArgs) Handles ctxtGenpan.Validated
        ' VB's Or evaluates both sides, so the AccessibleDescription check runs even when the
        ' client type is empty; either blank value ends the handler before any control changes.
        If gobjNewCltOpn.cdslclienttype = "" Or gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim = "" Then Exit Sub
        Try

            ' Only a ten-character value is processed; any other length skips every step below,
            ' including the copy to the LD contact field.
            If gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim.Length = 10 Then
                Dim lstrPanIdentifier As String = String.Empty
                ' Takes the fourth character (zero-based index 3); for a value whose fourth
                ' character is P, lstrPanIdentifier becomes "P" and the individual branch runs.
                lstrPanIdentifier = gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
                ' The firm-name field and label are reset on every pass, so a later "B" can
                ' relabel it and a change back to another letter restores the default caption.
                ctxtcdslfirmnameforld.Enabled = True
                lblcdslfirmnameforld.Text = "CDSL Firm Name"
                'this condition will come when client will fall in the individual category.
                If lstrPanIdentifier = "P" Then
                    gobjNewCltOpn.loUsrKRADetails.ctxtfhkraentity.Text = "INDV"
                    gobjNewCltOpn.loUsrLDDetails.grpldnomineedetails.Enabled = True
                    gobjNewCltOpn.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                    gobjNewCltOpn.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = True
                    gobjNewCltOpn.loUsrLDDetails.chkldcorporatewitncin.Enabled = False
                    gobjNewCltOpn.loUsrLDDetails.ctxtldcincode.Enabled = False
                    gobjNewCltOpn.loUsrNSDLDetails.usrContrlNsdlAct_ClientCategory(sender, e)
                ElseIf lstrPanIdentifier = "C" Or lstrPanIdentifier = "B" Or lstrPanIdentifier = "E" Then
                    ' Select Case True picks the first Case that is True, so a checked institution
                    ' box leaves the KRA entity text untouched and only an unchecked one sets it
                    ' to "I".
                    Select Case True
                        Case chkInstitutionClient.Checked
                        Case Else
                            gobjNewCltOpn.loUsrKRADetails.ctxtfhkraentity.Text = "I"
                    End Select
                    gobjNewCltOpn.loUsrLDDetails.grpldnomineedetails.Enabled = False
                    gobjNewCltOpn.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = False
                    gobjNewCltOpn.loUsrNSDLDetails.grpnsdlnomineedetails.Enabled = False
                    gobjNewCltOpn.loUsrLDDetails.chkldcorporatewitncin.Enabled = True
                    gobjNewCltOpn.loUsrLDDetails.ctxtldcincode.Enabled = True
                    gobjNewCltOpn.loUsrKRADetails.grpfhkracostatuscommendet.Enabled = True
                    gobjNewCltOpn.loUsrLDDetails.ctxtldnonindividualclientname.Enabled = True
                    gobjNewCltOpn.loUsrNSDLDetails.usrContrlNsdlAct_ClientCategory(sender, e)
                    ' Only the "B" category also forces fixed lookup values into KRA, NSDL and LD
                    ' and copies the date of birth into the KRA commencement date.
                    If lstrPanIdentifier = "B" Then
                        lblcdslfirmnameforld.Text = "CDSL Trust Name"
                        gobjNewCltOpn.loUsrKRADetails.lefhkracompanystatus.EditValue = "1071"
                        gobjNewCltOpn.loUsrNSDLDetails.lensdlcategorysubtype.EditValue = "17"
                        gobjNewCltOpn.loUsrLDDetails.lelduccclientcategory.EditValue = "11"
                        gobjNewCltOpn.loUsrKRADetails.ddpfhkracommencementdate.Text = ddpgendob.Text
                    End If
                End If
                ' "F" clears the minor flag here even though it sets no category fields above;
                ' every other letter, "P" included, falls through to the date check.
                If lstrPanIdentifier = "C" Or lstrPanIdentifier = "B" Or lstrPanIdentifier = "F" Or lstrPanIdentifier = "E" Then
                    chkGenclminorflag.CheckState = CheckState.Unchecked
                Else
                    ' With no date of birth entered the minor flag keeps whatever state it already
                    ' had.
                    If ddpgendob.Text <> "" Then

                        Dim lstrQuery1 As String = String.Empty
                        Dim ldtb As DataTable
                        Dim lstrError As String = String.Empty

                        lstrQuery1 = String.Empty
                        lstrQuery1 += "Select sysdate as servdate from dual"

                        lstrQuery1 += " and to_char(add_months(dt_dob,216),'yyyyMMdd') <= '" & ddpgendob.Text.Replace("'", "''") & "'"

                        lstrQuery1 += ""
                        ' When gnStructFlag is 1 the query text is logged and then encrypted
                        ' before being sent, and the same flag is passed to fnGetData.
                        If gnStructFlag = 1 Then
                            gstrGuID = Rnd()
                            lstrQuery1 += "Guid: " & gstrGuID
                            Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "CheckAge :: " & lstrQuery1)
                            lstrQuery1 = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrQuery1, "YOUR_SQL_ENCRYPTION_KEY")
                        End If

                        ldtb = GetEngine.fnGetData(lstrQuery1, gobjCCMEntity, gobjCCMEntityProxy, garrCompName(0), lstrError, gnStructFlag)

                        ' A missing table or zero rows leaves the minor flag unchanged.
                        If ldtb Is Nothing = False Then
                            If (ldtb.Rows.Count > 0) Then
                                If CType(ldtb.Rows(0).Item("servdate"), Date) > CType(ldtb.Rows(0).Item("dots"), Date) Then
                                    ' The adult warning appears only when arrApp(16) is "True" and
                                    ' the account type is 1, 3, 5 or 7; the minor flag below is
                                    ' checked either way.
                                    If arrApp(16) = "True" Then
                                        If (gobjNewCltOpn.leAcType.EditValue = 1 Or gobjNewCltOpn.leAcType.EditValue = 3 Or gobjNewCltOpn.leAcType.EditValue = 5 Or gobjNewCltOpn.leAcType.EditValue = 7) Then
                                            DevExpress.XtraEditors.XtraMessageBox.Show("Minor Cheklist can not apply on this account" & " as client is of Adult", "Client Details")
                                        End If
                                    End If
                                    chkGenclminorflag.CheckState = CheckState.Checked
                                End If
                            End If
                        End If
                    End If
                End If

                ' The PAN reaches the LD contact field when the dummy-record box is unchecked, or
                ' when it is checked and arrApp(16) is "True"; a checked box with any other
                ' setting leaves that field as it was.
                If arrApp(16) = "True" And chkcreatedummyrecord.CheckState = CheckState.Checked Then
                    gobjNewCltOpn.loUsrLDDetails.ctxtldcontactinfopangirno.Text = gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Text
                    gobjNewCltOpn.loUsrLDDetails.ctxtldcontactinfopangirno.Properties.AccessibleDescription = gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription
                ElseIf chkcreatedummyrecord.CheckState = CheckState.Unchecked Then
                    gobjNewCltOpn.loUsrLDDetails.ctxtldcontactinfopangirno.Text = gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Text
                    gobjNewCltOpn.loUsrLDDetails.ctxtldcontactinfopangirno.Properties.AccessibleDescription = gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription
                End If

                ' For "BRN" entries the first FATCA row is filled with the PAN as tax ID and fixed
                ' residence and proof codes, setting both EditValue and display Text.
                If ClientEntryType = "BRN" Then
                    gobjNewCltOpn.loUsrFATCADet.ctxtFatcaTaxPayID1.Text = gobjNewCltOpn.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription
                    gobjNewCltOpn.loUsrFATCADet.leFatcaTaxResidence1.EditValue = "91"
                    gobjNewCltOpn.loUsrFATCADet.leFatcaTaxResidence1.Text = "INDIA"
                    gobjNewCltOpn.loUsrFATCADet.leFatcaIDProof1.EditValue = "C"
                    gobjNewCltOpn.loUsrFATCADet.leFatcaIDProof1.Text = "PAN"
                End If
                ' The LD PAN field is locked after any copy so it stays in step with the
                ' general-info PAN.
                gobjNewCltOpn.loUsrLDDetails.ctxtldcontactinfopangirno.Enabled = False
            End If
        Catch ex As Exception
            ' Any exception goes to fncErrorHandle, so changes already made to other controls stay
            ' in place.
            Call fncErrorHandle(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtGenfax_Validated(sender As Object, e As EventArgs) Handles ctxtGenfax.Validated
        Try
            If gobjNewCltOpn.cdslclienttype = "" Then
                Exit Sub
            Else
                ' The NSDL fax is filled only for these four account-type texts, while the LD fax
                ' below is always overwritten with the trimmed value.
                If gobjNewCltOpn.leAcType.Text.Trim = "IND-NRI" Or gobjNewCltOpn.leAcType.Text.Trim = "INDMIN" Or gobjNewCltOpn.leAcType.Text.Trim = "IND-POA" Or gobjNewCltOpn.leAcType.Text.Trim = "IND-NRE" Then
                    gobjNewCltOpn.loUsrNSDLDetails.ctxtnsdlfax.Text = ctxtGenfax.Text.Trim
                End If
                gobjNewCltOpn.loUsrLDDetails.ctxtldcontactinfofaxnumber.Text = ctxtGenfax.Text.Trim
            End If
        Catch ex As Exception
            Call fncErrorHandle(ex, Nothing)
        End Try
    End Sub

End Class
