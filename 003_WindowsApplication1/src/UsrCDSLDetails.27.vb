' Validates and masks email fields, gates PAN verification for the second and third holders, and
' filters keystrokes on the many CDSL detail editors. The email handler keeps the real address in
' the parent control's Tag and shows only a masked form in the box, so any code needing the actual
' address must read the Tag. The PAN handler gathers a holder's PAN, name and date of birth, then
' either stops with a selfie prompt or passes the holder kind to frmMainHome.VerifyPAN. Option
' Compare Text makes every = and <> string comparison here, including the sender name checks,
' case-insensitive.
Option Compare Text

Imports System.Net.Mail
Imports DevExpress.Utils.Menu
Imports System.Net.Http
Imports System.Text.Json
Imports Renci.SshNet.Compression
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The handler returns at once when no team is logged in. For the three LD_Types(16) modes
    ''' listed below, it also returns when loUsrGenInfo is blank.
    ''' </summary>
    Private Sub ctxtcdslemail_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslguardianemail.Validating, ctxtcdslcorremail.Validating, ctxtpmsemail.Validating

        Try
            If frmMainHome.loggedinTeam = "" Then Exit Sub

            If LD_Types(16) = "ESIGNRECOVERY" Or LD_Types(16) = "SECMSTRCHNG" Or LD_Types(16) = "BANKMSTRCHNG" Then
                If frmMainHome.loUsrGenInfo.Text.Trim = "" Then
                    Exit Sub
                End If
            End If

            ' A cleared email box also clears the stored address in the parent's Tag, so no
            ' earlier address is left behind.
            If sender.name = "ctxtcdslguardianemail" Or sender.name = "ctxtcdslcorremail" Or sender.name = "ctxtpmsemail" Or sender.name = "ctxtcdslEmailforSMS" Or sender.name = "ctxtcdslpermanentemail" Then
                If sender.Text.ToString = "" Then
                    sender.Parent.Tag = ""
                    Exit Sub
                End If
            End If

            Try
                ' Text holding "*" is treated as already masked and is left alone. Validating it
                ' again would check the masked form and copy it into the Tag over the real
                ' address.
                If sender.Text.IndexOf("*") < 0 Then
                    Dim Lcls As New LDcommonFunctions
                    If sender.Text.ToString = "" Then Exit Sub
                    Dim isValid As Boolean = Lcls.LD_EmailCheck(sender.Text, True)
                    ' An invalid address sends focus back to the box, and both Tag and Text stay
                    ' as they were.
                    If Not isValid Then
                        sender.Focus()
                        Lcls = Nothing
                        Exit Sub
                    End If
                    ' The Tag must be set before masking, because MaskString is given the Tag
                    ' value, not the typed text.
                    sender.Parent.Tag = sender.Text
                    sender.Text = MaskString("EMAIL", sender.Parent.Tag)
                End If
            Catch ex As Exception
                ' The inner catch logs the error and ends the handler. Any failure in the early
                ' checks above is caught by the outer catch.
                LogError(ex, Nothing)
                Exit Sub
            End Try

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Each button selects which holder's editors supply the PAN, name and date of birth.
    ''' </summary>
    Private Sub ctxtcdslthpanverify_Click(sender As Object, e As EventArgs) Handles btnthpanverify.Click, btnshpanverify.Click

        Dim strpanvar As String = ""
        Dim strpantxt As String = ""
        Dim strName As String = ""
        Dim strdob As String = ""
        Dim strpanstatus As String = ""
        Try

            If frmMainHome.loggedinTeam = "" Then

                Exit Sub

            Else
                If (sender.Name = "btnpanverify") Then
                    strpanvar = "FIRSTHOLDER"
                ElseIf (sender.Name = "btnshpanverify") Then

                    strpanvar = "SHAREHOLDER"
                    ' The PAN comes from the editor's AccessibleDescription rather than its Text.
                    strpantxt = ctxtcdslshpannumber.Properties.AccessibleDescription.Trim
                    ' The name parts are joined with single spaces, so a blank middle name leaves
                    ' a double space. For example, "RAVI", "" and "KUMAR" give "RAVI  KUMAR".
                    strName = ctxtcdslshfirstname.Text & " " & ctxtcdslshmiddlename.Text & " " & ctxtcdslshlastname.Text

                    strdob = ddpcdslshdob.Text.ToString.Trim
                    strpanstatus = ""
                ElseIf (sender.Name = "btnthpanverify") Then
                    strpanvar = "THROUGHHOLDER"
                    strpantxt = ctxtcdslthpannumber.Properties.AccessibleDescription.Trim
                    strName = ctxtcdslthfirstname.Text & " " & ctxtcdslthmiddlename.Text & " " & ctxtcdslthlastname.Text

                    strdob = ddpcdslthdob.Text.ToString.Trim
                    strpanstatus = ""
                End If

                If sender.Name = "btnshpanverify" Or sender.Name = "btnthpanverify" Then
                    ' These two fixed PAN values skip the selfie gate and go straight to
                    ' VerifyPAN.
                    If strpantxt.Trim <> "AAACZ1111Z" And strpantxt.Trim <> "AAACZ2222Z" Then
                        ' The selfie gate applies only to the CDCS CRM team with a 10-character
                        ' PAN. Every other case reaches VerifyPAN in the Else branch.
                        If loggedinCRMTeam = "CDCS" And strpantxt.Trim.Length = 10 Then
                            ' The key built by cls_elementkey from PAN, name, status and date of
                            ' birth is what gets matched against the configured list.
                            Dim strkeypan As String = cls_elementkey(strpantxt.Trim, strName, strpanstatus, strdob, frmMainHome, False, sender.name)
                            ' With both flags on, a non-empty list blocks only listed keys, and an
                            ' empty list blocks every PAN. If the key is not listed, or either
                            ' flag is off, the handler ends without calling VerifyPAN.
                            If CDSLPANVerify_ELE = "1" And CDSLPANVerify_Mode = "Y" Then
                                If StrCDSLPANVerifyDet.Trim <> "" Then
                                    ' All spaces are stripped before splitting on commas, so "K1,
                                    ' K2" becomes {"K1","K2"}. Contains uses default string
                                    ' equality, so Option Compare Text does not make this match
                                    ' case-insensitive.
                                    Dim strpanarrsisg As String() = StrCDSLPANVerifyDet.Replace(" ", "").Split(",")
                                    Dim boolpanexist As Boolean = strpanarrsisg.Contains(strkeypan)
                                    If (boolpanexist = True) Then
                                        ' After the prompt, focus goes to the PAN box of the
                                        ' holder being checked, so the user can correct it there.
                                        Dim dialogResult2 As DialogResult = XtraMessageBox.Show("Kindly verify the PAN with the Selfie!!", "openCCM")

                                        If strpanvar = "SHAREHOLDER" Then
                                            ctxtcdslshpannumber.Focus()
                                        Else
                                            ctxtcdslthpannumber.Focus()
                                        End If
                                        Exit Sub
                                    End If
                                Else
                                    ' An empty list means the prompt is shown for every qualifying
                                    ' PAN.
                                    Dim dialogResult2 As DialogResult = XtraMessageBox.Show("Kindly verify the PAN with the Selfie!!", "openCCM")

                                    If strpanvar = "SHAREHOLDER" Then
                                        ctxtcdslshpannumber.Focus()
                                    Else
                                        ctxtcdslthpannumber.Focus()
                                    End If
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' Non-CDCS teams and PANs that are not 10 characters long go straight
                            ' to the main form's verification.
                            frmMainHome.VerifyPAN(strpanvar)

                        End If
                    Else
                        frmMainHome.VerifyPAN(strpanvar)

                    End If
                Else
                    frmMainHome.VerifyPAN(strpanvar)

                End If
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Every keystroke in these editors is checked against a rule looked up by the parent control's
    ''' name plus "_CDSL", within the "CDSLDETAILS" set. For example, a parent named X gives the
    ''' rule key "X_CDSL".
    ''' </summary>
    Private Sub ctxtcdsl_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtcdslshstate.KeyPress, ctxtcdslshfirstname.KeyPress, ctxtcdslshfatherhusband.KeyPress, ctxtcdslshlastname.KeyPress, ctxtcdslshmiddlename.KeyPress, ctxtcdslshitcircleward.KeyPress, ctxtcdslshpannumber.KeyPress, ctxtcdslshaddress2.KeyPress, ctxtcdslshaddress1.KeyPress, ctxtcdslshcity.KeyPress, ctxtcdslshaddress3.KeyPress, ctxtcdslthmiddlename.KeyPress, ctxtcdslthfirstname.KeyPress, ctxtcdslthaddress1.KeyPress, ctxtcdslthitcircleward.KeyPress, ctxtcdslthfatherhusband.KeyPress, ctxtcdslthlastname.KeyPress, ctxtcdslthstate.KeyPress, ctxtcdslthcity.KeyPress, ctxtcdslthaddress3.KeyPress, ctxtcdslthaddress2.KeyPress, ctxtcdslshpincode.KeyPress, ctxtcdslguardianaddress2.KeyPress, ctxtcdslguardianaddress1.KeyPress, ctxtcdslguardianname.KeyPress, ctxtcdslguardianemail.KeyPress, ctxtcdslguardianfax.KeyPress, ctxtcdslguardianstate.KeyPress, ctxtcdslguardiancity.KeyPress, ctxtcdslguardianaddress3.KeyPress, ctxtcdslguardianpincode.KeyPress, ctxtcdslguardiantelephone.KeyPress, ctxtcdslnmguardianpan.KeyPress, ctxtcdslnomineeaddress2.KeyPress, ctxtcdslnomineefirstname.KeyPress, ctxtcdslnomineelastname.KeyPress, ctxtcdslnomineemiddlename.KeyPress, ctxtcdslnomineeaddress3.KeyPress, ctxtcdslnomineeaddress1.KeyPress, ctxtcdslnomineecity.KeyPress, ctxtcdslnomineepan.KeyPress, ctxtcdslnomineeuid.KeyPress, ctxtcdslnmguardianaddress1.KeyPress, ctxtcdslnmguardianlastname.KeyPress, ctxtcdslnmguardianmiddlename.KeyPress, ctxtcdslnmguardianfirstname.KeyPress, ctxtcdslnmguardiancity.KeyPress, ctxtcdslnmguardianaddress3.KeyPress, ctxtcdslnmguardianaddress2.KeyPress, ctxtcdslnomineepin.KeyPress, ctxtcdslnmguardianpin.KeyPress, ctxtcdslnriindianphone.KeyPress, ctxtcdslnriindianaddr2.KeyPress, ctxtcdslnriindianaddr3.KeyPress, ctxtcdslmobile1.KeyPress, ctxtcdslmobile2.KeyPress, ctxtcdslmobile3.KeyPress, ctxtcdslforeignphone.KeyPress, ctxtcdslpermanentaddr1.KeyPress, ctxtcdslpermanentaddr3.KeyPress, ctxtcdslpermanentaddr2.KeyPress, ctxtcdslpermanentcity.KeyPress, ctxtcdslpermanentstate.KeyPress, ctxtcdslforeignaddress1.KeyPress, ctxtcdslforeignaddress2.KeyPress, ctxtcdslforeignaddress3.KeyPress, ctxtcdslforeigncity.KeyPress, ctxtcdslforeigncountry.KeyPress, ctxtcdslpermanentpin.KeyPress, ctxtcdslforeignfax.KeyPress, ctxtcdslforeignzip.KeyPress, ntxtcdslclearingmembercorpid.KeyPress, ntxtcdslclearingmemberid.KeyPress, ctxtcdslnriindianaddr1.KeyPress, ctxtcdslnriindianfax.KeyPress, ctxtcdslnriindianpin.KeyPress, ctxtcdslnriindiancity.KeyPress, ntxtcdslproduct.KeyPress, ctxtcdslgroupcode.KeyPress, ctxtcdsluidnumber.KeyPress, ctxtcdslshUID.KeyPress, ctxtcdslthUID.KeyPress, ctxtcdslEmailforSMS.KeyPress, ctxtcdsl2ndnomuid.KeyPress, ctxtcdsl3rdnomuid.KeyPress, ctxtcdsl2ndnomguruid.KeyPress, ctxtcdslnomguruid.KeyPress, ctxtcdslguarUID.KeyPress, ctxtcdsl3rdnomguruid.KeyPress, ctxtpmsfname.KeyPress, ctxtpmsaddress1.KeyPress, ctxtpmslname.KeyPress, ctxtpmsmname.KeyPress, ctxtpmsdata5.KeyPress, ctxtpmsaddress2.KeyPress, ctxtpmsaddress3.KeyPress, ctxtpmscity.KeyPress, ctxtpmspin.KeyPress, ctxtpmsisd.KeyPress, ctxtpmsMobile.KeyPress, ctxtpmsFax.KeyPress, ctxtpmspan.KeyPress, ctxtPmsaadhar.KeyPress, ctxtpmsitcircle.KeyPress, ctxtpmsdata1.KeyPress, ctxtpmsdata3.KeyPress, ctxtpmsdata4.KeyPress, ctxtpmsdata2.KeyPress, ctxtpmsFatherhusbandname.KeyPress, ctxtcdslutiablimitincap.KeyPress, ctxtcdslablimitincap.KeyPress, ctxtcdslperlimitincap.KeyPress, ctxtcdslnomno.KeyPress, ctxtcdslBalablimitincap.KeyPress, ctxtCDSLKartaISDCode.KeyPress, ctxtCDSLKartaUID.KeyPress

        Try
            ' A new validator is created for each keystroke, so no state carries over between key
            ' presses.
            Dim objValidate As New clsValidate.CustomValidationRule()
            If Not objValidate.Validate(sender, e.KeyChar, sender.Parent.Name & "_CDSL", "CDSLDETAILS", False) Then
                ' A rejected key is replaced with the null character, so the editor receives
                ' ChrW(0) instead of the typed character.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ' A failure in the lookup is only logged, and the original character then goes through
            ' unchanged.
            LogError(ex, Nothing)
        End Try

    End Sub

End Class
