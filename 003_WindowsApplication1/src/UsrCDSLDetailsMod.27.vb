' Copies a guardian's address into the second and third nominee guardian fields, and checks the
' email editors when they are validated. Each address checkbox copies either the permanent or the
' correspondence address from goMainForm.loUsrGenInfo when ticked and blanks the fields when
' unticked. The two boxes for one guardian exclude each other, so ticking one unticks the other.
' Every handler does nothing while goMainForm.ModuleLayerID is empty. Option Compare Text makes
' every string "=" in this file case-insensitive, including the control-name and parameter checks
' in the email handler.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fills the second nominee guardian's address from the permanent address lines, city, pin,
    ''' country and state of the general-info control.
    ''' </summary>
    Private Sub chk2ndnmguardianpermeadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2ndnmguardianpermeadd.CheckedChanged
        Try
            If goMainForm.ModuleLayerID = "" Then
                Exit Sub
            End If
            If chk2ndnmguardianpermeadd.CheckState = CheckState.Checked Then
                If ctxtcdsl2ndnmguarfirstname.Text.Trim = "" Then
                    ' If the guardian has no first name, the address is not copied and the box is
                    ' unchecked again.
                    Dim lopBox As DialogResult = XtraMessageBox.Show(ApplicationMessage.EnterGuardianNameMsg, GSTitleMessage.MandatoryTitle)
                    ' Setting the box back to Unchecked raises this handler again, and that call
                    ' takes the Else branch below and blanks the address fields.
                    chk2ndnmguardianpermeadd.CheckState = CheckState.Unchecked
                    Exit Sub
                Else
                    ' Only one address source may be ticked per guardian. The other box is cleared
                    ' before the copy, so whatever its own CheckedChanged handler does on
                    ' unticking has already run when these fields are filled.
                    chk2ndnmguardiancorreadd.CheckState = CheckState.Unchecked
                    ctxtcdsl2ndnmguaraddress1.Text = goMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdsl2ndnmguaraddress2.Text = goMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdsl2ndnmguaraddress3.Text = goMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdsl2ndnmguarcity.Text = goMainForm.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtcdsl2ndnmguarpin.Text = goMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                    ' The country editor gets the source text as both its EditValue and its Text.
                    lecdsl2ndnmguarcountry.EditValue = goMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    lecdsl2ndnmguarcountry.Text = goMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    ctxtcdsl2ndnmguardianstate.EditValue = goMainForm.loUsrGenInfo.leGenpermstate.Text.Trim
                End If
            Else
                ' Unticking, whether by the user or by the reset above, clears every field the
                ' copy branch filled.
                ctxtcdsl2ndnmguaraddress1.Text = ""
                ctxtcdsl2ndnmguaraddress2.Text = ""
                ctxtcdsl2ndnmguaraddress3.Text = ""
                ctxtcdsl2ndnmguarcity.Text = ""
                ctxtcdsl2ndnmguarpin.Text = ""
                lecdsl2ndnmguarcountry.Text = ""
                lecdsl2ndnmguarcountry.EditValue = ""
                ctxtcdsl2ndnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            RecordException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for the third nominee guardian, with the correspondence address of the
    ''' general-info control as the source.
    ''' </summary>
    Private Sub chk3rdnmguardiancorreadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3rdnmguardiancorreadd.CheckedChanged
        Try
            If goMainForm.ModuleLayerID = "" Then
                Exit Sub
            End If
            If chk3rdnmguardiancorreadd.CheckState = CheckState.Checked Then
                If ctxtcdsl3rdnmguarfirstname.Text.Trim = "" Then
                    Dim lopBox As DialogResult = XtraMessageBox.Show(ApplicationMessage.EnterGuardianNameMsg, GSTitleMessage.MandatoryTitle)
                    chk3rdnmguardiancorreadd.CheckState = CheckState.Unchecked
                    Exit Sub
                Else
                    ' If the permanent box was ticked, unticking it runs
                    ' chk3rdnmguardianpermeadd_CheckedChanged, whose Else branch blanks these same
                    ' fields. Doing that before the copy keeps the copied correspondence address
                    ' from being wiped straight away.
                    chk3rdnmguardianpermeadd.CheckState = CheckState.Unchecked
                    ctxtcdsl3rdnmguaraddress1.Text = goMainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdsl3rdnmguaraddress2.Text = goMainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdsl3rdnmguaraddress3.Text = goMainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdsl3rdnmguarcity.Text = goMainForm.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtcdsl3rdnmguarpin.Text = goMainForm.loUsrGenInfo.ctxtGencorrepin.Text
                    lecdsl3rdnmguarcountry.EditValue = goMainForm.loUsrGenInfo.ctxtGencorrecountry.Text
                    lecdsl3rdnmguarcountry.Text = goMainForm.loUsrGenInfo.ctxtGencorrecountry.Text
                    ctxtcdsl3rdnmguardianstate.Text = goMainForm.loUsrGenInfo.leGencorrestate.Text.Trim
                End If
            Else
                ctxtcdsl3rdnmguaraddress1.Text = ""
                ctxtcdsl3rdnmguaraddress2.Text = ""
                ctxtcdsl3rdnmguaraddress3.Text = ""
                ctxtcdsl3rdnmguarcity.Text = ""
                ctxtcdsl3rdnmguarpin.Text = ""
                lecdsl3rdnmguarcountry.Text = ""
                lecdsl3rdnmguarcountry.EditValue = ""
                ctxtcdsl3rdnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            RecordException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the correspondence handler above, copying the permanent address into the third
    ''' nominee guardian's fields.
    ''' </summary>
    Private Sub chk3rdnmguardianpermeadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3rdnmguardianpermeadd.CheckedChanged
        Try
            If goMainForm.ModuleLayerID = "" Then
                Exit Sub
            End If
            If chk3rdnmguardianpermeadd.CheckState = CheckState.Checked Then
                If ctxtcdsl3rdnmguarfirstname.Text.Trim = "" Then
                    Dim lopBox As DialogResult = XtraMessageBox.Show(ApplicationMessage.EnterGuardianNameMsg, GSTitleMessage.MandatoryTitle)
                    chk3rdnmguardianpermeadd.CheckState = CheckState.Unchecked
                    Exit Sub
                Else
                    ' Same ordering as in the correspondence handler: the correspondence box is
                    ' cleared first, so its clearing handler cannot overwrite the permanent
                    ' address copied next.
                    chk3rdnmguardiancorreadd.CheckState = CheckState.Unchecked
                    ctxtcdsl3rdnmguaraddress1.Text = goMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdsl3rdnmguaraddress2.Text = goMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdsl3rdnmguaraddress3.Text = goMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdsl3rdnmguarcity.Text = goMainForm.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtcdsl3rdnmguarpin.Text = goMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                    lecdsl3rdnmguarcountry.EditValue = goMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    lecdsl3rdnmguarcountry.Text = goMainForm.loUsrGenInfo.ctxtGenpermcountry.Text
                    ctxtcdsl3rdnmguardianstate.Text = goMainForm.loUsrGenInfo.leGenpermstate.Text.Trim
                End If
            Else
                ctxtcdsl3rdnmguaraddress1.Text = ""
                ctxtcdsl3rdnmguaraddress2.Text = ""
                ctxtcdsl3rdnmguaraddress3.Text = ""
                ctxtcdsl3rdnmguarcity.Text = ""
                ctxtcdsl3rdnmguarpin.Text = ""
                lecdsl3rdnmguarcountry.Text = ""
                lecdsl3rdnmguarcountry.EditValue = ""
                ctxtcdsl3rdnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            RecordException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three email editors. sender is used late-bound, so Name, Text, EditValue
    ''' and Properties are resolved at run time.
    ''' </summary>
    Private Sub ctxtcdslguardianemail_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslguardianemail.Validating, ctxtcdslcorremail.Validating, ctxtpmsemail.Validating
        Dim loCom As LDcommonFunctions
        Try
            If goMainForm.ModuleLayerID = "" Then
                Exit Sub
            End If

            ' Validation is skipped when GSParameters(16) equals one of these three values and the
            ' general-info control's Text is blank.
            If (GSParameters(16) = ApplicationMessage.EmailErrMsg) Or (GSParameters(16) = ApplicationMessage.EmailNotAvailableMsg) Or (GSParameters(16) = GSProdIdent) Then
                If goMainForm.loUsrGenInfo.Text.Trim = "" Then
                    Exit Sub
                End If
            End If

            ' Editors whose name matches one of these entries may be left empty. A blank value
            ' resets NullText and passes without a format check.
            If (sender.name = ApplicationMessage.CorrEmailMsg) Or (sender.name = ApplicationMessage.GuardianEmailMsg) Or (sender.name = ApplicationMessage.PMSEmailMsg) Or (sender.name = ApplicationMessage.AltEmailMsg) Or (sender.name = ApplicationMessage.OtherEmailMsg) Then
                If sender.Text.Trim = "" Then
                    sender.Properties.NullText = ""
                    Exit Sub
                End If
            End If

            Try
                ' Only text without the separator is checked. Text that contains it passes
                ' unchanged.
                If sender.Text.IndexOf(ApplicationMessage.EmailSeparatorMsg) < 0 Then
                    loCom = New LDcommonFunctions
                    If sender.EditValue.ToString = "" Then
                        Exit Sub
                    End If

                    ' A failed LD_EmailCheck sets e.Cancel, which stops the focus from leaving the
                    ' editor until the value is corrected.
                    If Not (loCom.LD_EmailCheck(sender.Text, True)) Then
                        e.Cancel = True
                        sender.Focus()
                        loCom = Nothing
                        Exit Sub
                    End If
                    ' The raw text is kept in NullText first, and Text is then replaced with what
                    ' LDInitcaps returns for that stored copy.
                    sender.Properties.NullText = sender.Text
                    sender.Text = LDInitcaps(ApplicationMessage.InitcapsMsg, sender.Properties.NullText)
                End If
            Catch ex As Exception
                ' An error in the check is logged here and does not set e.Cancel, so the editor
                ' still loses focus normally.
                RecordException(ex, Nothing)
            End Try
        Catch ex As Exception
            RecordException(ex, Nothing)
        End Try
    End Sub

End Class
