' Drives part of an address and contact change form: section checkboxes switch groups of editors
' on or off, and a transmit button validates and then sends the change. Each CheckedChanged
' handler depends only on its own checkbox's Checked value, so the handlers are independent of
' each other and of the order they fire. Transmit runs in a fixed order: confirm, validate the
' form, optionally validate every client selected for a PAN-wise update, list any flagged tabs,
' then Send_Click, New_Click, and disable the button. The branch and activity fields and the three
' attachment flags are shared state that transmit reads. Option Compare Text makes the string
' comparisons below ignore case.
Option Compare Text
Imports CCMDBKey
Imports CCMSCHECK
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports TORVEDOR.clsCCM

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Passed as the two arguments of the first Validate_Click call in transmit, before any
    ''' per-client check.
    ''' </summary>
    Dim intBranchCode, intActivityID As Integer

    ''' <summary>
    ''' Read only by transmit. Each true flag adds one tab name to the confirmation message shown
    ''' before sending.
    ''' </summary>
    Dim blnContactAttach, blnEmailAttach, blnAddressAttach As Boolean
    ''' <summary>
    ''' Client master helper whose getgeneralinfo turns each selected client code into the key used
    ''' to load that client's details.
    ''' </summary>
    Dim sql As TORVEDOR.clsClientMaster


