' Validates a PAN entered in an editor of the client master form, then copies the accepted value
' into other tabs. The accepted, trimmed PAN is kept in the editor's
' Properties.AccessibleDescription, and later steps read it from there rather than from Text. The
' checks run in a fixed order: the form-mode and stored-length guards, LD_PANCheck, per-editor
' checks that a related name is filled, the three-part lcvalidation check, the fourth-character
' check, duplicate-with-general-PAN checks, and then the Checkpaninld and CheckPanInKRA calls. A
' failing check shows an XtraMessageBox, moves focus and exits, often with e.Cancel set. When the
' checks pass, FATCA, KRA and UTI grid fields are filled through the user controls of
' frmclientmaster_new. Option Compare Text makes every = and <> between strings below
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Service
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' sender is typed Object, so Name, Properties, Text and Focus are resolved late at run time.
    ''' Each rule below is chosen by comparing sender.Name, so one body carries different checks per
    ''' editor. e.Cancel stays False unless a branch sets it, so validation passes by default.
    ''' </summary>
    Friend Sub ctxtGenpan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpan.Validating

        ' Used only by the three Validate calls that check the segments of sender.Text further
        ' down.
        Dim lcvalidation As New clsValidate.CustomValidationRule


        ' These hold the result of the most recent Validate call and the two rule keys that are
        ' passed to it as its third argument.
        Dim valid As Boolean = False
        Dim _MinLength As String = "GenPANLength"
        Dim _MnLength As String = "xxxxxxxxxx"

        Try
            ' This guard is checked before anything else, so in a non-matching form mode the
            ' handler returns at once and nothing is validated or copied.
            If frmclientmaster_new.FormMode = "" Then
                Exit Sub
            End If

            ' For the senders this tests, a stored AccessibleDescription equal to the literal ends
            ' validation quietly, before the length and format checks run.
            If (sender.Name = "" Or sender.Name = "" Or sender.Name = "" Or sender.Name = "" Or sender.Name = "" Or sender.Name = "") Then
                If sender.Properties.AccessibleDescription = "" Then Exit Sub
            End If

            ' The stored value in AccessibleDescription is checked here, not the typed Text. It is
            ' stored only below, after this check, so e.Cancel is not set: typing could not clear it
            ' and focus would be held in the editor for good.
            If Not sender.Properties.AccessibleDescription.ToString().Length = 10 Then
                ' Exit Sub leaves e.Cancel untouched, so after the message focus is requested back
                ' but leaving the editor is not blocked.
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid PAN !! ", "CCM")
                sender.Focus()
                Exit Sub
            End If

            ' LD_PANCheck is applied only to ctxtGenpan.Text, whichever editor raised the event.
            Dim cpan As New LDcommonFunctions
            ' String.IndexOf is not affected by Option Compare Text and is case-sensitive. Only an
            ' uppercase X skips both the check and the store, so the previously stored
            ' AccessibleDescription stays in use for every step below.
            If ctxtGenpan.Text.IndexOf("X") > -1 Then
            Else
                ' A failing check sets e.Cancel, so focus cannot leave ctxtGenpan until the text
                ' is changed and passes this check.
                If Not cpan.LD_PANCheck(ctxtGenpan.Text.Trim()) Then
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid PAN !! ", "CCM")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                Else
                    ' The cast reaches AccessibleDescription on the RepositoryItem base. This is
                    ' the only place in this method that stores the general PAN, and the later
                    ' Substring(3, 1) and duplicate comparisons read it from here.
                    DirectCast(ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = ctxtGenpan.Text.Trim()
                End If
            End If

            Dim lsCommand As String
            Dim lsParam As String

            ' And does not short-circuit, so all three operands are evaluated. Substring(3, 1)
            ' throws if the stored value is shorter than four characters, and the Catch below
            ' would then log the exception.
            If sender.Name = "" Then
                If SysParameters(16) = "" And frmclientmaster_new.FormMode = "" And DirectCast(ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Substring(3, 1) = "" Then
                    lsCommand = ""
                    lsParam = ""
                    ' lsCommand and lsParam are set just before the call and passed in. When it
                    ' returns False, focus goes back to sender and the handler exits without
                    ' setting e.Cancel.
                    If Not ValidatePanHolder(lsCommand, lsParam) Then
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' This ElseIf chain runs at most one branch. Each branch checks that a related name
            ' field on another user control is filled before the PAN is accepted, and on failure
            ' moves focus to that name field rather than to sender.
            If sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    ' The first two branches show the message, set Cancel, move focus and exit.
                    e.Cancel = True
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdslshfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrSpecDetails.ctxtutipoaname.Text.Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    e.Cancel = True
                    frmclientmaster_new.loUsrSpecDetails.ctxtutipoaname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrLDDetails.ctxtldnonindividualclientname.Text.Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    e.Cancel = True
                    frmclientmaster_new.loUsrLDDetails.ctxtldnonindividualclientname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    e.Cancel = True
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdslthfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlshname.Text.Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlshname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlthname.Text.Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlthname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdslnomineefirstname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdslnomineefirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrLDDetails.ctxtldnomineename.Text.ToString().Trim() = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrLDDetails.ctxtldnomineename.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrLDDetails.ctxtldguardianname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrLDDetails.ctxtldguardianname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrLDDetails.ctxtldshname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrLDDetails.ctxtldshname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrLDDetails.ctxtldthname.Text.ToString().Trim() = "" Then
                    If sender.Properties.AccessibleDescription = "" Then Exit Sub
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrLDDetails.ctxtldthname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrCDSLDetails.ctxtcdslguardianname.Text.ToString().Trim() = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrCDSLDetails.ctxtcdslguardianname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlnomineename.Text.ToString().Trim() = "" Then
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlnomineename.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrNSDLDetails.ctxtnsdl2ndnomname.Text.ToString().Trim() = "" Then
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrNSDLDetails.ctxtnsdl2ndnomname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text.ToString().Trim() = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                    frmclientmaster_new.loUsrNSDLDetails.ctxtnsdl3rdnomname.Focus()
                    Exit Sub
                End If
            End If

            ' Convert.ToString keeps the name comparison a String comparison. AndAlso skips the
            ' length test unless the first part holds. A trimmed text such as ABCD12345 (9
            ' characters) gives Len 9, so the message is shown and e.Cancel is set.
            If (Convert.ToString(sender.Name) = "" And SysParameters(16) <> "") AndAlso Not Len(sender.Text.Trim()) = 10 Then
                Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' The text is split into three segments: characters 0 to 4, characters 5 to 8, and
            ' character 9. For ABCDE1234F that gives ABCDE, 1234 and F. Text shorter than 10
            ' characters makes Substring throw, and the Catch then logs it.
            If sender.Text.ToString() <> "" Then
                ' The first and third segments are checked against the _MnLength key, and the
                ' middle one against _MinLength. Any failing segment cancels validation and
                ' returns focus.
                valid = lcvalidation.Validate(CType(sender, Control), sender.Text.ToString().Substring(0, 5), _MnLength, "", False)
                If Not valid Then
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                valid = lcvalidation.Validate(CType(sender, Control), sender.Text.ToString().Substring(5, 4), _MinLength, "", False)
                If Not valid Then
                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                valid = lcvalidation.Validate(CType(sender, Control), sender.Text.ToString().Substring(9, 1), _MnLength, "", False)
                If Not valid Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

            ' The type character is always taken from the general PAN stored on ctxtGenpan, not
            ' from sender. For a stored ABCPE1234F, index 3 gives P.
            Dim lsPanType As String = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Substring(3, 1)
            ' All comparisons are evaluated (And). The value is rejected only when it differs from
            ' every listed literal. Under Option Compare Text a lowercase a counts as A.
            If lsPanType <> "A" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" And lsPanType <> "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' For these senders, a PAN equal to the general PAN is refused, but only when the type
            ' character, the LD client category and the CDSL status fields all pass their tests.
            ' The LD category test is added only when DepositoryType is 3.
            If sender.Name = "" Then
                If DepositoryType = 3 Then
                    If lsPanType <> "" And lsPanType <> "" Then
                        If frmclientmaster_new.loUsrLDDetails.lelduccclientcategory.Text.ToString().Trim() <> "" And frmclientmaster_new.loUsrLDDetails.lelduccclientcategory.Text.ToString().Trim() <> "" And frmclientmaster_new.loUsrLDDetails.lelduccclientcategory.Text.ToString().Trim() <> "" Then
                            If frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" Then
                                ' The = here is case-insensitive, so abcpe1234f typed into the
                                ' holder editor matches a stored ABCPE1234F and is refused.
                                If sender.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription Then
                                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                                    e.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If lsPanType <> "" And lsPanType <> "" Then
                        If frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" Then
                            If sender.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf sender.Name = "" Then
                If DepositoryType = 3 Then
                    If lsPanType <> "" And lsPanType <> "" Then
                        If frmclientmaster_new.loUsrLDDetails.lelduccclientcategory.Text.ToString().Trim() <> "" And frmclientmaster_new.loUsrLDDetails.lelduccclientcategory.Text.ToString().Trim() <> "" And frmclientmaster_new.loUsrLDDetails.lelduccclientcategory.Text.ToString().Trim() <> "" Then
                            If frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" Then
                                If sender.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription Then
                                    Dim dlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                                    e.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If lsPanType <> "" And lsPanType <> "" Then
                        If frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcuststatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" And frmclientmaster_new.loUsrCDSLDetails.lecdslcustsubstatus.Text <> "" Then
                            If sender.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf sender.Name = "" Then
                If frmclientmaster_new.loUsrNSDLDetails.lensdlcategory.Text <> "" And lsPanType <> "" Then
                    If sender.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription And lsPanType <> "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "" And lsPanType <> "" Then
                If frmclientmaster_new.loUsrNSDLDetails.lensdlcategory.Text <> "" And lsPanType <> "" Then
                    If sender.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription And lsPanType <> "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("", "Client Master ")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            ElseIf sender.Name = "" Then
                ' EditValue is Object, so each = is a late-bound comparison with an Integer. The
                ' nested checks run only for account types 1 to 6.
                If frmclientmaster_new.leAcType.EditValue = 1 Or frmclientmaster_new.leAcType.EditValue = 2 Or frmclientmaster_new.leAcType.EditValue = 3 Or frmclientmaster_new.leAcType.EditValue = 4 Or frmclientmaster_new.leAcType.EditValue = 5 Or frmclientmaster_new.leAcType.EditValue = 6 Then
                    If frmclientmaster_new.PanVerifiedStatus <> "" And (frmclientmaster_new.FormMode = "" Or frmclientmaster_new.FormMode = "") Then
                        lsParam = ""
                        ' When Checkpaninld fails, e.Cancel is set and the general info tab is
                        ' brought forward. The method does not exit here, so the
                        ' Checkdetailsoldinsert call and the later FATCA, KRA and grid steps still
                        ' run.
                        If Not frmclientmaster_new.Checkpaninld(lsParam) Then
                            e.Cancel = True
                            tbPage.SelectedTabPage = tabgeneralinfo
                            ctxtGenpan.Focus()
                        Else
                            ' CheckPanInKRA is called only for this SysParameters(16) and FormMode
                            ' combination. A False result returns to the PAN editor and exits
                            ' without setting e.Cancel.
                            If SysParameters(16) = "" And frmclientmaster_new.FormMode = "" Then
                                If Not frmclientmaster_new.CheckPanInKRA() Then
                                    tbPage.SelectedTabPage = tabgeneralinfo
                                    ctxtGenpan.Focus()
                                    Exit Sub
                                End If
                            End If
                            ' Focus is moved to ctxtGenpan and then straight on to
                            ' Btngenepanverify, so after a successful check the caret ends on the
                            ' button.
                            ctxtGenpan.Focus()
                            Btngenepanverify.Focus()
                        End If
                        ' This runs after either outcome of Checkpaninld, because it sits outside
                        ' the If/Else.
                        If SysParameters(16) = "" Then frmclientmaster_new.Checkdetailsoldinsert()
                    End If
                End If
            End If

            Dim PanLetter1_Char As String = String.Empty

            ' PanLetter1_Char is set to a literal and passed to VerifyPAN. Its value afterwards is
            ' not read in this method.
            If sender.Name = "" Then
                PanLetter1_Char = ""
                frmclientmaster_new.VerifyPAN(PanLetter1_Char)
                ' When the client type is KA (compared case-insensitively), the typed text becomes
                ' the first tax ID of this holder set. Both EditValue and Text are set on each
                ' lookup, so value and display agree.
                If KRACTXTCLIENT_TYPE = "KA" And sender.Properties.AccessibleDescription <> "" Then
                    frmclientmaster_new.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Text
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "97"
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "INDIA"
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "A"
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof1.Text = "PAN"
                End If
            ElseIf sender.Name = "" Then
                PanLetter1_Char = ""
                frmclientmaster_new.VerifyPAN(PanLetter1_Char)
                ' This repeats the sender name test of the ElseIf that led here.
                If sender.Name = "" Then
                    If KRACTXTCLIENT_TYPE = "KA" And sender.Properties.AccessibleDescription <> "" Then
                        frmclientmaster_new.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Text
                        frmclientmaster_new.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "97"
                        frmclientmaster_new.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "INDIA"
                        frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "A"
                        frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof1.Text = "PAN"
                    End If
                End If
            End If

            ' This chain is separate from the one above and is evaluated for every sender that
            ' gets this far. It fills the same FATCA holder fields under the same KA and
            ' stored-value conditions.
            If sender.Name = "" Then
                If KRACTXTCLIENT_TYPE = "KA" And sender.Properties.AccessibleDescription <> "" Then
                    frmclientmaster_new.loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = sender.Text
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = "97"
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHTaxResidence1.Text = "INDIA"
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof1.EditValue = "A"
                    frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof1.Text = "PAN"
                End If
            ElseIf sender.Name = "" Then
                If KRACTXTCLIENT_TYPE = "KA" And sender.Properties.AccessibleDescription <> "" Then
                    frmclientmaster_new.loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = sender.Text
                    frmclientmaster_new.loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = "97"
                    frmclientmaster_new.loUsrFATCADet.leFatcaTHTaxResidence1.Text = "INDIA"
                    frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof1.EditValue = "A"
                    frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof1.Text = "PAN"
                End If
            End If

            ' These twelve calls cover ID proofs 1 to 4 for each of the three FATCA holder sets,
            ' whichever editor was validated. Each call receives this event's CancelEventArgs, so
            ' whatever enableDisablefatcaDetails does with e applies to this validation.
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaIDProof1, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaIDProof2, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaIDProof3, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaIDProof4, e)

            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof1, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof2, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof3, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaSHIDProof4, e)

            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof1, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof2, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof3, e)
            frmclientmaster_new.loUsrFATCADet.enableDisablefatcaDetails(frmclientmaster_new.loUsrFATCADet.leFatcaTHIDProof4, e)
            ' Under this SysParameters(16) setting, the general stored PAN, not sender.Text, is
            ' copied to the KRA and FATCA tax ID fields.
            If SysParameters(16) = "" Then
                frmclientmaster_new.loUsrKRADetails.ctxtTaxIdNumber.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription
                frmclientmaster_new.loUsrFATCADet.ctxtFatcaTaxPayID1.Text = DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription

                If sender.Name = "" Then
                    ' Only this call passes the GeneralPanNo tag. The other branches pass the
                    ' stored PAN and the name of the holder whose editor raised the event.
                    frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "GeneralPanNo", frmclientmaster_new.ctxtclientname.Text.ToString().Trim())

                ElseIf sender.Name = "" Then
                    frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrLDDetails.ctxtldshpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrLDDetails.ctxtldshname.Text.ToString().Trim())
                ElseIf sender.Name = "" Then
                    ' A CDSL or NSDL holder PAN is tagged only when it differs, after trimming and
                    ' ignoring case, from the LD holder's stored PAN. This way a PAN shared with
                    ' the LD holder is not tagged a second time.
                    If DirectCast(frmclientmaster_new.loUsrLDDetails.ctxtldshpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() <> DirectCast(frmclientmaster_new.loUsrCDSLDetails.ctxtcdslshpannumber.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() Then
                        frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrCDSLDetails.ctxtcdslshpannumber.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrCDSLDetails.ctxtcdslshfirstname.Text.ToString().Trim())
                    End If
                ElseIf sender.Name = "" Then
                    If DirectCast(frmclientmaster_new.loUsrLDDetails.ctxtldshpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() <> DirectCast(frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlshpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() Then
                        frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlshpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlshname.Text.ToString().Trim())
                    End If
                ElseIf sender.Name = "" Then
                    frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrLDDetails.ctxtldthpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrLDDetails.ctxtldthname.Text.ToString().Trim())

                ElseIf sender.Name = "" Then
                    If DirectCast(frmclientmaster_new.loUsrLDDetails.ctxtldthpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() <> DirectCast(frmclientmaster_new.loUsrCDSLDetails.ctxtcdslthpannumber.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() Then
                        frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrCDSLDetails.ctxtcdslthpannumber.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrCDSLDetails.ctxtcdslthfirstname.Text.ToString().Trim())
                    End If
                ElseIf sender.Name = "" Then
                    If DirectCast(frmclientmaster_new.loUsrLDDetails.ctxtldthpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() <> DirectCast(frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlthpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.Trim() Then
                        frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlthpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrNSDLDetails.ctxtnsdlthname.Text.ToString().Trim())
                    End If
                ElseIf sender.Name = "" Then
                    frmclientmaster_new.AutoTaggingKRABENF_CDSL(DirectCast(frmclientmaster_new.loUsrCDSLDetails.ctxtcdslguardianpannumber.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription.ToString().Trim(), "", frmclientmaster_new.loUsrCDSLDetails.ctxtcdslguardianname.Text.ToString().Trim())
                End If


                ' SCHFLD5 is set on every row of the UTI grid. With zero rows the loop body never
                ' runs.
                For j As Integer = 0 To frmclientmaster_new.loUsrSpecDetails.grVwUTISAdetails.RowCount - 1
                    frmclientmaster_new.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(j, "SCHFLD5", DirectCast(frmclientmaster_new.loUsrGenInfo.ctxtGenpan.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription)
                    ' GetRowCellValue returns Object, so this is a late-bound comparison with the
                    ' client number's string form. Only matching rows get SCHFLD6 set to the
                    ' trimmed client code.
                    If frmclientmaster_new.loUsrSpecDetails.grVwUTISAdetails.GetRowCellValue(j, "SCHFLD3") = frmclientmaster_new.mnpcommonclientnumber.ToString() Then
                        frmclientmaster_new.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(j, "SCHFLD6", frmclientmaster_new.ctxtClientCode.Text.ToString().Trim())
                    End If
                Next

            End If

        Catch ex As Exception
            ' Any exception from the steps above, for example from Substring on a short value, is
            ' logged here. The handler then ends with e.Cancel in whatever state it had reached.
            AddExceptionLog(ex, Nothing)
        End Try

    End Sub
End Class
