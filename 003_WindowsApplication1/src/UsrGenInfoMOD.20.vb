' Checks the value typed into ctxtGenpan when it is validated, then copies it into FATCA fields on
' the shared CDSLFormvb form. The handler reads state from CDSLFormvb (depository, account type,
' client category and the detail and FATCA controls) and calls the late-bound sender members
' LatestCdsl and LatestTrasnCode. It runs its checks in a fixed order: length, LD_PANCheck,
' whether a required holder name is present for the code, three pattern checks, the
' fourth-character class, an already-on-record check and a lookup for code IN. A failing check
' shows an XtraMessageBox, moves focus and exits, and only some checks also set e.Cancel. Option
' Compare Text makes every string = and <> comparison here case-insensitive.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports System.ComponentModel
Imports clientlevel
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfoMOD
    Inherits XtraUserControl

    ''' <summary>
    ''' Because sender is declared As Object, members such as LatestCdsl, LatestTrasnCode and Text
    ''' are bound at run time; a sender without them throws, and the Catch at the end passes that
    ''' exception to ErrorHandler.
    ''' </summary>
    Friend Sub ctxtGenpan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpan.Validating
        ' One rule instance serves all three pattern checks further down, and ValidateResult is
        ' overwritten by each of them in turn.
        Dim rule As New clsValidate.CustomValidationRule
        Dim ValidateResult As Boolean = False
        Dim strLikePattern As String = "XXXXX9999X"
        ' Used only for the middle four characters; the first five characters and the last one are
        ' both checked against strLikePattern.
        Dim strLikePatternFather As String = "[a-zA-Z\s]*"

        Try
            ' With no depository selected the handler returns before any check, so e.Cancel keeps
            ' its incoming value and focus is free to leave.
            If CDSLFormvb.lcDepository = "" Then Exit Sub

            ' For a blank LatestCdsl or the codes BH or 1C, an empty transaction code ends
            ' validation early; other codes go on to the length check even when no transaction
            ' code is set.
            If sender.LatestCdsl = "" _
            Or sender.LatestCdsl = "" _
            Or sender.LatestCdsl = "BH" _
            Or sender.LatestCdsl = "" _
            Or sender.LatestCdsl = "1C" _
            Or sender.LatestCdsl = "" Then
                If sender.LatestTrasnCode.Text = "" Then
                    Exit Sub
                End If
            End If

            ' The length is taken from LatestTrasnCode.Text, not from ctxtGenpan. A 9-character
            ' value such as "ABCDE1234" fails here. e.Cancel is not set, so only focus is sent
            ' back to the sender.
            If sender.LatestTrasnCode.Text.ToString.Length <> 10 Then
                Dim diares1 As DialogResult
                diares1 = XtraMessageBox.Show(" Confirm Client Master. Value entered is not proper PAN in the order prescribed", "Confirmation")
                sender.Focus()
                Exit Sub
            End If

            Dim ccc As New LDcommonFunctions

            ' String.IndexOf is not governed by Option Compare Text, so only an upper-case "DUMMY"
            ' skips this block. When it is skipped, AccessibleDescription keeps whatever value it
            ' held before.
            If Me.ctxtGenpan.Text.IndexOf("DUMMY") < 0 Then
                If LDcommonFunctions.LD_PANCheck(Me.ctxtGenpan.Text.Trim) = False Then
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show(" Confirm Client Master. Value entered is not proper PAN in the order prescribed", "Confirmation")
                    sender.Focus()
                    Exit Sub
                Else
                    ' AccessibleDescription serves as the store for the last value that passed
                    ' LD_PANCheck. Later checks take its fourth character and compare sender.Text
                    ' against it.
                    Me.ctxtGenpan.Properties.AccessibleDescription = Me.ctxtGenpan.Text
                End If
            End If

            If sender.LatestCdsl = "IN" Then
                ' Substring(3, 1) is the fourth character; for "ABCPE1234F" it is "P", so
                ' VerifyPAN runs. A description shorter than four characters makes Substring
                ' throw, and the Catch handles that.
                If AppParams(16) = "" And CDSLFormvb.lcDepository = "" And Me.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "P" Then
                    ' A failed VerifyPAN returns focus to the sender without cancelling
                    ' validation, and every later step is skipped.
                    If Not VerifyPAN("GPAN", "") Then
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' Each code in this chain names one holder, guardian or nominee name field on the CDSL
            ' or NSDL detail control. If that field is blank, the handler reports it, focuses that
            ' field and exits, and the PAN checks below are skipped.
            If sender.LatestCdsl = "CH" Then
                ' This branch exits after the message, so a blank first name stops the remaining
                ' PAN checks.
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("First Holder First Name Lastname Cannot be blank " + Chr(13) + " You have to change this also under Change of Name ", "Validation Error")
                    ' Only the CH and CR branches cancel validation; the other name branches show
                    ' the message and move focus but leave e.Cancel untouched.
                    e.Cancel = True
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdslshfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "CR" Then
                ' Same pattern as CH but against ctxtcdslthfirstname; an empty transaction code
                ' again lets a blank name pass silently.
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("First Holder First Name Lastname Cannot be blank ", "Validation Error")
                    e.Cancel = True
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdslthfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "MG" Then
                ' MG and MH read name fields from loUsrNSDLDetails rather than loUsrCDSLDetails.
                If CDSLFormvb.loUsrNSDLDetails.ctxtnsdlshname.Text.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Enter Second holder's name available under MnC screen of NSDL Details", "Validation Error")
                    CDSLFormvb.loUsrNSDLDetails.ctxtnsdlshname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "MH" Then
                If CDSLFormvb.loUsrNSDLDetails.ctxtnsdlthname.Text.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Enter Third holder's name available under MnC screen of NSDL Details", "Validation Error")
                    CDSLFormvb.loUsrNSDLDetails.ctxtnsdlthname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "SG" Then
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text.ToString.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("First Holder Guardian Name Lastname Cannot be blank " + Chr(13) + " You have to change this also under Change of Name ", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "SX" Then
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    XtraMessageBox.Show("Second Holder Guardian Name Lastname Cannot be blank " + Chr(13) + " You have to change this also under Change of Name ", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "TX" Then
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Third Holder Guardian Name Lastname Cannot be blank " + Chr(13) + " You have to change this also under Change of Name ", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "" Then
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text.ToString.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdslnomineefirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "1C" Then
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text.ToString.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    XtraMessageBox.Show("", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "" Then
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text.ToString.Trim = "" Then
                    If sender.LatestTrasnCode.Text = "" Then Exit Sub
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "BH" Then
                ' Unlike the branches above, BH, 2C, 8S and 8T do not look at the transaction
                ' code, so a blank name always stops the handler for these codes.
                If CDSLFormvb.loUsrCDSLDetails.ctxtcdslguardianname.Text.ToString.Trim = "" Then
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Enter the Name of the Guardian ", "Validation Error")
                    CDSLFormvb.loUsrCDSLDetails.ctxtcdslguardianname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "2C" Then
                ' The 2C, 8S and 8T branches check the first, second and third nominee names on
                ' the NSDL detail control, each with the same message.
                If CDSLFormvb.loUsrNSDLDetails.ctxtnsdlnomineename.Text.ToString.Trim = "" Then
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Enter the Nominee details which is available as part of MnC tab of NSDL", "Validation Error")
                    CDSLFormvb.loUsrNSDLDetails.ctxtnsdlnomineename.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "8S" Then
                If CDSLFormvb.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text.ToString.Trim = "" Then
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Enter the Nominee details which is available as part of MnC tab of NSDL", "Validation Error")
                    CDSLFormvb.loUsrNSDLDetails.ctxtnsdl2ndnomname.Focus()
                    Exit Sub
                End If

            ElseIf sender.LatestCdsl = "8T" Then
                If CDSLFormvb.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text.ToString.Trim = "" Then
                    Dim diares1 As DialogResult
                    diares1 = XtraMessageBox.Show("Enter the Nominee details which is available as part of MnC tab of NSDL", "Validation Error")
                    CDSLFormvb.loUsrNSDLDetails.ctxtnsdl3rdnomname.Focus()
                    Exit Sub
                End If
            End If

            ' Only SG with a non-blank AppParams(16) gets this extra length test. It uses
            ' sender.Text trimmed, so "ABCPE1234F " with a trailing space passes as 10 characters.
            If (Convert.ToString(sender.LatestCdsl) = "SG" And AppParams(16) <> "") AndAlso Len(sender.Text.Trim) <> 10 Then
                Dim diares1 As DialogResult
                diares1 = XtraMessageBox.Show("", "")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' The three substrings need at least ten characters. Shorter non-blank text makes
            ' Substring throw, and the Catch handles that instead of a message being shown.
            If sender.Text.ToString() <> "" Then
                ' For "ABCPE1234F" this passes "ABCPE" to rule.Validate along with strLikePattern.
                ValidateResult = rule.Validate(sender, sender.Text.ToString().Substring(0, 5), strLikePattern, "", False)
                If Not ValidateResult Then
                    Dim diares As DialogResult
                    diares = XtraMessageBox.Show("Validation Error: " + Chr(13) + " PAN Numbers Can Only Be Entered in the order" + Chr(13) + "PQRST9999A, ALPHA then NUMERIC and then ONE ALPHABET  ", "Validation Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Characters six to nine, "1234" in the same example, are checked against
                ' strLikePatternFather.
                ValidateResult = rule.Validate(sender, sender.Text.ToString().Substring(5, 4), strLikePatternFather, "", False)
                If Not ValidateResult Then
                    Dim diares As DialogResult
                    diares = XtraMessageBox.Show("Validation Error: " + Chr(13) + " PAN Numbers Can Only Be Entered in the order" + Chr(13) + "PQRST9999A, ALPHA then NUMERIC and then ONE ALPHABET  ", "Validation Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' The tenth character alone ("F") is checked against strLikePattern again, and its
                ' failure has its own message about the last character.
                ValidateResult = rule.Validate(sender, sender.Text.ToString().Substring(9, 1), strLikePattern, "", False)
                If Not ValidateResult Then
                    XtraMessageBox.Show("Validation Error: " + Chr(13) + " Last charactor of the Pan should be An Alphabet ", "Validation Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

            ' lVal is read through CDSLFormvb.loUsrGenInfo, not Me, so it comes from that form's
            ' instance of the control. It is again the fourth character of the stored value.
            Dim lVal = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)

            ' Only these ten letters are accepted, in either case under Option Compare Text.
            ' "ABCXE1234F" gives "X" and is rejected with e.Cancel set.
            If lVal <> "C" And lVal <> "P" And lVal <> "A" And lVal <> "H" And lVal <> "B" And lVal <> "F" And lVal <> "T" And lVal <> "J" And lVal <> "G" And lVal <> "L" Then
                Dim diares As DialogResult
                diares = XtraMessageBox.Show("Validation Error: " + Chr(13) + " Confirm Client Master. Value entered is not proper PAN in the order prescribed", "Validation Error")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' For CH and CR the category test on lcuccclientcategory applies only when
            ' lnAccounttype is 3. Other account types go straight to the lVal and status tests
            ' before the same comparison.
            If sender.LatestCdsl = "CH" Then
                If CDSLFormvb.lnAccounttype = 3 Then
                    If lVal <> "H" And lVal <> "F" Then
                        If CDSLFormvb.lcuccclientcategory.ToString.Trim <> "01" And CDSLFormvb.lcuccclientcategory.ToString.Trim <> "02" And CDSLFormvb.lcuccclientcategory.ToString.Trim <> "80" Then
                            ' Every listed status and substatus value must differ for the check to
                            ' continue; a match on any one of them skips the on-record message.
                            If CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "02" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "B1" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "56" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "06" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "07" Then
                                ' sender.Text is compared with the value LD_PANCheck stored in
                                ' AccessibleDescription above, so for ctxtGenpan this matches
                                ' whenever that store ran for the current text.
                                If sender.Text = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                    Dim diares1 As DialogResult
                                    diares1 = XtraMessageBox.Show(" Demat ALREADY HAS PAN ON RECORD - AS PER CDSL  ", "Validation Error")
                                    e.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If lVal <> "H" And lVal <> "F" Then
                        If CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "02" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "B1" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "56" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "06" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "07" Then
                            If sender.Text = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                Dim diares1 As DialogResult
                                diares1 = XtraMessageBox.Show(" Demat ALREADY HAS PAN ON RECORD - AS PER CDSL  ", "Validation Error")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf sender.LatestCdsl = "CR" Then
                If CDSLFormvb.lnAccounttype = 3 Then
                    If lVal <> "H" And lVal <> "F" Then
                        If CDSLFormvb.lcuccclientcategory.ToString.Trim <> "01" And CDSLFormvb.lcuccclientcategory.ToString.Trim <> "02" And CDSLFormvb.lcuccclientcategory.ToString.Trim <> "80" Then
                            If CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "02" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "B1" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "56" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "06" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "07" Then
                                If sender.Text = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                    XtraMessageBox.Show(" Demat ALREADY HAS PAN ON RECORD - AS PER CDSL  ", "Validation Error")
                                    e.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If lVal <> "H" And lVal <> "F" Then
                        If CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "02" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "B1" And CDSLFormvb.loUsrCDSLDetails.lecdslcuststatus.Text <> "56" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "06" And CDSLFormvb.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "07" Then
                            If sender.Text = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                Dim diares1 As DialogResult
                                diares1 = XtraMessageBox.Show(" Demat ALREADY HAS PAN ON RECORD - AS PER CDSL  ", "Validation Error")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf sender.LatestCdsl = "MG" Then
                ' MG and MH use the NSDL category instead of account type and status. A "N"
                ' category or an lVal of F skips the check, and lVal H is excluded inside the
                ' comparison.
                If CDSLFormvb.loUsrNSDLDetails.lensdlcategory.Text <> "N" And lVal <> "F" Then
                    If sender.Text = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription And lVal <> "H" Then
                        XtraMessageBox.Show(" Demat ALREADY HAS PAN ON RECORD - AS PER CDSL  ", "Validation Error")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.LatestCdsl = "MH" And lVal <> "F" Then
                If CDSLFormvb.loUsrNSDLDetails.lensdlcategory.Text <> "N" And lVal <> "F" Then
                    If sender.Text = CDSLFormvb.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription And lVal <> "H" Then
                        Dim difres As DialogResult
                        difres = XtraMessageBox.Show(" Demat ALREADY HAS PAN ON RECORD - AS PER CDSL  ", "Validation Error")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.LatestCdsl = "IN" Then
                ' The IN lookup runs only for account types 1 through 6; any other value skips it
                ' entirely.
                If CDSLFormvb.lnAccounttype = 1 Or CDSLFormvb.lnAccounttype = 2 _
                                    Or CDSLFormvb.lnAccounttype = 3 Or CDSLFormvb.lnAccounttype = 4 _
                                        Or CDSLFormvb.lnAccounttype = 5 Or CDSLFormvb.lnAccounttype = 6 Then

                    ' A "Y" in latestdeppan turns the lookup off even when the depository
                    ' condition holds.
                    If CDSLFormvb.latestdeppan <> "Y" And (CDSLFormvb.lcDepository = "" Or CDSLFormvb.lcDepository = "") Then
                        ' A failed Checkpaninld cancels validation and brings the general info tab
                        ' to the front with the PAN box focused. The handler does not exit, so
                        ' GetPanInfo below can still run.
                        If CDSLFormvb.Checkpaninld("PAN") = False Then
                            e.Cancel = True
                            tbPage.SelectedTabPage = tabgeneralinfo
                            ctxtGenpan.Focus()
                        Else
                            If AppParams(16) = "" And CDSLFormvb.lcDepository = "" Then
                                ' A failed CheckPanNSDL switches tabs and exits without setting
                                ' e.Cancel. Because of the exit, GetPanInfo is skipped on this
                                ' path.
                                If Not CDSLFormvb.CheckPanNSDL() Then
                                    tbPage.SelectedTabPage = tabgeneralinfo
                                    ctxtGenpan.Focus()
                                    Exit Sub
                                End If
                            End If
                            ' Focusing ctxtGenpan first and then Btngenepanverify leaves focus on
                            ' the verify button after a successful lookup.
                            ctxtGenpan.Focus()
                            Btngenepanverify.Focus()
                        End If

                        ' GetPanInfo depends only on AppParams(16) being blank; it runs whether or
                        ' not Checkpaninld passed.
                        If AppParams(16) = "" Then
                            CDSLFormvb.GetPanInfo()
                        End If
                    End If
                End If
            End If

            '************** FATCA *****************

            Dim panResult As String = ""

            ' Only CH and CR call CDSLFormvb.VerifyPAN with their code before copying the value;
            ' MG and MH below copy without that call.
            If sender.LatestCdsl = "CH" Then

                panResult = "CH"
                CDSLFormvb.VerifyPAN(panResult)
                ' With ccategory "2" and a transaction code present, the value is copied as the
                ' second-holder FATCA tax ID. Residence and ID proof are set through both
                ' EditValue and Text, so the lookup key and its shown caption agree.
                If ccategory = "2" And sender.LatestTrasnCode.Text <> "" Then
                    CDSLFormvb.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = CStr(sender.Text)
                    CDSLFormvb.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "1010"
                    CDSLFormvb.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "India"
                    CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "C"
                    CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof1.Text = "1.PAN"
                End If

            ElseIf sender.LatestCdsl = "CR" Then

                panResult = "CR"
                CDSLFormvb.VerifyPAN(panResult)
                If sender.LatestCdsl = "CR" Then
                    If ccategory = "2" And sender.LatestTrasnCode.Text <> "" Then
                        ' CR fills the third-holder (TH) FATCA fields with the same fixed
                        ' residence and proof values that CH writes to the SH fields.
                        CDSLFormvb.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = CStr(sender.Text)
                        CDSLFormvb.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "1010"
                        CDSLFormvb.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "India"
                        CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "C"
                        CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof1.Text = "1.PAN"
                    End If
                End If

            End If
            ' This If is separate from the CH/CR chain above, but the codes differ, so at most one
            ' copy runs. MG writes the same SH fields as CH.
            If sender.LatestCdsl = "MG" Then
                If ccategory = "2" And sender.LatestTrasnCode.Text <> "" Then
                    CDSLFormvb.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = CStr(sender.Text)
                    CDSLFormvb.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "1010"
                    CDSLFormvb.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "India"
                    CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "C"
                    CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof1.Text = "1.PAN"
                End If

            ElseIf sender.LatestCdsl = "MH" Then
                ' MH writes the TH fields, mirroring CR.
                If ccategory = "2" And sender.LatestTrasnCode.Text <> "" Then
                    CDSLFormvb.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = CStr(sender.Text)
                    CDSLFormvb.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "1010"
                    CDSLFormvb.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "India"
                    CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "C"
                    CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof1.Text = "1.PAN"
                End If
            End If

            ' All twelve FATCA ID-proof lookups (main, SH and TH, four each) are revalidated on
            ' every path that reaches here. They receive this handler's e, so anything that
            ' handler sets on e.Cancel applies to leaving the PAN box.
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaIDProof1, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaIDProof2, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaIDProof3, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaIDProof4, e)

            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof1, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof2, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof3, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaSHIDProof4, e)

            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof1, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof2, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof3, e)
            CDSLFormvb.loUsrFATCADet.ctxtFatcaIDProof1_Validating(CDSLFormvb.loUsrFATCADet.leFatcaTHIDProof4, e)

        Catch ex As Exception
            ' Any exception, including Substring range errors and late-binding failures, ends
            ' here. e.Cancel keeps whatever value was set before the throw.
            Call ErrorHandler(ex, Nothing)
        End Try

    End Sub

End Class
