' Checks a PAN typed into any of ten CDSL holder, nominee, guardian or PMS PAN editors when focus
' leaves it, and cancels the focus change when the value fails. One shared handler runs the stages
' in order: skip when there is nothing to check, check the length and format, keep the raw value
' and show a masked copy, require the matching name editor, check the value piece by piece against
' fixed patterns, and finally apply rules tied to the chosen editor. It reads edit state held on
' frmHolderMove (mode, account type, client category, holder status, general-info PAN) and the
' switch gParams(16). Option Compare Text makes every string comparison here case-insensitive, so
' "add" and "ADD" match.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports CCMService
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub ctxtcdslthpannumber_Validating(ByVal sender As Object, ByVal e1 As System.ComponentModel.CancelEventArgs) Handles ctxtcdslthpannumber.Validating, ctxtcdslshpannumber.Validating, ctxtcdslguardianpannumber.Validating, ctxtcdslnmguardianpan.Validating, ctxtcdslnomineepan.Validating, ctxtcdsl2ndnompan.Validating, ctxtcdsl2ndnmguarpan.Validating, ctxtcdsl3rdnompan.Validating, ctxtcdsl3rdnmguarpan.Validating, ctxtpmspan.Validating
        ' One rule object checks all three PAN segments further down; the two pattern strings are
        ' passed to it unchanged.
        Dim oValidate As New clsValidate.CustomValidationRule
        Dim Result As Boolean = False
        Dim strCuttingPanNo As String = "DCTCC77777"
        Dim strSeq As String = "CNNNC7777C"
        Try
            ' With no mode set on the holder form, no checking is done and focus is released.
            If frmHolderMove.lcmode = "" Then
                Exit Sub
            End If

            ' Clearing the editor also clears the raw PAN kept in AccessibleDescription, so an
            ' empty PAN is accepted and leaves no stale value behind.
            If sender.EditValue = "" Then
                sender.Properties.AccessibleDescription = ""
                Exit Sub
            End If

            ' For these nominee and guardian editors, a value made only of spaces is accepted as
            ' empty rather than failing the length check below.
            If sender.Name = "ctxtcdslnomineepan" Or sender.Name = "ctxtcdslnmpan" Or sender.Name = "ctxtcdslguardianpannumber" Or sender.Name = "ctxtcdslnomineeguardianpan" Or sender.Name = "ctxtcdsl2ndnompan" Or sender.Name = "ctxtcdsl3rdnompan" Then
                If sender.EditValue.Trim = "" Then
                    Exit Sub
                End If
            End If

            ' The length is measured after trimming, so "ABCDE1234 " (9 characters plus a space)
            ' is rejected while surrounding spaces around ten characters are allowed.
            If Not sender.EditValue.Trim.ToString.Length = 10 Then
                Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Valid Pan", Me.Text)
                e1.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            '=========================================================================================================================================================
            Dim ctrltobja As New LDcommonFunctions
            ' Text containing an asterisk is taken as already masked, so the raw check and
            ' re-masking are skipped and the raw value stored earlier in AccessibleDescription is
            ' kept.
            If sender.Text.IndexOf("*") < 0 Then
                If Not LDcommonFunctions.LD_PANCheck(sender.Text.ToUpper) Then
                    Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Valid Pan", "PAN Check")
                    e1.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' The unmasked PAN is saved before Text is replaced by its masked form; code that
                ' needs the real number reads AccessibleDescription, as the rights check below
                ' does for the general-info PAN.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = MaskString("PAN", sender.Properties.AccessibleDescription)
            End If
            '=========================================================================================================================================================
            If sender.Name = "ctxtcdslshpannumber" Then
                ' Only the shareholder and third-holder branches set Cancel when the name is
                ' missing; focus is then sent to the name editor.
                If ctxtcdslshfirstname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Enter the shareholder Name", "CDSL Details")
                    e1.Cancel = True
                    ctxtcdslshfirstname.Focus()
                End If
            ElseIf sender.Name = "ctxtcdslthpannumber" Then
                If ctxtcdslthfirstname.Text.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Enter the 3rd holder Name", "CDSL Details")
                    e1.Cancel = True
                    ctxtcdslthfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdslnmguardianpan" Then
                ' The guardian and nominee branches show the message and move focus to the name
                ' editor but leave Cancel unset, so the PAN editor still loses focus.
                If ctxtcdslnmguardianfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Name of  Guardian", "CDSL Details")
                    ctxtcdslnmguardianfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdsl2ndnmguarpan" Then
                If ctxtcdsl2ndnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Name of  Guardian", "CDSL Details")
                    ctxtcdsl2ndnmguarfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdsl3rdnmguarpan" Then
                If ctxtcdsl3rdnmguarfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Name of  Guardian", "CDSL Details")
                    ctxtcdsl3rdnmguarfirstname.Focus()
                    Exit Sub

                End If
            ElseIf sender.Name = "ctxtcdslnomineepan" Then
                If ctxtcdslnomineefirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Name of  Nominee", "CDSL Details")
                    ctxtcdslnomineefirstname.Focus()
                    Exit Sub

                End If
            ElseIf sender.Name = "ctxtcdsl2ndnompan" Then
                If ctxtcdsl2ndnomfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Enter the 2nd Nominee Name", "CDSL Details")
                    ctxtcdsl2ndnomfirstname.Focus()
                    Exit Sub

                End If
            ElseIf sender.Name = "ctxtcdsl3rdnompan" Then
                If ctxtcdsl3rdnomfirstname.Text.ToString.Trim = "" Then
                    If sender.EditValue.Trim = "" Then
                        Exit Sub
                    End If
                    Dim res As DialogResult = XtraMessageBox.Show("Enter the 3rd Nominee Name", "CDSL Details")
                    ctxtcdsl3rdnomfirstname.Focus()
                    Exit Sub
                End If
            ElseIf sender.Name = "ctxtcdslguardianpannumber" Then
                ' Unlike the other branches, the guardian branch checks the name without first
                ' testing whether the PAN value is empty.
                If ctxtcdslguardianname.Text.ToString.Trim = "" Then
                    Dim res As DialogResult = XtraMessageBox.Show("Please Enter the Name of  Guardian", "CDSL Details")
                    ctxtcdslguardianname.Focus()
                    Exit Sub
                End If
            End If
            ' This check applies only to the nominee-guardian editor and only when gParams(16) is
            ' not "Text"; it measures Text, which by now may be the masked form.
            If (Convert.ToString(sender.Name) = "ctxtcdslnmguardianpan" And gParams(16) <> "Text") AndAlso Not Len(sender.Text.ToUpper) = 10 Then
                XtraMessageBox.Show("Holder PAN does not exists", "PAN Details")
                e1.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            If Not sender.Text.ToString = "" Then
                ' The checks run on the current Text, which after masking is the output of
                ' MaskString. For a ten-character value, Substring(0,5) takes characters 1 to 5,
                ' Substring(5,4) takes characters 6 to 9 and Substring(9,1) takes character 10,
                ' and each piece goes to Validate with its pattern string.
                Result = oValidate.Validate(sender, sender.Text.ToString.Substring(0, 5), strCuttingPanNo, True, False)
                If Not Result Then
                    Dim res As DialogResult = XtraMessageBox.Show("Invalid PAN number", "PAN Validation")
                    e1.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                Result = oValidate.Validate(sender, sender.Text.ToString.Substring(5, 4), strSeq, True, False)
                If Not Result Then
                    Dim res As DialogResult = XtraMessageBox.Show("Invalid PAN number", "PAN Validation")
                    e1.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                Result = oValidate.Validate(sender, sender.Text.ToString.Substring(9, 1), strCuttingPanNo, True, False)
                If Not Result Then
                    XtraMessageBox.Show("you can not change PAN detail", "PAN Validation")
                    e1.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
            ' The rights flag is the fourth character of the stored general-info PAN. If that
            ' value has fewer than four characters, Substring throws and the Catch below shows the
            ' error.
            Dim panrights As String = frmHolderMove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
            If sender.Name = "ctxtcdslshpannumber" Then
                ' For account type 3, three client categories are also exempt from the rights
                ' check; other account types only test the rights flag and the customer status.
                If frmHolderMove.lnAccounttype = 3 Then
                    If panrights <> "1" And panrights <> "2" Then
                        If Not frmHolderMove.lcuccclientcategory = "Domestic Cumulative Crisis" And Not frmHolderMove.lcuccclientcategory = "Foreign Crisis Management" And Not frmHolderMove.lcuccclientcategory = "Crisis Management" Then
                            ' Customers whose sub-status is Expired, Transfer or Left, or whose
                            ' status is Dead or Early Closure, skip the refusal.
                            If Not lecdslcustsubstatus.Text = "Expired" And Not lecdslcuststatus.Text = "Dead" And Not lecdslcuststatus.Text = "Early Closure" And Not lecdslcustsubstatus.Text = "Transfer" And Not lecdslcustsubstatus.Text = "Left" Then
                                ' The refusal fires only when the rights flag is neither "1" nor
                                ' "2" and this editor's Text equals the raw general-info PAN.
                                If sender.Text = frmHolderMove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                    Dim res As DialogResult = XtraMessageBox.Show("You have not according rights, so can not change pan", "CDSL Details")
                                    e1.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If panrights <> "1" And panrights <> "2" Then
                        If Not lecdslcustsubstatus.Text = "Expired" And Not lecdslcuststatus.Text = "Dead" And Not lecdslcuststatus.Text = "Early Closure" And Not lecdslcustsubstatus.Text = "Transfer" And Not lecdslcustsubstatus.Text = "Left" Then
                            If sender.Text = frmHolderMove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                Dim res As DialogResult = XtraMessageBox.Show("You have not according rights, so can not change pan", "CDSL Details")
                                e1.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf sender.Name = "ctxtcdslthpannumber" Then
                ' The third-holder PAN gets the same rights rules as the shareholder PAN.
                If frmHolderMove.lnAccounttype = 3 Then
                    If panrights <> "1" And panrights <> "2" Then
                        If Not frmHolderMove.lcuccclientcategory = "Domestic Cumulative Crisis" And Not frmHolderMove.lcuccclientcategory = "Foreign Crisis Management" And Not frmHolderMove.lcuccclientcategory = "Crisis Management" Then
                            If Not lecdslcustsubstatus.Text = "Expired" And Not lecdslcuststatus.Text = "Dead" And Not lecdslcuststatus.Text = "Early Closure" And Not lecdslcustsubstatus.Text = "Transfer" And Not lecdslcustsubstatus.Text = "Left" Then
                                If sender.Text = frmHolderMove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                    Dim res As DialogResult = XtraMessageBox.Show("You have not according rights, so can not change pan", "CDSL Details")
                                    e1.Cancel = True
                                    sender.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Else
                    If panrights <> "1" And panrights <> "2" Then
                        If Not lecdslcustsubstatus.Text = "Expired" And Not lecdslcuststatus.Text = "Dead" And Not lecdslcuststatus.Text = "Early Closure" And Not lecdslcustsubstatus.Text = "Transfer" And Not lecdslcustsubstatus.Text = "Left" Then
                            If sender.Text = frmHolderMove.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then
                                Dim res As DialogResult = XtraMessageBox.Show("You have not according rights, so can not change pan", "CDSL Details")
                                e1.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf sender.Name = "ctxtpmspan" Then
                ' The PMS PAN is checked only for account types 1 to 6, only for holders whose
                ' status is not "N", and only in ADD or MODIFY mode.
                If frmHolderMove.lnAccounttype = 1 Or frmHolderMove.lnAccounttype = 2 Or frmHolderMove.lnAccounttype = 3 Or frmHolderMove.lnAccounttype = 4 Or frmHolderMove.lnAccounttype = 5 Or frmHolderMove.lnAccounttype = 6 Then
                    If frmHolderMove.lcholderstatus <> "N" And (frmHolderMove.lcmode = "ADD" Or frmHolderMove.lcmode = "MODIFY") Then
                        ' If Checkpaninld("1") fails, the change is cancelled and the user is sent
                        ' to the general-info tab to correct the main PAN.
                        If Not frmHolderMove.Checkpaninld("1") Then
                            e1.Cancel = True
                            frmHolderMove.tbcontrol.SelectedTabPage = frmHolderMove.tbpagegeneralinfo
                            frmHolderMove.loUsrGenInfo.ctxtGenpan.Focus()
                        Else
                            ' In ADD mode with gParams(16) = "Y", ValidateGenPan must also pass.
                            ' On failure the handler returns without setting Cancel, after moving
                            ' focus to the general PAN.
                            If gParams(16) = "Y" And frmHolderMove.lcmode = "ADD" Then
                                If Not frmHolderMove.ValidateGenPan() Then
                                    frmHolderMove.tbcontrol.SelectedTabPage = frmHolderMove.tbpagegeneralinfo
                                    frmHolderMove.loUsrGenInfo.ctxtGenpan.Focus()
                                    Exit Sub
                                End If
                            End If
                            ' Once the PAN checks pass, focus moves to the general-info PAN verify
                            ' button.
                            frmHolderMove.loUsrGenInfo.Btngenepanverify.Focus()
                        End If
                        ' With gParams(16) = "V", the general PAN details are filled whatever
                        ' Checkpaninld returned.
                        If gParams(16) = "V" Then
                            frmHolderMove.FillGenPanDetails()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception here, including from the late-bound calls on sender, is shown in a
            ' dialog and does not set Cancel by itself.
            ShowErrorDialog(ex, Nothing)
        End Try
    End Sub
End Class
