' Handles PAN verification and per-keystroke input filtering for this holder details control. The
' shared click handler works out which holder's button was clicked. It reads that holder's PAN,
' joined name and birth date. It then either sends the holder number straight to
' CCMClient1.VerifyPAN, or first asks z_CheckBOForExemption_PAN for a status that can lead to a
' Yes/No prompt. Both handlers rely on shared state in CLO.ClientLevelPanel and log exceptions
' through z_CreateLogFiles instead of rethrowing. Option Compare Text makes every = and <> string
' test here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CLO = TORVEDOR.GetSharedMethods
Imports CCMServiceLayer = TORVEDOR.CCMServiceLayer

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Serves both PAN verify buttons, and sender.Name decides which holder's fields are read.
    ''' Nothing happens while CCMClient1 has an empty page name.
    ''' </summary>
    Private Sub btnthpanverify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnthpanverify.Click, btnshpanverify.Click
        Dim pan, firstname, middlename, dob As String
        Dim tholdernum As String
        pan = ""
        firstname = ""
        middlename = ""
        dob = ""
        tholdernum = ""
        Try
            If (CLO.ClientLevelPanel.CCMClient1.z_page_name = "") Then
                Exit Sub
            Else
                ' An empty sender name leaves the PAN, name, birth date and holder number all
                ' empty.
                If (sender.Name = "") Then
                    tholdernum = ""
                ElseIf (sender.Name = btnshpanverify.Name) Then

                    tholdernum = constShareholder
                    ' The PAN comes from the box's AccessibleDescription, not its Text, and is
                    ' trimmed.
                    pan = ctxtcdslshpannumber.Properties.AccessibleDescription.Trim
                    ' First, middle and last names are joined with single spaces, so a blank
                    ' middle name leaves two spaces between first and last. The separate
                    ' middlename argument is always passed empty.
                    firstname = ctxtcdslshfirstname.Text & " " & ctxtcdslshmiddlename.Text & " " & ctxtcdslshlastname.Text
                    dob = ddpcdslshdob.Text.ToString.Trim
                    middlename = ""
                ElseIf (sender.Name = btnthpanverify.Name) Then
                    tholdernum = constThirdHolder
                    pan = ctxtcdslthpannumber.Properties.AccessibleDescription.Trim
                    firstname = ctxtcdslthfirstname.Text & " " & ctxtcdslthmiddlename.Text & " " & ctxtcdslthlastname.Text
                    dob = ddpcdslthdob.Text.ToString.Trim
                    middlename = ""
                End If
                ' Only the two known buttons reach the exemption logic. Any other sender goes
                ' straight to VerifyPAN with whatever holder number was set above.
                If (sender.Name = btnshpanverify.Name Or sender.Name = btnthpanverify.Name) Then
                    ' A PAN equal to either of these two literals skips the exemption check and is
                    ' sent straight to VerifyPAN.
                    If (pan.Trim() <> "ABCDE1234F" And pan.Trim <> "1234512345") Then
                        ' The exemption check runs only when the type flag is BO and the PAN is
                        ' exactly 10 characters. Otherwise the PAN is verified directly.
                        If (CLO.ClientLevelPanel.z_btypeFlg = "BO" And pan.Trim.Length = 10) Then
                            Dim status As String
                            ' The connection string argument is read late-bound from the clicked
                            ' button itself.
                            status = CLO.ClientLevelPanel.z_CheckBOForExemption_PAN(pan.Trim(), firstname, middlename, dob, CLO.ClientLevelPanel.CCMClient1, False, sender.z_connstr)
                            ' If either test fails, the handler ends without calling VerifyPAN or
                            ' prompting.
                            If (CLO.ClientLevelPanel.z_valpanmandflg = "Y" And CLO.ClientLevelPanel.z_panexemptcatcode = constBOgovid) Then
                                If (CLO.ClientLevelPanel.z_selectedbo.Trim() <> "") Then
                                    ' Spaces are stripped before splitting, so "X1, Y2 ,Z3"
                                    ' becomes X1, Y2 and Z3. Contains then does an exact,
                                    ' case-sensitive match that Option Compare Text does not
                                    ' affect.
                                    Dim bolist() As String = CLO.ClientLevelPanel.z_selectedbo.Replace(" ", "").Split(",")
                                    Dim result As Boolean = bolist.Contains(status)
                                    ' A status missing from the list ends the handler silently,
                                    ' with no prompt and no verification.
                                    If (result) Then
                                        ' Answering Yes verifies anyway. Answering No returns
                                        ' focus to the clicked holder's PAN box.
                                        If (DevExpress.XtraEditors.XtraMessageBox.Show("This HOLDER is PAN EXEMPTED. Do you wish to Verify the PAN?", "StarMF", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                                            CLO.ClientLevelPanel.CCMClient1.VerifyPAN(tholdernum)
                                            Exit Sub
                                        End If
                                        If (tholdernum = constShareholder) Then
                                            ctxtcdslshpannumber.Focus()
                                        Else
                                            ctxtcdslthpannumber.Focus()
                                        End If
                                        Exit Sub
                                    End If

                                Else
                                    ' With no selected codes set, every status under the matching
                                    ' flag and category gets the same prompt.
                                    If (DevExpress.XtraEditors.XtraMessageBox.Show("This HOLDER is PAN EXEMPTED. Do you wish to Verify the PAN?", "StarMF", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                                        CLO.ClientLevelPanel.CCMClient1.VerifyPAN(tholdernum)
                                        Exit Sub
                                    End If
                                    If (tholdernum = constShareholder) Then
                                        ctxtcdslshpannumber.Focus()
                                    Else
                                        ctxtcdslthpannumber.Focus()
                                    End If
                                    Exit Sub

                                End If
                            End If
                        Else
                            ' A non-BO type, or a PAN whose length is not 10, is verified without
                            ' an exemption check.
                            CLO.ClientLevelPanel.CCMClient1.VerifyPAN(tholdernum)
                        End If
                    Else
                        CLO.ClientLevelPanel.CCMClient1.VerifyPAN(tholdernum)
                    End If
                Else
                    CLO.ClientLevelPanel.CCMClient1.VerifyPAN(tholdernum)
                End If
            End If
        Catch ex As Exception
            ' Failures are logged and swallowed, leaving the form as it was.
            CLO.ClientLevelPanel.z_CreateLogFiles(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One filter serves every listed box. Each keystroke creates a new CustomValidationRule and is
    ''' judged against the box and its parent's name.
    ''' </summary>
    Private Sub txtCDSL_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtcdslshstate.KeyPress, ctxtcdslshfirstname.KeyPress, ctxtcdslshfatherhusband.KeyPress, ctxtcdslshlastname.KeyPress, ctxtcdslshmiddlename.KeyPress, ctxtcdslshitcircleward.KeyPress, ctxtcdslshpannumber.KeyPress, ctxtcdslshaddress2.KeyPress, ctxtcdslshaddress1.KeyPress, ctxtcdslshcity.KeyPress, ctxtcdslshaddress3.KeyPress, ctxtcdslthmiddlename.KeyPress, ctxtcdslthfirstname.KeyPress, ctxtcdslthaddress1.KeyPress, ctxtcdslthitcircleward.KeyPress, ctxtcdslthfatherhusband.KeyPress, ctxtcdslthlastname.KeyPress, ctxtcdslthstate.KeyPress, ctxtcdslthcity.KeyPress, ctxtcdslthaddress3.KeyPress, ctxtcdslthaddress2.KeyPress, ctxtcdslshpincode.KeyPress, ctxtcdslguardianaddress2.KeyPress, ctxtcdslguardianaddress1.KeyPress, ctxtcdslguardianname.KeyPress, ctxtcdslguardianemail.KeyPress, ctxtcdslguardianfax.KeyPress, ctxtcdslguardianstate.KeyPress, ctxtcdslguardiancity.KeyPress, ctxtcdslguardianaddress3.KeyPress, ctxtcdslguardianpincode.KeyPress, ctxtcdslguardiantelephone.KeyPress, ctxtcdslnmguardianpan.KeyPress, ctxtcdslnomineeaddress2.KeyPress, ctxtcdslnomineefirstname.KeyPress, ctxtcdslnomineelastname.KeyPress, ctxtcdslnomineemiddlename.KeyPress, ctxtcdslnomineeaddress3.KeyPress, ctxtcdslnomineeaddress1.KeyPress, ctxtcdslnomineecity.KeyPress, ctxtcdslnomineepan.KeyPress, ctxtcdslnomineeuid.KeyPress, ctxtcdslnmguardianaddress1.KeyPress, ctxtcdslnmguardianlastname.KeyPress, ctxtcdslnmguardianmiddlename.KeyPress, ctxtcdslnmguardianfirstname.KeyPress, ctxtcdslnmguardiancity.KeyPress, ctxtcdslnmguardianaddress3.KeyPress, ctxtcdslnmguardianaddress2.KeyPress, ctxtcdslnomineepin.KeyPress, ctxtcdslnmguardianpin.KeyPress, ctxtcdslnriindianphone.KeyPress, ctxtcdslnriindianaddr2.KeyPress, ctxtcdslnriindianaddr3.KeyPress, ctxtcdslmobile1.KeyPress, ctxtcdslmobile2.KeyPress, ctxtcdslmobile3.KeyPress, ctxtcdslforeignphone.KeyPress, ctxtcdslpermanentaddr1.KeyPress, ctxtcdslpermanentaddr3.KeyPress, ctxtcdslpermanentaddr2.KeyPress, ctxtcdslpermanentcity.KeyPress, ctxtcdslpermanentstate.KeyPress, ctxtcdslforeignaddress1.KeyPress, ctxtcdslforeignaddress2.KeyPress, ctxtcdslforeignaddress3.KeyPress, ctxtcdslforeigncity.KeyPress, ctxtcdslforeigncountry.KeyPress, ctxtcdslpermanentpin.KeyPress, ctxtcdslforeignfax.KeyPress, ctxtcdslforeignzip.KeyPress, ntxtcdslclearingmembercorpid.KeyPress, ntxtcdslclearingmemberid.KeyPress, ctxtcdslnriindianaddr1.KeyPress, ctxtcdslnriindianfax.KeyPress, ctxtcdslnriindianpin.KeyPress, ctxtcdslnriindiancity.KeyPress, ntxtcdslproduct.KeyPress, ctxtcdslgroupcode.KeyPress, ctxtcdsluidnumber.KeyPress, ctxtcdslshUID.KeyPress, ctxtcdslthUID.KeyPress, ctxtcdslEmailforSMS.KeyPress, ctxtcdsl2ndnomuid.KeyPress, ctxtcdsl3rdnomuid.KeyPress, ctxtcdsl2ndnomguruid.KeyPress, ctxtcdslnomguruid.KeyPress, ctxtcdslguarUID.KeyPress, ctxtcdsl3rdnomguruid.KeyPress, ctxtpmsfname.KeyPress, ctxtpmsaddress1.KeyPress, ctxtpmslname.KeyPress, ctxtpmsmname.KeyPress, ctxtpmsdata5.KeyPress, ctxtpmsaddress2.KeyPress, ctxtpmsaddress3.KeyPress, ctxtpmscity.KeyPress, ctxtpmspin.KeyPress, ctxtpmsisd.KeyPress, ctxtpmsMobile.KeyPress, ctxtpmsFax.KeyPress, ctxtpmspan.KeyPress, ctxtPmsaadhar.KeyPress, ctxtpmsitcircle.KeyPress, ctxtpmsdata1.KeyPress, ctxtpmsdata3.KeyPress, ctxtpmsdata4.KeyPress, ctxtpmsdata2.KeyPress, ctxtpmsFatherhusbandname.KeyPress
        Try
            Dim Cls As New clsValidate.CustomValidationRule
            ' Joining the parent's Name with "" yields a string even when Name is Nothing. The
            ' last two arguments are the same for every box.
            Dim blnValidated As Boolean = Cls.Validate(sender, e.KeyChar, sender.Parent.Name & "", "", False)
            If blnValidated = False Then
                ' A rejected key is replaced with the null character, the usual way to stop it
                ' being entered.
                e.KeyChar = Chr(0I)
            End If
        Catch ex As Exception
            ' When validation throws, the key is left unchanged, so the character is still typed.
            CLO.ClientLevelPanel.z_CreateLogFiles(ex, Nothing)
        End Try

    End Sub

End Class
