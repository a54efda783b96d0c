' Handles input events for a depository-details entry control: it validates and masks email
' fields, verifies shareholder or third-party PAN details, and filters keystrokes through a rule
' set. Email editors keep their real value in Properties.AccessibleDescription and show a masked
' copy in Text, and the PAN handler reads that stored value. The Validating and Click handlers do
' nothing while ParentFormObj.Modeoftransaction is empty. Errors are passed to fnShowErrorMsg.
' Option Compare Text makes every string comparison here case-insensitive, including the
' sender.Name checks and the PAN placeholder checks.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraSpellChecker
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports Renci.SshNet
Imports System.Net.Http
Imports System.Net.NetworkInformation
Imports System.Security
Imports System.Text.Json
Imports DevExpress.Xpo.DB
Imports CCMService.Common
Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves nine email editors. A valid address is copied into AccessibleDescription
    ''' and the visible text is replaced by its masked form, so later code must read
    ''' AccessibleDescription rather than Text to get the address.
    ''' </summary>
    Private Sub ctxtnsdlemail_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlemail.Validating, ctxtnsdl2ndaltemailid.Validating, ctxtnsdl3rdaltemailid.Validating,
            ctxtnsdl1stnomnemailid.Validating, ctxtnsdl2ndnomnemailid.Validating, ctxtnsdl3rdnomnemailid.Validating,
            ctxtnsdl1stguaremailid.Validating, ctxtnsdl2ndguaremailid.Validating, ctxtnsdl3rdguaremailid.Validating
        Try

            If ParentFormObj.Modeoftransaction = "" Then
                Exit Sub
            End If
            ' For these three garrParameters(16) values, email validation is skipped entirely
            ' while the general correspondence email on the parent form is blank.
            If garrParameters(16) = "1384185" Or garrParameters(16) = "985802" Or garrParameters(16) = "1388169" Then
                If ParentFormObj.loUsrGenInfo.ctxtGencorreemail.Text.Trim = "" Then Exit Sub
            End If


            ' Clearing the stored value here means an emptied editor never keeps a previously
            ' entered address behind the scenes.
            If sender.text.Trim = "" Then
                sender.Properties.AccessibleDescription = ""
                Exit Sub
            Else
                ' Text that contains "*" is treated as already masked and left alone; otherwise
                ' re-validating would overwrite the stored address with the masked string.
                If sender.text.IndexOf("*") < 0 Then
                    If sender.Text <> "" Then
                        Dim objcomm As New LDcommonFunctions
                        ' When the check fails, focus returns to the editor and the text stays
                        ' unmasked. The stored value is not updated, so it keeps whatever it held
                        ' before.
                        If Not objcomm.LD_EmailCheck(sender.text, True) Then
                            sender.focus()
                            objcomm = Nothing
                            Exit Sub
                        End If

                    End If
                    ' Order matters: the unmasked text is stored first and then masked from that
                    ' stored copy. Swapping the two lines would store the masked text as the real
                    ' address.
                    sender.Properties.AccessibleDescription = sender.text
                    sender.text = fnMaskData("EMAIL", sender.Properties.AccessibleDescription)
                End If
            End If
        Catch ex As Exception
            fnShowErrorMsg(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Handles both verify buttons, picking the shareholder or third-party inputs by sender name.
    ''' The PAN comes from AccessibleDescription, not the visible text. strErrorMessage serves as a
    ''' label for VerifyPAN and decides which PAN editor gets focus.
    ''' </summary>
    Private Sub Btnnsdlshpanverify_Click(sender As Object, e As EventArgs) Handles Btnnsdlshpanverify.Click, Btnnsdlthpanverify.Click
        Dim strErrorMessage As String = ""
        Dim strpan As String = ""
        Dim strname As String = ""
        Dim strdob As String = ""
        Dim strfname As String = ""

        Try

            If ParentFormObj.Modeoftransaction = "" Then
                Exit Sub
            End If
            If sender.Name = "Btnnsdlshpanverify" Then

                strErrorMessage = "SHAREHOLDER"
                strpan = ctxtnsdlshpan.Properties.AccessibleDescription.Trim
                strname = ctxtnsdlshname.Text
                strdob = ddpnsdlshdob.Text.ToString.Trim
                strfname = ""

            ElseIf sender.Name = "Btnnsdlthpanverify" Then
                strErrorMessage = "THIRD PARTY"
                strpan = ctxtnsdlthpan.Properties.AccessibleDescription.Trim
                strname = ctxtnsdlthname.Text
                strdob = ddpnsdlthdob.Text.ToString.Trim
                strfname = ""
            End If
            If sender.Name = "Btnnsdlshpanverify" Or sender.Name = "Btnnsdlthpanverify" Then
                ' The placeholder values PANAPPLIED and PANEXMPT skip the API path and fall
                ' through to ParentFormObj.VerifyPAN.
                If strpan.Trim <> "PANAPPLIED" And strpan.Trim <> "PANEXMPT" Then
                    ' The API route runs only for branch "35" and a 10-character PAN. For example,
                    ' a 9-character PAN, or any PAN on another branch, goes straight to VerifyPAN.
                    If strClient_Branch_ID = "35" And strpan.Trim.Length = 10 Then
                        Dim ResultId As String = fnVerifyPanAPI(strpan.Trim, strname, strfname, strdob, ParentFormObj, False, sender.Name)

                        ' Status "103" with no error message means the PAN lookup returned a
                        ' result id that still has to be judged. Any other outcome marks the CDSL
                        ' flag as 1.
                        If strPANAPIStatusCode = "103" And strPANAPIErrorMessage = "" Then
                            If strPANStatusIgnoreList.Trim <> "" Then
                                Dim strArr() As String
                                Dim blnIsAvailable As Boolean = False

                                ' The ignore list is a comma-separated string whose single quotes
                                ' are stripped, so "'A','B'" becomes the entries A and B, matched
                                ' exactly against ResultId.
                                strArr = strPANStatusIgnoreList.Replace("'", "").Split(",")
                                blnIsAvailable = strArr.Contains(ResultId)
                                ' A result id on the list is treated as invalid PAN details: the
                                ' prompt is shown, focus goes back to the matching PAN editor, and
                                ' the handler returns without setting the flag.
                                If blnIsAvailable Then
                                    Dim rslb = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter valid PAN Details. Do you want to continue?", "Confirmation")
                                    If strErrorMessage = "SHAREHOLDER" Then
                                        ctxtnsdlshpan.Focus()
                                    Else
                                        ctxtnsdlthpan.Focus()
                                    End If

                                    Exit Sub
                                Else
                                    ' The flag is written to a field on the CDSL details control,
                                    ' not this one. The integer 1 becomes the text "1" through
                                    ' implicit conversion.
                                    CType(ParentFormObj.loUsrCDSLDetails.ntxtcdsluserdifineddata5, DevExpress.XtraEditors.TextEdit).Text = 1
                                End If
                            Else
                                ' With no ignore list configured, every status-103 result is
                                ' treated as invalid.
                                Dim rslb = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter valid PAN Details. Do you want to continue?", "Confirmation")
                                If strErrorMessage = "SHAREHOLDER" Then
                                    ctxtnsdlshpan.Focus()
                                Else
                                    ctxtnsdlthpan.Focus()
                                End If

                                Exit Sub

                            End If
                        Else
                            CType(ParentFormObj.loUsrCDSLDetails.ntxtcdsluserdifineddata5, DevExpress.XtraEditors.TextEdit).Text = 1
                        End If

                        ' Once the API route has run, the handler returns here, so VerifyPAN is
                        ' reached only when that route was not taken.
                        Exit Sub
                    End If
                End If
            End If


            ParentFormObj.VerifyPAN(strErrorMessage)

        Catch ex As Exception
            fnShowErrorMsg(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' One keystroke filter serves all of these editors. Each editor's Properties.Tag selects the
    ''' rule applied, and appending "" turns a missing Tag into an empty string.
    ''' </summary>
    Private Sub ctxtnsdlemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtnsdlemail.KeyPress, ctxtnsdlpin.KeyPress, ctxtnsdlshortname.KeyPress, ctxtnsdlfatherhusbandname.KeyPress, ctxtnsdlmobile.KeyPress, ctxtnsdladdress2.KeyPress,
        ctxtnsdladdress3.KeyPress, ctxtnsdladdress1.KeyPress, ctxtnsdlcity.KeyPress, ctxtnsdltelephone.KeyPress, ctxtnsdlbankacnumber.KeyPress,
        ctxtnsdlbankname.KeyPress, ctxtnsdlfax.KeyPress, ctxtnsdlbankaddress3.KeyPress, ctxtnsdlbankaddress1.KeyPress,
        ctxtnsdlbankaddress2.KeyPress, ntxtnsdlnoofsigns.KeyPress, ctxtnsdlbankcity.KeyPress,
        ctxtnsdlbankpin.KeyPress, ctxtnsdlthcity.KeyPress, ctxtnsdlshcity.KeyPress, ctxtnsdlshname.KeyPress, ctxtnsdlshpan.KeyPress, ctxtnsdlshmobile.KeyPress, ctxtnsdlshemail.KeyPress, ctxtnsdlshfatherhusband.KeyPress, ctxtnsdlshnoofauthsign.KeyPress, ctxtnsdlshaddr1.KeyPress, ctxtnsdlshaddr2.KeyPress, ctxtnsdlshaddr3.KeyPress, ctxtnsdlthname.KeyPress, ctxtnsdlthpan.KeyPress, ctxtnsdlthmobile.KeyPress, ctxtnsdlthemail.KeyPress, ctxtnsdlthfatherhusband.KeyPress, ctxtnsdlthnoofauthsign.KeyPress, ctxtnsdlthaddr1.KeyPress, ctxtnsdlthaddr2.KeyPress, ctxtnsdlthaddr3.KeyPress,
        ctxtnsdlshpin.KeyPress, ctxtnsdlthpin.KeyPress, ctxtnsdlforeigncity.KeyPress, ctxtnsdlnomineecity.KeyPress, ctxtnsdlnomineename.KeyPress, ctxtnsdlnomineeaddress1.KeyPress, ctxtnsdlnomineeaddress2.KeyPress,
        ctxtnsdlnomineeaddress3.KeyPress, ctxtnsdlforeignaddress1.KeyPress, ctxtnsdlforeignaddress2.KeyPress, ctxtnsdlforeignaddress3.KeyPress, ctxtnsdlforeignpin.KeyPress, ctxtnsdlforeignfax.KeyPress, ctxtnsdlforeignphone.KeyPress, ctxtnsdlnomineepin.KeyPress, ctxtnsdlnmguardianname.KeyPress, ctxtnsdlnmguardianaddress1.KeyPress, ctxtnsdlnmguardianaddress2.KeyPress, ctxtnsdlnmguardianaddress3.KeyPress, ctxtnsdlnmguardianpin.KeyPress, ctxtnsdlbankmicr.KeyPress, ctxtnsdl2ndaltemailid.KeyPress, ctxtnsdl3rdaltemailid.KeyPress,
        ctxtnsdl2ndnomname.KeyPress, ctxtnsdl3rdnomname.KeyPress, ctxtnsdl1stnomshareper.KeyPress, ctxtnsdl2ndnomshareper.KeyPress, ctxtnsdl3rdnomshareper.KeyPress, ctxtnsdl1stnomaadhaarid.KeyPress, ctxtnsdl1stnompan.KeyPress, ctxtnsdl2ndnomaadhaarid.KeyPress, ctxtnsdl2ndnompan.KeyPress, ctxtnsdl3rdnomaadhaarid.KeyPress, ctxtnsdl3rdnompan.KeyPress, ctxtnsdl2ndnomaddress1.KeyPress, ctxtnsdl2ndnomaddress2.KeyPress, ctxtnsdl2ndnomaddress3.KeyPress, ctxtnsdl2ndnomaddress4.KeyPress, ctxtnsdl2ndnompincode.KeyPress, ctxtnsdl3rdnomaddress1.KeyPress, ctxtnsdl3rdnomaddress2.KeyPress, ctxtnsdl3rdnomaddress3.KeyPress, ctxtnsdl3rdnomaddress4.KeyPress, ctxtnsdl3rdnompincode.KeyPress, ctxtnsdl1stnomnmobileno.KeyPress, ctxtnsdl1stnomntelno.KeyPress, ctxtnsdl1stnomnemailid.KeyPress, ctxtnsdl2ndnomnmobileno.KeyPress, ctxtnsdl2ndnomntelno.KeyPress, ctxtnsdl2ndnomnemailid.KeyPress, ctxtnsdl3rdnomnmobileno.KeyPress, ctxtnsdl3rdnomntelno.KeyPress, ctxtnsdl3rdnomnemailid.KeyPress, ctxtnsdl2ndnomguarname.KeyPress, ctxtnsdl3rdnomguarname.KeyPress, ctxtnsdl2ndguaraddress1.KeyPress, ctxtnsdl2ndguaraddress2.KeyPress, ctxtnsdl2ndguaraddress3.KeyPress, ctxtnsdl2ndguaraddress4.KeyPress, ctxtnsdl2ndguarpincode.KeyPress, ctxtnsdl3rdguaraddress1.KeyPress, ctxtnsdl3rdguaraddress2.KeyPress, ctxtnsdl3rdguaraddress3.KeyPress, ctxtnsdl3rdguaraddress4.KeyPress, ctxtnsdl3rdguarpincode.KeyPress, ctxtnsdl1stguarmobileno.KeyPress, ctxtnsdl1stguartelno.KeyPress, ctxtnsdl1stguaremailid.KeyPress, ctxtnsdl2ndguarmobileno.KeyPress, ctxtnsdl2ndguartelno.KeyPress, ctxtnsdl2ndguaremailid.KeyPress, ctxtnsdl3rdguarmobileno.KeyPress, ctxtnsdl3rdguartelno.KeyPress, ctxtnsdl3rdguaremailid.KeyPress
        Try
            Dim loVal As New clsValidate.CustomValidationRule
            Dim isValid As Boolean = loVal.Validate(sender, e.KeyChar, sender.Properties.Tag & "", "", False)
            If Not isValid Then
                ' Assigning an empty string to the Char property yields the null character, so the
                ' rejected key is not inserted into the editor.
                e.KeyChar = ""

            End If

        Catch ex As Exception
            fnShowErrorMsg(ex, Nothing)
        End Try

    End Sub
End Class
