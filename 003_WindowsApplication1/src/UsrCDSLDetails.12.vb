' Copies a saved address from loUsrMain.loUsrGenInfo into the CDSL SH, TH, nominee and nominee
' guardian address blocks, and records the clearing member's exchange on loUsrMain. Each block has
' a permanent and a correspondence checkbox that work as a pair: checking one unchecks its partner
' and then copies that address, and unchecking clears the block. Every handler returns at once
' while loUsrMain.Cpan is empty, and the address handlers need the block's first name before they
' copy anything. Option Compare Text makes every string comparison here case-insensitive,
' including the empty-string tests and the exchange names.
Option Compare Text
Imports CCMSPanelKYC.My.Resources.Language
Imports TORVEDOR.TemplateLanguage
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' Copies the permanent address from the general info controls into the SH block when checked,
    ''' and clears the SH address fields when unchecked.
    ''' </summary>
    Private Sub chkcdslshaddrasperpermnt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcdslshaddrasperpermnt.CheckedChanged
        ' The Cpan and name checks sit outside the Try, so they run before any field is touched.
        ' With an empty name the message shows for both checking and unchecking, and the SH fields
        ' stay as they were.
        If loUsrMain.Cpan = "" Then
            Exit Sub
        ElseIf Me.ctxtcdslshfirstname.Text.Trim = "" Then
            Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill SH Name Field First !", "CCMS : KYC Pan Entry")
            Exit Sub
        End If
        Try
            If chkcdslshaddrasperpermnt.CheckState = CheckState.Checked Then
                ' The partner box is unchecked before the copy. Changing its CheckState raises
                ' that box's CheckedChanged, so anything its handler does happens before the
                ' permanent values are written.
                chkcdslshaddraspercorre.CheckState = CheckState.Unchecked
                ctxtcdslshaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslshaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslshaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslshcity.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcity.Text
                ' EditValue is set first so the lookup selects the matching entry, and Text is
                ' then set to the same string so the visible text also shows it when no entry
                ' matches.
                lecdslshcountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdslshcountry.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtcdslshpincode.Text = loUsrMain.loUsrGenInfo.ctxtGenpermpin.Text
                ' RTrim removes only trailing spaces from the state lookup's text. Leading spaces
                ' are kept, unlike the nominee and guardian copies, which use Trim.
                ctxtcdslshstate.Text = RTrim(loUsrMain.loUsrGenInfo.leGenpermstate.Text)
            Else
                ' On uncheck only the country's Text is cleared. Its EditValue keeps the last
                ' copied country.
                ctxtcdslshaddress1.Text = ""
                ctxtcdslshaddress2.Text = ""
                ctxtcdslshaddress3.Text = ""
                ctxtcdslshcity.Text = ""
                ctxtcdslshstate.Text = ""
                ctxtcdslshpincode.Text = ""
                lecdslshcountry.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This is the TH version of the copy, using the correspondence address. Its partner is the
    ''' permanent handler below, so the two boxes can never both stay checked.
    ''' </summary>
    Private Sub chkcdslthaddraspercorre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcdslthaddraspercorre.CheckedChanged
        If loUsrMain.Cpan = "" Then
            Exit Sub
        ElseIf Me.ctxtcdslthfirstname.Text.Trim = "" Then
            Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill TH Name Field First !", "CCMS : KYC Pan Entry")
            Exit Sub
        End If
        Try
            If chkcdslthaddraspercorre.CheckState = CheckState.Checked Then
                ' Trace of the order: unchecking the permanent box runs
                ' chkcdslthaddrasperpermnt_CheckedChanged. The name is already known to be filled,
                ' so that handler takes its Else branch and blanks the TH fields. The lines below
                ' then fill them. If this step came after the copy, the copied values would be
                ' wiped.
                chkcdslthaddrasperpermnt.CheckState = CheckState.Unchecked
                ctxtcdslthaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslthaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslthaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslthcity.Text = loUsrMain.loUsrGenInfo.ctxtGencorrecity.Text
                lecdslthcountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdslthcountry.Text = loUsrMain.loUsrGenInfo.ctxtGencorrecountry.Text
                ' The TH pin code goes into ntxtcdslthpincode, not a ctxt control as in the other
                ' blocks.
                ntxtcdslthpincode.Text = loUsrMain.loUsrGenInfo.ctxtGencorrepin.Text
                ctxtcdslthstate.Text = RTrim(loUsrMain.loUsrGenInfo.leGencorrestate.Text)

            Else
                ctxtcdslthaddress1.Text = ""
                ctxtcdslthaddress2.Text = ""
                ctxtcdslthaddress3.Text = ""
                ctxtcdslthcity.Text = ""
                ' As in the SH block, only the country's Text is cleared and its EditValue is left
                ' set.
                lecdslthcountry.Text = ""
                ntxtcdslthpincode.Text = ""
                ctxtcdslthstate.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the TH correspondence handler but reads the permanent-address controls.
    ''' Unchecking its partner first clears the TH block, and the copy then refills it.
    ''' </summary>
    Private Sub chkcdslthaddrasperpermnt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcdslthaddrasperpermnt.CheckedChanged
        If loUsrMain.Cpan = "" Then
            Exit Sub
        ElseIf Me.ctxtcdslthfirstname.Text.Trim = "" Then
            Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill TH Name Field First !", "CCMS : KYC Pan Entry")
            Exit Sub
        End If
        Try
            If chkcdslthaddrasperpermnt.CheckState = CheckState.Checked Then
                chkcdslthaddraspercorre.CheckState = CheckState.Unchecked
                ctxtcdslthaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslthaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslthaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslthcity.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcity.Text
                lecdslthcountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdslthcountry.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text
                ntxtcdslthpincode.Text = loUsrMain.loUsrGenInfo.ctxtGenpermpin.Text
                ctxtcdslthstate.Text = RTrim(loUsrMain.loUsrGenInfo.leGenpermstate.Text)
            Else
                ctxtcdslthaddress1.Text = ""
                ctxtcdslthaddress2.Text = ""
                ctxtcdslthaddress3.Text = ""
                ctxtcdslthcity.Text = ""
                lecdslthcountry.Text = ""
                ntxtcdslthpincode.Text = ""
                ctxtcdslthstate.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' The nominee handlers put the Cpan and name checks inside the Try, so an exception raised
    ''' there also goes to ShowDBError.
    ''' </summary>
    Private Sub chknomineecorreadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknomineecorreadd.CheckedChanged
        Try
            If loUsrMain.Cpan = "" Then
                Exit Sub
            End If
            ' The name is checked before the CheckState is tested. Unchecking with a blank nominee
            ' name therefore shows the message and leaves the copied address in place.
            If ctxtcdslnomineefirstname.Text.Trim = "" Then
                Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill Nominee Name Field First !", "CCMS : KYC Pan Entry")
                Exit Sub
            End If
            If chknomineecorreadd.CheckState = CheckState.Checked Then
                ' Unchecking the permanent box runs chknomineepermadd_CheckedChanged, which clears
                ' the nominee block before the correspondence values are copied in below.
                chknomineepermadd.CheckState = CheckState.Unchecked
                ctxtcdslnomineeaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslnomineeaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslnomineeaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslnomineecity.Text = loUsrMain.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdslnomineepin.Text = loUsrMain.loUsrGenInfo.ctxtGencorrepin.Text
                ' The country is upper-cased before it is assigned. With Option Compare Text in
                ' force, "india" and "INDIA" compare equal here, but the stored EditValue is the
                ' upper-case form.
                lecdslnomineecountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                lecdslnomineecountry.Text = loUsrMain.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                ' Trim removes both leading and trailing spaces from the correspondence state
                ' lookup's text.
                ctxtcdslnomineestate.Text = loUsrMain.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ctxtcdslnomineeaddress1.Text = ""
                ctxtcdslnomineeaddress2.Text = ""
                ctxtcdslnomineeaddress3.Text = ""
                ctxtcdslnomineecity.Text = ""
                ctxtcdslnomineepin.Text = ""
                ' Unlike the SH and TH blocks, both EditValue and Text are cleared for the country
                ' here, so no stale selection stays in the lookup.
                lecdslnomineecountry.EditValue = ""
                lecdslnomineecountry.Text = ""
                ctxtcdslnomineestate.EditValue = ""
                ctxtcdslnomineestate.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This is the permanent-address counterpart of chknomineecorreadd_CheckedChanged. Checking it
    ''' unchecks that box, whose Else branch clears the block before the permanent values are
    ''' written.
    ''' </summary>
    Private Sub chknomineepermadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknomineepermadd.CheckedChanged
        Try
            If loUsrMain.Cpan = "" Then
                Exit Sub
            End If
            If ctxtcdslnomineefirstname.Text.Trim = "" Then
                Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill Nominee Name Field First !", "CCMS : KYC Pan Entry")
                Exit Sub
            End If
            If chknomineepermadd.CheckState = CheckState.Checked Then
                chknomineecorreadd.CheckState = CheckState.Unchecked
                ctxtcdslnomineeaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslnomineeaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslnomineeaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslnomineecity.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdslnomineepin.Text = loUsrMain.loUsrGenInfo.ctxtGenpermpin.Text
                lecdslnomineecountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text.ToUpper
                lecdslnomineecountry.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text.ToUpper
                ' This reads EditValue rather than Text. If the state lookup has no value,
                ' the state is left blank.
                ctxtcdslnomineestate.Text = Convert.ToString(loUsrMain.loUsrGenInfo.leGenpermstate.EditValue).Trim
            Else
                ' Here the state is cleared through Text only, while the correspondence handler
                ' also clears its EditValue.
                ctxtcdslnomineeaddress1.Text = ""
                ctxtcdslnomineeaddress2.Text = ""
                ctxtcdslnomineeaddress3.Text = ""
                ctxtcdslnomineecity.Text = ""
                ctxtcdslnomineepin.Text = ""
                lecdslnomineecountry.EditValue = ""
                lecdslnomineecountry.Text = ""
                ctxtcdslnomineestate.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' In the guardian handlers the name is checked only inside the Checked branch. Unchecking
    ''' therefore always clears the guardian block, even when the guardian name is blank.
    ''' </summary>
    Private Sub chknmguardiancorreadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknmguardiancorreadd.CheckedChanged
        Try
            If loUsrMain.Cpan = "" Then
                Exit Sub
            End If
            If chknmguardiancorreadd.CheckState = CheckState.Checked Then
                If ctxtcdslnmguardianfirstname.Text.Trim = "" Then

                    Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill Nominee Guardian Name Field First !", "CCMS : Nominee Guardian Add")
                    Exit Sub
                End If
                ' Unchecking the permanent box runs chknmguardianpermeadd_CheckedChanged, whose
                ' Else branch blanks the guardian block. This happens before the correspondence
                ' values below are copied.
                chknmguardianpermeadd.CheckState = CheckState.Unchecked
                ctxtcdslnmguardianaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslnmguardianaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslnmguardianaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslnmguardiancity.Text = loUsrMain.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdslnmguardianpin.Text = loUsrMain.loUsrGenInfo.ctxtGencorrepin.Text
                ' Text is set before EditValue here, the reverse of the order used in the other
                ' blocks. Both end up as the upper-cased correspondence country.
                lecdslnmguardiancountry.Text = loUsrMain.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                lecdslnmguardiancountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                ctxtcdslnmguardianstate.Text = loUsrMain.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ctxtcdslnmguardianaddress1.Text = ""
                ctxtcdslnmguardianaddress2.Text = ""
                ctxtcdslnmguardianaddress3.Text = ""
                ctxtcdslnmguardiancity.Text = ""
                ctxtcdslnmguardianpin.Text = ""
                lecdslnmguardiancountry.EditValue = ""
                lecdslnmguardiancountry.Text = ""
                ctxtcdslnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This mirrors the guardian correspondence handler but copies the permanent address. Its
    ''' country is also trimmed before it is upper-cased.
    ''' </summary>
    Private Sub chknmguardianpermeadd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknmguardianpermeadd.CheckedChanged
        Try
            If loUsrMain.Cpan = "" Then
                Exit Sub
            End If
            If chknmguardianpermeadd.CheckState = CheckState.Checked Then
                If ctxtcdslnmguardianfirstname.Text.Trim = "" Then
                    Dim ires As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Sorry, Please Fill Nominee Guardian Name Field First !", "CCMS : Nominee Guardian Add")
                    Exit Sub
                End If
                ' Unchecking the correspondence box runs its handler, which clears the guardian
                ' fields before the permanent values are written.
                chknmguardiancorreadd.CheckState = CheckState.Unchecked
                ctxtcdslnmguardianaddress1.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslnmguardianaddress2.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslnmguardianaddress3.Text = loUsrMain.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslnmguardiancity.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdslnmguardianpin.Text = loUsrMain.loUsrGenInfo.ctxtGenpermpin.Text
                ' Trim runs before ToUpper. For example, " india " becomes "INDIA" for both
                ' EditValue and Text.
                lecdslnmguardiancountry.EditValue = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text.Trim.ToUpper
                lecdslnmguardiancountry.Text = loUsrMain.loUsrGenInfo.ctxtGenpermcountry.Text.Trim.ToUpper
                ctxtcdslnmguardianstate.Text = loUsrMain.loUsrGenInfo.leGenpermstate.Text.Trim()
            Else
                ctxtcdslnmguardianaddress1.Text = ""
                ctxtcdslnmguardianaddress2.Text = ""
                ctxtcdslnmguardianaddress3.Text = ""
                ctxtcdslnmguardiancity.Text = ""
                ctxtcdslnmguardianpin.Text = ""
                lecdslnmguardiancountry.Text = ""
                lecdslnmguardiancountry.EditValue = ""
                ctxtcdslnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslguardianemail_Validated(sender As Object, e As EventArgs) Handles ctxtcdslguardianemail.Validated
        Try
            If loUsrMain.Cpan = "" Then
                Exit Sub
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen exchange name onto loUsrMain.CExchangeid. e.Cancel is never set, so this
    ''' check never stops focus from leaving the lookup.
    ''' </summary>
    Private Sub lecdslclearingmemberexchid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lecdslclearingmemberexchid.Validating
        Try
            If loUsrMain.Cpan = "" Then
                Exit Sub
            End If
            ' Option Compare Text makes these matches case-insensitive. Text "nse" matches the
            ' first test and stores "NSE", while any text other than the three names leaves
            ' CExchangeid at its previous value.
            If lecdslclearingmemberexchid.Text = "NSE" Then
                loUsrMain.CExchangeid = "NSE"
            ElseIf lecdslclearingmemberexchid.Text = "BSE" Then
                loUsrMain.CExchangeid = "BSE"
            ElseIf lecdslclearingmemberexchid.Text = "MCX Equity" Then
                loUsrMain.CExchangeid = "MCX Equity"
            End If
        Catch ex As Exception
            Call ShowDBError(ex, Nothing)
        End Try
    End Sub

End Class