#Region "Enable/Disable Event Handlers"
    ''' <summary>
    ''' Ticking the contact section unlocks the ISD/STD, mobile, referred-by, residence, office and
    ''' fax fields plus the mobile verify flag; unticking locks the same set, so the two branches
    ''' must list the same controls.
    ''' </summary>
    Private Sub chkldContactFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldContactFlag.CheckedChanged
        If chkldContactFlag.Checked = True Then
            ctxtGenisdstdno.Enabled = True
            ctxtGenMobileNo.Enabled = True
            ctxtGenReferredby.Enabled = True
            ctxtGenResno.Enabled = True
            ctxtGenOfficeno.Enabled = True
            ctxtGenFax.Enabled = True
            chkldMobileVerifyFlag.Enabled = True
        Else
            ctxtGenisdstdno.Enabled = False
            ctxtGenMobileNo.Enabled = False
            ctxtGenReferredby.Enabled = False
            ctxtGenResno.Enabled = False
            ctxtGenOfficeno.Enabled = False
            ctxtGenFax.Enabled = False
            chkldMobileVerifyFlag.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Two blocks test the same Checked value. The first covers the family lookups, family flag and
    ''' authorised-person fields; the second covers the correspondence, cc and bcc email fields and
    ''' the email verify flag. Either block can be changed without affecting the other.
    ''' </summary>
    Private Sub chkldEmailFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldEmailFlag.CheckedChanged
        If chkldEmailFlag.Checked = True Then
            leldEmailFamily.Enabled = True
            leldmobilefamily.Enabled = True
            chkldFamilyFlag.Enabled = True
            ctxtmobileauthperson.Enabled = True
            ctxtemailauthperson.Enabled = True
        Else
            leldEmailFamily.Enabled = False
            leldmobilefamily.Enabled = False
            chkldFamilyFlag.Enabled = False
            ctxtmobileauthperson.Enabled = False
            ctxtemailauthperson.Enabled = False
        End If
        If chkldEmailFlag.Checked = True Then
            ctxtGencorreemail.Enabled = True
            ctxtldccemailaddress.Enabled = True
            ctxtldbccemailaddress.Enabled = True
            chkldEmailVerifyFlag.Enabled = True
        Else
            ctxtGencorreemail.Enabled = False
            ctxtldccemailaddress.Enabled = False
            ctxtldbccemailaddress.Enabled = False
            chkldEmailVerifyFlag.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Enables both the correspondence and permanent address groups together, including both
    ''' same-as-correspondence checkboxes, so neither group can be edited on its own through this
    ''' flag.
    ''' </summary>
    Private Sub chkcdslAddressFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslAddressFlag.CheckedChanged
        If chkcdslAddressFlag.Checked = True Then
            ctxtcdslcorraddress1.Enabled = True
            ctxtcdslcorraddress2.Enabled = True
            ctxtcdslcorraddress3.Enabled = True
            ctxtcdslcorrstate.Enabled = True
            ctxtcdslcorrcity.Enabled = True
            lecdslcorrcountry.Enabled = True
            ctxtcdslcorrpincode.Enabled = True

            ctxtcdslpermanentaddr1.Enabled = True
            ctxtcdslpermanentaddr2.Enabled = True
            ctxtcdslpermanentaddr3.Enabled = True
            ctxtcdslpermanentstate.Enabled = True
            ctxtcdslpermanentcity.Enabled = True
            lecdslpermanentcountry.Enabled = True
            ctxtcdslpermanentpin.Enabled = True
            chksameascorreaddrflagcdsl.Enabled = True
            chksameascorreaddrflag.Enabled = True
        Else
            ctxtcdslcorraddress1.Enabled = False
            ctxtcdslcorraddress2.Enabled = False
            ctxtcdslcorraddress3.Enabled = False
            ctxtcdslcorrstate.Enabled = False
            ctxtcdslcorrcity.Enabled = False
            lecdslcorrcountry.Enabled = False
            ctxtcdslcorrpincode.Enabled = False

            ctxtcdslpermanentaddr1.Enabled = False
            ctxtcdslpermanentaddr2.Enabled = False
            ctxtcdslpermanentaddr3.Enabled = False
            ctxtcdslpermanentstate.Enabled = False
            ctxtcdslpermanentcity.Enabled = False
            lecdslpermanentcountry.Enabled = False
            ctxtcdslpermanentpin.Enabled = False
            chksameascorreaddrflagcdsl.Enabled = False
            chksameascorreaddrflag.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Controls the CDSL telephone, email, fax, SMS, family and extra mobile fields along with the
    ''' smart registration indicator; each control appears in both branches.
    ''' </summary>
    Private Sub chkcdslContactDetails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslContactDetails.CheckedChanged
        If chkcdslContactDetails.Checked = True Then
            ctxtcdslcorrtelephone.Enabled = True
            ctxtcdslcorremail.Enabled = True
            ctxtcdslcorrfax.Enabled = True
            ctxtcdslEmailforSMS.Enabled = True
            ctxtcdslperfax.Enabled = True
            chkcdslsameasldcontact.Enabled = True
            chkcdslallwsms.Enabled = True
            chkcdslFamilyFlag.Enabled = True
            lecdslEmailFamily.Enabled = True
            lecdslmobilefamily.Enabled = True
            ctxtcdslcorrisdcode.Enabled = True
            ctxtcdslmobile2.Enabled = True
            ctxtcdslmobile3.Enabled = True
            chkSmartRegIndicator.Enabled = True
        Else
            ctxtcdslcorrtelephone.Enabled = False
            ctxtcdslcorremail.Enabled = False
            ctxtcdslcorrfax.Enabled = False
            ctxtcdslEmailforSMS.Enabled = False
            ctxtcdslperfax.Enabled = False
            chkcdslsameasldcontact.Enabled = False
            chkcdslallwsms.Enabled = False
            chkcdslFamilyFlag.Enabled = False
            lecdslEmailFamily.Enabled = False
            lecdslmobilefamily.Enabled = False
            ctxtcdslcorrisdcode.Enabled = False
            ctxtcdslmobile2.Enabled = False
            ctxtcdslmobile3.Enabled = False
            chkSmartRegIndicator.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Foreign address fields, including phone and fax, are editable only while the foreign flag is
    ''' ticked.
    ''' </summary>
    Private Sub chkCDSLForeign_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCDSLForeign.CheckedChanged
        If chkCDSLForeign.Checked = True Then
            ctxtcdslforeignaddress1.Enabled = True
            ctxtcdslforeignaddress2.Enabled = True
            ctxtcdslforeignaddress3.Enabled = True
            ctxtcdslforeignstate.Enabled = True
            ctxtcdslforeigncity.Enabled = True
            ctxtcdslforeigncountry.Enabled = True
            ctxtcdslforeignzip.Enabled = True
            ctxtcdslforeignfax.Enabled = True
            ctxtcdslforeignphone.Enabled = True
        Else
            ctxtcdslforeignaddress1.Enabled = False
            ctxtcdslforeignaddress2.Enabled = False
            ctxtcdslforeignaddress3.Enabled = False
            ctxtcdslforeignstate.Enabled = False
            ctxtcdslforeigncity.Enabled = False
            ctxtcdslforeigncountry.Enabled = False
            ctxtcdslforeignzip.Enabled = False
            ctxtcdslforeignfax.Enabled = False
            ctxtcdslforeignphone.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' NSDL address, contact and both same-as checkboxes share one flag. Controls disabled here
    ''' keep whatever values they already hold.
    ''' </summary>
    Private Sub chkNSDLAddressFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNSDLAddressFlag.CheckedChanged
        If chkNSDLAddressFlag.Checked = True Then
            ctxtnsdladdress1.Enabled = True
            ctxtnsdladdress2.Enabled = True
            ctxtnsdladdress3.Enabled = True
            ctxtnsdlcity.Enabled = True
            ctxtnsdlpin.Enabled = True
            ctxtnsdltelephone.Enabled = True
            ctxtnsdlfax.Enabled = True
            ctxtnsdlmobile.Enabled = True
            ctxtnsdlemail.Enabled = True
            chknsdladdresssameascorre.Enabled = True
            chknsdladdresssameaspermanent.Enabled = True
        Else
            ctxtnsdladdress1.Enabled = False
            ctxtnsdladdress2.Enabled = False
            ctxtnsdladdress3.Enabled = False
            ctxtnsdlcity.Enabled = False
            ctxtnsdlpin.Enabled = False
            ctxtnsdltelephone.Enabled = False
            ctxtnsdlfax.Enabled = False
            ctxtnsdlmobile.Enabled = False
            ctxtnsdlemail.Enabled = False
            chknsdladdresssameascorre.Enabled = False
            chknsdladdresssameaspermanent.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' NSDL foreign address fields, the preference lookup and the two same-as checkboxes follow
    ''' this flag.
    ''' </summary>
    Private Sub chkNSDLForeignAddFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNSDLForeignAddFlag.CheckedChanged
        If chkNSDLForeignAddFlag.Checked = True Then
            ctxtnsdlforeignaddress1.Enabled = True
            ctxtnsdlforeignaddress2.Enabled = True
            ctxtnsdlforeignaddress3.Enabled = True
            ctxtnsdlforeigncity.Enabled = True
            ctxtnsdlforeignpin.Enabled = True
            ctxtnsdlforeignphone.Enabled = True
            ctxtnsdlforeignfax.Enabled = True
            lensdlforeignpreference.Enabled = True
            chknsdlforcorrsameascorre.Enabled = True
            chknsdlforcorrsameasperm.Enabled = True
        Else
            ctxtnsdlforeignaddress1.Enabled = False
            ctxtnsdlforeignaddress2.Enabled = False
            ctxtnsdlforeignaddress3.Enabled = False
            ctxtnsdlforeigncity.Enabled = False
            ctxtnsdlforeignpin.Enabled = False
            ctxtnsdlforeignphone.Enabled = False
            ctxtnsdlforeignfax.Enabled = False
            lensdlforeignpreference.Enabled = False
            chknsdlforcorrsameascorre.Enabled = False
            chknsdlforcorrsameasperm.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Income, networth, their dates and the e-confirmation flag are editable only while the
    ''' other-details flag is ticked.
    ''' </summary>
    Private Sub chkldOtherDetailsFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldOtherDetailsFlag.CheckedChanged

        If chkldOtherDetailsFlag.Checked = True Then
            lefhkraAnnualIncome.Enabled = True
            chkldeconfirmation.Enabled = True
            ddpfhkranetworthdt.Enabled = True
            ctxtnetworth.Enabled = True
            ddincomedate.Enabled = True
        Else
            lefhkraAnnualIncome.Enabled = False
            chkldeconfirmation.Enabled = False
            ddpfhkranetworthdt.Enabled = False
            ctxtnetworth.Enabled = False
            ddincomedate.Enabled = False
        End If
    End Sub


#End Region


#Region "Transmit button"
    Private Sub cmdTransmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTransmit.Click
        Try
            ' Yes validates and sends, No leaves the form untouched, and Cancel clears the form
            ' without sending.
            Dim msg_answer As String = XtraMessageBox.Show(My.Resources.CONFIRM, VB_NET.clsGeneral.WindowCaption & " " & Me.Text, MessageBoxButtons.YesNoCancel)
            If msg_answer = vbYes Then
                ' The wait form is raised before validation starts, so validation and any PAN-wise
                ' lookups run with it showing.
                WaitForm.Instance("", Me) = True
                ' Form-level validation uses the branch and activity fields; on failure the method
                ' returns and nothing is sent.
                If (Validate_Click(intBranchCode, intActivityID)) = False Then

                    Exit Sub
                End If
                Dim ccmclientcode As String = String.Empty

                Dim lCCMMaster As New DataTable
                Dim changebranchid As Integer = 0
                Dim branchid As Integer = 0
                Dim lcontact As String = ""
                ' PAN-wise update checks every client chosen in the PAN lookup as well.
                ' SelectedValues is a comma-separated string, for example "C1,C2", which gives two
                ' loop passes.
                If chkPANwiseUpdate.Checked = True Then
                    ccmclientcode = lePANClientDetails.SelectedValues


                    ' An empty or blank selection skips the per-client checks entirely.
                    If ccmclientcode.Trim <> "" Then
                        Dim strclientcode() As String
                        ' Split keeps any spaces around the codes, so each piece is passed to
                        ' getgeneralinfo exactly as it appears in the selection string.
                        strclientcode = Split(ccmclientcode, ",")
                        For Each sclientcode As String In strclientcode
                            ' Each code is mapped to a client key, and that client's master row is
                            ' loaded by key.
                            lcontact = sql.getgeneralinfo(CCMSClientMaster.intGetClientCode, 2, sclientcode, 0, CCMSClientMaster.ClientMasterType)
                            lCCMMaster = CCMSClientMaster.getClientDetailsByID(lcontact, CCMSClientMaster.ClientMasterType)

                            ' A code that returns no rows is skipped without any message, and the
                            ' loop goes on to the next code.
                            If lCCMMaster.Rows.Count > 0 Then
                                ' Only the first returned row is used. Its change-branch and
                                ' form-branch columns become the two arguments of Validate_Click,
                                ' in that order.
                                changebranchid = lCCMMaster.Rows(0)(intChangeBranch)
                                branchid = lCCMMaster.Rows(0)(intFormBranchID)

                                ' One failing client stops the whole transmit, even when earlier
                                ' clients passed. With "C1,C2", a failure on C2 means Send_Click
                                ' never runs for C1 either.
                                If Validate_Click(changebranchid, branchid) = False Then

                                    Exit Sub
                                End If
                            End If

                        Next

                    End If
                End If


                Dim strmessage As String = ""
                ' Builds a comma-joined list of the flagged tabs, for example contact and address
                ' flags alone give "ContactDetails Tab,Address Tab".
                If blnContactAttach Or blnEmailAttach Or blnAddressAttach Then

                    If blnContactAttach Then

                        ' Contact is always the first possible entry, so it never needs a leading
                        ' comma.
                        If strmessage.Trim = "" Then

                            strmessage = strmessage & "ContactDetails Tab"

                        End If
                    End If

                    ' A leading comma is added only if an earlier tab name is already in the
                    ' message.
                    If blnEmailAttach Then
                        If strmessage.Trim = "" Then

                            strmessage = strmessage & "EmailDetails Tab"
                        Else
                            strmessage = strmessage & ",EmailDetails Tab"
                        End If

                    End If


                    If blnAddressAttach Then
                        If strmessage.Trim = "" Then

                            strmessage = strmessage & "Address Tab"
                        Else
                            strmessage = strmessage & ",Address Tab"
                        End If

                    End If

                    ' The dialog only informs the user. Sending continues after it closes,
                    ' whichever button was pressed.
                    Dim result = XtraMessageBox.Show("Please Confirm updation of date in " + strmessage)

                End If
                ' Send_Click runs first, then New_Click resets the form, and only then is transmit
                ' disabled, so a second press cannot resend the same data.
                Send_Click()
                New_Click()
                cmdTransmit.Enabled = False
            ElseIf msg_answer = vbNo Then

                ' No returns without clearing anything, so the user can keep editing.
                Exit Sub
            ElseIf msg_answer = vbCancel Then
                ' Cancel discards the entered data by resetting the form through New_Click.
                New_Click()
            End If
        Catch ex As Exception
            ' Any exception from validation, lookup or sending is logged here and shown to the
            ' user. Whatever state the form had at that point stays as it was.
            CCMSClientMaster.LogError(ex, Nothing)
            ' Clears the wait form raised before validation so the error message is not hidden
            ' behind it.
            WaitForm.Instance("", Me) = False
            XtraMessageBox.Show(ex.Message, VB_NET.clsGeneral.WindowCaption & " " & Me.Text)


        End Try

    End Sub


#End Region


End Class
