' Handles two jobs for the NSDL details control: PAN verification for the second-holder and
' third-holder field sets, and key-by-key filtering for a long list of text editors. A verify
' click reads the PAN, name and date of birth from the controls that belong to the clicked button.
' It then either runs CheckValidPan and an Aadhaar-status check locally, or hands off to
' ucCDSLDetails.VerifyPAN. Keystrokes are checked by clsValidate.CustomValidationRule against each
' editor's own InvalidCharList. Option Compare Text makes the "=" and "<>" string comparisons here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMSystem.clsOthFunReusableFunctions
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker.Forms
Imports LdSchil.OurClass

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Both verify buttons share this handler, and sender.Name decides which field set is read.
    ''' lcPan becomes "S" or "T" for that set and is passed on to VerifyPAN.
    ''' </summary>
    Private Sub Btnnsdlthpanverify_Click(sender As Object, e As EventArgs) Handles Btnnsdlthpanverify.Click, Btnnsdlshpanverify.Click


        Dim lcPan As String = ""
        Dim lcPANAccDesc As String = ""
        Dim lcName As String = ""
        Dim lcDob As String = ""
        Dim lcAadhar As String = ""

        Try
            ' When ucCDSLDetails.lc_PANNO is empty, the click does nothing and no control is read.
            If ucCDSLDetails.lc_PANNO = "" Then Exit Sub
            If sender.Name = Btnnsdlshpanverify.Name Then
                lcPan = "S"
                ' The PAN value comes from the editor's AccessibleDescription, not from its Text.
                lcPANAccDesc = ctxtnsdlshpan.Properties.AccessibleDescription.Trim
                lcName = ctxtnsdlshname.Text.ToString.Trim
                lcDob = ddpnsdlshdob.Text.ToString.Trim
                ' No Aadhaar is read for either set, so CheckValidPan always gets an empty Aadhaar
                ' value.
                lcAadhar = ""
            ElseIf sender.Name = Btnnsdlthpanverify.Name Then
                lcPan = "T"
                lcPANAccDesc = ctxtnsdlthpan.Properties.AccessibleDescription.Trim
                lcName = ctxtnsdlthname.Text.ToString.Trim
                lcDob = ddpnsdlthdob.Text.ToString.Trim
                lcAadhar = ""
            End If
            If sender.Name = Btnnsdlshpanverify.Name Or sender.Name = Btnnsdlthpanverify.Name _
            Then
                ' A stored value of "S" or "N" (in any case) skips the local check and goes to
                ' VerifyPAN.
                If lcPANAccDesc.Trim <> "S" And lcPANAccDesc.Trim <> "N" Then
                    ' The local check runs only when lc_panverifytype is empty and the value is
                    ' exactly 10 characters long. For example, a 9-character value falls through
                    ' to VerifyPAN.
                    If lc_panverifytype = "" And lcPANAccDesc.Trim.Length = 10 Then
                        ' The returned status string is compared below against the
                        ' nsdlvalidaadhaar list.
                        Dim strPanStatus = CheckValidPan(lcPANAccDesc.Trim, lcName, lcAadhar, lcDob, ucCDSLDetails, False,
                                                         sender.Name)

                        ' The status list is consulted only for this one dpid and client id pair.
                        ' Every other pair marks the field directly without checking the status.
                        If lc_dpid = "IN303484" And lc_clientid = "00203010" Then
                            If nsdlvalidaadhaar.Trim <> "" Then
                                ' Every "ADHR" substring is removed, then the rest is split on
                                ' commas. For example, "ADHRA,ADHRB" gives {"A", "B"}.
                                Dim aad As String() = _
                                    nsdlvalidaadhaar.Replace("ADHR", "").Split(",")
                                ' Contains needs an exact whole-element match, and a status found
                                ' in the list counts as a failed Aadhaar.
                                Dim status As Boolean = aad.Contains(strPanStatus)
                                If status = True Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Aadhaar. Please Verify the Aadhaar.", "Validation")
                                    ' Focus returns to the PAN editor of the field set whose
                                    ' button was clicked.
                                    If lcPan = "S" Then
                                        ctxtnsdlshpan.Focus()
                                    Else
                                        ctxtnsdlthpan.Focus()
                                    End If
                                    Exit Sub
                                Else
                                    ' A passed check writes 1 into ntxtcdsluserdifineddata5 on the
                                    ' CDSL details control. The integer is converted implicitly to
                                    ' the text "1".
                                    ucCDSLDetails.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                                End If
                            Else
                                ' An empty status list is treated like a match: the message shows
                                ' and the handler exits without setting the field.
                                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Aadhaar. Please Verify the Aadhaar.", "Validation")
                                If lcPan = "S" Then
                                    ctxtnsdlshpan.Focus()
                                Else
                                    ctxtnsdlthpan.Focus()
                                End If
                                Exit Sub
                            End If
                        Else
                            ucCDSLDetails.loUsrCDSLDetails.ntxtcdsluserdifineddata5.Text = 1
                        End If
                    Else
                        ucCDSLDetails.VerifyPAN(lcPan)
                    End If

                Else
                    ucCDSLDetails.VerifyPAN(lcPan)
                End If
            Else
                ucCDSLDetails.VerifyPAN(lcPan)
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so a failed verification ends without any
            ' message to the user.
            LogException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A single KeyPress handler is shared by every listed editor. Adding an editor means appending
    ''' it to this Handles list.
    ''' </summary>
    Private Sub Validatefield(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
      Handles ctxtnsdlemail.KeyPress, ctxtnsdlpin.KeyPress, _
      ctxtnsdlshortname.KeyPress, ctxtnsdlfatherhusbandname.KeyPress, ctxtnsdlmobile.KeyPress, _
      ctxtnsdladdress2.KeyPress, ctxtnsdladdress3.KeyPress, ctxtnsdladdress1.KeyPress, ctxtnsdlcity.KeyPress, _
      ctxtnsdltelephone.KeyPress, ctxtnsdlbankacnumber.KeyPress, ctxtnsdlbankname.KeyPress, ctxtnsdlfax.KeyPress, _
      ctxtnsdlbankaddress3.KeyPress, ctxtnsdlbankaddress1.KeyPress, ctxtnsdlbankaddress2.KeyPress, ntxtnsdlnoofsigns.KeyPress, _
      ctxtnsdlbankcity.KeyPress, ctxtnsdlbankpin.KeyPress, ctxtnsdlthcity.KeyPress, ctxtnsdlshcity.KeyPress, ctxtnsdlshname.KeyPress, _
      ctxtnsdlshpan.KeyPress, ctxtnsdlshmobile.KeyPress, ctxtnsdlshemail.KeyPress, ctxtnsdlshfatherhusband.KeyPress, _
      ctxtnsdlshnoofauthsign.KeyPress, ctxtnsdlshaddr1.KeyPress, ctxtnsdlshaddr2.KeyPress, ctxtnsdlshaddr3.KeyPress, ctxtnsdlthname.KeyPress, _
     ctxtnsdlthpan.KeyPress, ctxtnsdlthmobile.KeyPress, ctxtnsdlthemail.KeyPress, ctxtnsdlthfatherhusband.KeyPress, ctxtnsdlthnoofauthsign.KeyPress, _
     ctxtnsdlthaddr1.KeyPress, ctxtnsdlthaddr2.KeyPress, ctxtnsdlthaddr3.KeyPress, ctxtnsdlshpin.KeyPress, ctxtnsdlthpin.KeyPress, ctxtnsdlforeigncity.KeyPress, _
ctxtnsdlnomineecity.KeyPress, ctxtnsdlnomineename.KeyPress, ctxtnsdlnomineeaddress1.KeyPress, ctxtnsdlnomineeaddress2.KeyPress, ctxtnsdlnomineeaddress3.KeyPress, _
ctxtnsdlforeignaddress1.KeyPress, ctxtnsdlforeignaddress2.KeyPress, ctxtnsdlforeignaddress3.KeyPress, ctxtnsdlforeignpin.KeyPress, ctxtnsdlforeignfax.KeyPress, _
ctxtnsdlforeignphone.KeyPress, ctxtnsdlnomineepin.KeyPress, ctxtnsdlnmguardianname.KeyPress, ctxtnsdlnmguardianaddress1.KeyPress, ctxtnsdlnmguardianaddress2.KeyPress, _
ctxtnsdlnmguardianaddress3.KeyPress, ctxtnsdlnmguardianpin.KeyPress, ctxtnsdlbankmicr.KeyPress, ctxtnsdl2ndaltemailid.KeyPress, ctxtnsdl3rdaltemailid.KeyPress, _
ctxtnsdl2ndnomname.KeyPress, ctxtnsdl3rdnomname.KeyPress, ctxtnsdl1stnomshareper.KeyPress, ctxtnsdl2ndnomshareper.KeyPress, _
ctxtnsdl3rdnomshareper.KeyPress, ctxtnsdl1stnomaadhaarid.KeyPress, ctxtnsdl1stnompan.KeyPress, ctxtnsdl2ndnomaadhaarid.KeyPress, _
ctxtnsdl2ndnompan.KeyPress, ctxtnsdl3rdnomaadhaarid.KeyPress, ctxtnsdl3rdnompan.KeyPress, ctxtnsdl2ndnomaddress1.KeyPress, _
ctxtnsdl2ndnomaddress2.KeyPress, ctxtnsdl2ndnomaddress3.KeyPress, ctxtnsdl2ndnomaddress4.KeyPress, ctxtnsdl2ndnompincode.KeyPress, _
ctxtnsdl3rdnomaddress1.KeyPress, ctxtnsdl3rdnomaddress2.KeyPress, ctxtnsdl3rdnomaddress3.KeyPress, ctxtnsdl3rdnomaddress4.KeyPress, _
ctxtnsdl3rdnompincode.KeyPress, ctxtnsdl1stnomnmobileno.KeyPress, ctxtnsdl1stnomntelno.KeyPress, ctxtnsdl1stnomnemailid.KeyPress, _
ctxtnsdl2ndnomnmobileno.KeyPress, ctxtnsdl2ndnomntelno.KeyPress, ctxtnsdl2ndnomnemailid.KeyPress, ctxtnsdl3rdnomnmobileno.KeyPress, _
ctxtnsdl3rdnomntelno.KeyPress, ctxtnsdl3rdnomnemailid.KeyPress, ctxtnsdl2ndnomguarname.KeyPress, ctxtnsdl3rdnomguarname.KeyPress, _
ctxtnsdl2ndguaraddress1.KeyPress, ctxtnsdl2ndguaraddress2.KeyPress, ctxtnsdl2ndguaraddress3.KeyPress, ctxtnsdl2ndguaraddress4.KeyPress, _
ctxtnsdl2ndguarpincode.KeyPress, ctxtnsdl3rdguaraddress1.KeyPress, ctxtnsdl3rdguaraddress2.KeyPress, ctxtnsdl3rdguaraddress3.KeyPress, _
ctxtnsdl3rdguaraddress4.KeyPress, ctxtnsdl3rdguarpincode.KeyPress, ctxtnsdl1stguarmobileno.KeyPress, ctxtnsdl1stguartelno.KeyPress, _
ctxtnsdl1stguaremailid.KeyPress, ctxtnsdl2ndguarmobileno.KeyPress, ctxtnsdl2ndguartelno.KeyPress, ctxtnsdl2ndguaremailid.KeyPress, _
ctxtnsdl3rdguarmobileno.KeyPress, ctxtnsdl3rdguartelno.KeyPress, ctxtnsdl3rdguaremailid.KeyPress, ctxtnsdlperlimforincap.KeyPress, _
ctxtnsdlablimforincap.KeyPress, ctxtnsdlnomno.KeyPress, ctxtnsdlutiablimforincap.KeyPress, ctxtnsdlBalablimforincap.KeyPress
        Try
            ' A new rule object is created for each keystroke, so no state carries over between
            ' key presses.
            Dim loValidate As New clsValidate.CustomValidationRule
            Dim lbReturn As Boolean
            ' sender.Properties is resolved late-bound at run time. Appending "" turns a Nothing
            ' InvalidCharList into an empty string.
            lbReturn = loValidate.Validate(sender, e.KeyChar, sender.Properties.InvalidCharList & "", "", False)
            If lbReturn = False Then
                ' Converting the empty string to Char gives the null character, so the rejected
                ' key is not inserted.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            ' When validation throws, the exception is only logged and the key passes through
            ' unchanged.
            LogException(ex, Nothing)
        End Try
    End Sub


End Class
