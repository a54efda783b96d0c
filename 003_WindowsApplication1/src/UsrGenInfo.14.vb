' Code-behind for a client master form's general info control that copies the correspondence
' address into the permanent address and checks the permanent address fields. With the
' same-as-correspondence box ticked, the permanent fields are filled from the correspondence
' fields, and the values are pushed to the KRA, NSDL and CDSL controls reached through
' gfrmClientMaster. Their validations are then re-run. Behaviour branches on the mode string in
' garrParameters(16). Option Compare Text makes every string comparison here case-insensitive,
' including the character range tests.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMBusinessLogicLayer
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub chkGenSameasCorresp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGenSameasCorresp.CheckedChanged
        Try
            If chkGenSameasCorresp.Checked = True Then

                ' The three address lines and the pin are copied as they are, but the state and
                ' country are trimmed.
                ctxtGenpermline1.Text = ctxtGencorreline1.Text
                ctxtGenpermline2.Text = ctxtGencorreline2.Text
                ctxtGenpermline3.Text = ctxtGencorreline3.Text

                ' A state longer than 25 characters is cut to its first 25, so a 30-character
                ' state keeps 25 characters; shorter values are only trimmed.
                If leGencorrestate.Text.Length > 25 Then
                    leGenpermstate.Text = leGencorrestate.Text.Substring(0, 25)
                Else
                    leGenpermstate.Text = leGencorrestate.Text.Trim
                End If

                ' In ADDINDIV mode a state of OTHERS, in any case, overwrites both city fields
                ' with the state text instead of copying the correspondence city.
                If leGenpermstate.Text = "OTHERS" And garrParameters(16) = "ADDINDIV" Then
                    ctxtGenpermcity.Text = leGenpermstate.Text
                    ctxtGencorrecity.Text = leGenpermstate.Text
                Else
                    ctxtGenpermcity.Text = ctxtGencorrecity.Text
                End If


                '' New CKYC Code
                ctxtGenpermcountry.Text = RTrim(ctxtGencorrecountry.Text)
                ' The KRA correspondence and permanent country fields get upper-cased copies.
                gfrmClientMaster.loUsrKRADetails.lefhkracorraddresscountry.Text = RTrim(ctxtGencorrecountry.Text).ToUpper()
                gfrmClientMaster.loUsrKRADetails.lefhkrapfrcountry.Text = ctxtGenpermcountry.Text.Trim.ToUpper()

                ctxtGenpermpin.Text = ctxtGencorrepin.Text

                ' The pin check gets a fresh CancelEventArgs, so any cancel it sets is never read
                ' here.
                ctxtGenpermpin_validating(sender, New System.ComponentModel.CancelEventArgs())
                gfrmClientMaster.loUsrKRADetails.ValidateCorrespondenceAddress(sender, e)

                '' '' Code added for CKYC New field of state

                gfrmClientMaster.loUsrKRADetails.ValidatePermanentState(sender, e)

                ' The KRA state update runs only for non-institution clients.
                If chkInstitutionClient.Checked = False Then
                    gfrmClientMaster.setkrastate("08")
                    gfrmClientMaster.setkrastate("08")
                End If




            Else
                ' Unticking clears only the permanent fields; values already pushed to the KRA and
                ' NSDL controls stay as they were.
                ctxtGenpermline1.Text = ""
                ctxtGenpermline2.Text = ""
                ctxtGenpermline3.Text = ""
                ctxtGenpermcity.Text = ""
                ctxtGenpermcountry.Text = ""
                ctxtGenpermpin.Text = ""
                leGenpermstate.Text = ""
            End If
            '-------ADDED 19 JUL 2022----------
            If garrParameters(16) = "CSC" Then
                ' This runs only in CSC mode with account type 4 to 7, and the NSDL address copies
                ' the correspondence lines, city and pin.
                If gfrmClientMaster.leAcType.EditValue = 4 Or gfrmClientMaster.leAcType.EditValue = 5 Or gfrmClientMaster.leAcType.EditValue = 6 Or gfrmClientMaster.leAcType.EditValue = 7 Then
                    If chkGenSameasCorresp.Checked = True Then
                        gfrmClientMaster.loUsrNSDLDetails.ctxtnsdladdress1.Text = ctxtGencorreline1.Text
                        gfrmClientMaster.loUsrNSDLDetails.ctxtnsdladdress2.Text = ctxtGencorreline2.Text
                        gfrmClientMaster.loUsrNSDLDetails.ctxtnsdladdress3.Text = ctxtGencorreline3.Text
                        gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlcity.Text = ctxtGencorrecity.Text
                        gfrmClientMaster.loUsrNSDLDetails.ctxtnsdlpin.Text = ctxtGencorrepin.Text
                    End If
                End If
            End If
            '---------------------------------------------

            gfrmClientMaster.loUsrCDSLDetails.leCDSLresidentofIndiaflag_Validating(sender, e)
            gfrmClientMaster.loUsrCDSLDetails.chkresidentofIndia_CheckedChanged(sender, e)




        Catch ex As Exception
            ' Any exception skips the remaining steps and goes to HandleError.
            HandleError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtGenpermline2_validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline2.Validating
        Try
            ' With no client code yet, no syncing or checks take place.
            If gfrmClientMaster.strClientCode = "" Then ' client code
                Exit Sub
            End If
            If gfrmClientMaster.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                gfrmClientMaster.loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = ctxtGenpermline2.Text
            End If
            '-------ADDED 19 JUL 2022----------
            If gfrmClientMaster.leAcType.EditValue = 4 Or gfrmClientMaster.leAcType.EditValue = 5 Or gfrmClientMaster.leAcType.EditValue = 6 Or gfrmClientMaster.leAcType.EditValue = 7 Then
                gfrmClientMaster.loUsrNSDLDetails.ctxtnsdladdress2.Text = ctxtGenpermline2.Text
            End If
            '----------------------------------------------------
            '-------ADDED 21 SEP 2022-------

            Dim pstr As String = String.Empty

            If garrParameters(16) = "ADDINDIV" Then

                ' Leaving the line empty passes the check, and that exit also keeps the
                ' Substring(0, 1) below from running on an empty string.
                If ctxtGenpermline2.Text = "" Then Exit Sub

                If Not (ctxtGenpermline2.Text.ToString.Length > 7) Then
                    If ctxtGenpermline2.Text = " " Then

                        Dim dresults As DialogResult
                        dresults = XtraMessageBox.Show("Invalid Address Length", "Northwind Depository")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
                ' A leading space or apostrophe is rejected before counting starts.
                If ctxtGenpermline2.Text.ToString.Substring(0, 1) = " " Or ctxtGenpermline2.Text.ToString.Substring(0, 1) = "'" Then

                    Dim dresults As DialogResult
                    dresults = XtraMessageBox.Show("Invalid Address Length", "Northwind Depository")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Only letters and digits count; spaces, apostrophes and other symbols never do.
                ' Counting stops at 8, since only "at least 8" matters. For example, "A B C D"
                ' counts 4 and is rejected.
                Dim count As Integer = 0
                For i As Integer = 0 To ctxtGenpermline2.Text.ToString.Length - 1
                    If count >= 8 Then
                        Exit For
                    End If
                    pstr = ctxtGenpermline2.Text.ToString.Substring(i, 1)

                    'Checking Special Characters
                    If pstr <> " " And pstr <> "'" Then
                        ' Under text comparison lowercase letters fall within A to Z as well, so
                        ' they count too.
                        If (pstr >= "A" And pstr <= "Z") Or (pstr >= "0" And pstr <= "9") Then
                            count += 1
                        End If
                    End If
                Next
                ' Fewer than 8 counted characters cancels validation, which keeps focus on the
                ' field.
                If count < 8 Then
                    XtraMessageBox.Show("Invalid Address Length", "Northwind Depository")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

            '----------------------------------------------------

            If garrParameters(16) = "PMLA" Then
                If ctxtGenpermline1.Text.Trim.ToUpper = ctxtGenpermline2.Text.Trim.ToUpper Then
                    Dim dresult As DialogResult
                    dresult = XtraMessageBox.Show("Permanent Address 1 and Address 2 Should Not Be Same", "Northwind Depository")
                    ctxtGenpermline2.Text = ""
                    ctxtGenpermline2.Focus()
                    Exit Sub

                End If

            End If

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
