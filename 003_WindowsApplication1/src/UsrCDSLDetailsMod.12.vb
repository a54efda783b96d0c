' Keeps the holder, nominee and guardian address fields on this depository details control in step
' with the general-info screen reached through CCMAdapter.CCMApp.loUsrGenInfo, and records the
' chosen clearing-member exchange on CCMAdapter.uceCustBank. Each party has a pair of check boxes:
' one copies the correspondence address and the other the permanent address. Checking one box
' first unchecks its partner, then fills that party's address lines, city, pin, country and state;
' unchecking a box clears those fields. Every handler returns at once when CCMApp.DefaultScope is
' empty, and a copy is refused with a message box when the party's first name is blank. Option
' Compare Text makes every = string comparison here case-insensitive.
Option Compare Text
Imports CCM.AppInfrastructure

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Copies the correspondence address into the holder fields. The DefaultScope and first-name
    ''' checks run before the box's state is read, so with a blank first name neither checking nor
    ''' unchecking touches the fields, and the box keeps whatever state the user gave it.
    ''' </summary>
    Private Sub chkcdslthaddraspercorre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslthaddraspercorre.CheckedChanged
        If CCMAdapter.CCMApp.DefaultScope = "" Then
            Exit Sub
        End If
        If ctxtcdslthfirstname.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the First Name to Continue with the Nominee Details", "Tradepro")
            Exit Sub
        End If

        Try
            If chkcdslthaddraspercorre.CheckState = CheckState.Checked Then
                ' The partner box is unchecked before any field is filled. If it was checked, this
                ' raises chkcdslthaddrasperpermnt_CheckedChanged, whose Unchecked branch blanks
                ' these same fields, so doing it afterwards would wipe the address just copied. If
                ' it was already unchecked, no event fires.
                chkcdslthaddrasperpermnt.CheckState = CheckState.Unchecked
                ctxtcdslthaddress1.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslthaddress2.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslthaddress3.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslthcity.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecity.Text
                ' The country name goes into both the lookup's EditValue and its Text with its
                ' case unchanged, whereas the nominee and guardian copies upper-case it.
                lecdslthcountry.EditValue = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdslthcountry.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecountry.Text
                ntxtcdslthpincode.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrepin.Text
                ' RTrim drops only trailing spaces, so a state of "  AB  " arrives as "  AB"; the
                ' nominee and guardian copies use Trim and would give "AB".
                ctxtcdslthstate.Text = RTrim(CCMAdapter.CCMApp.loUsrGenInfo.leGencorrestate.Text)

            Else
                ' Also reached when the partner handler unchecks this box. In this branch the
                ' country lookup's Text is blanked, but its EditValue is not assigned.
                ctxtcdslthaddress1.Text = ""
                ctxtcdslthaddress2.Text = ""
                ctxtcdslthaddress3.Text = ""
                ctxtcdslthcity.Text = ""
                lecdslthcountry.Text = ""
                ntxtcdslthpincode.Text = ""
                ctxtcdslthstate.Text = ""
            End If

        Catch ex As Exception
            CCMAdapter.ShowError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the correspondence handler but reads the permanent-address controls of loUsrGenInfo.
    ''' The same guards, clearing behaviour and uncheck-then-fill order apply.
    ''' </summary>
    Private Sub chkcdslthaddrasperpermnt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslthaddrasperpermnt.CheckedChanged
        If CCMAdapter.CCMApp.DefaultScope = "" Then
            Exit Sub
        End If
        If ctxtcdslthfirstname.Text.Trim = "" Then
            Dim ldres As Windows.Forms.DialogResult
            ldres = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the First Name to Continue with the Nominee Details", "Tradepro")
            Exit Sub
        End If

        Try
            If chkcdslthaddrasperpermnt.CheckState = CheckState.Checked Then
                ' Unchecking the partner first lets its handler clear the fields before this
                ' handler fills them, so the copied address survives.
                chkcdslthaddraspercorre.CheckState = CheckState.Unchecked
                ctxtcdslthaddress1.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslthaddress2.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslthaddress3.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslthcity.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcity.Text
                lecdslthcountry.EditValue = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdslthcountry.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcountry.Text
                ntxtcdslthpincode.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermpin.Text
                ctxtcdslthstate.Text = RTrim(CCMAdapter.CCMApp.loUsrGenInfo.leGenpermstate.Text)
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
            CCMAdapter.ShowError(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the correspondence address into the nominee fields. Exit Try leaves the protected
    ''' block and falls straight to End Sub, so an empty DefaultScope ends the handler just as Exit
    ''' Sub would. The nominee first-name check comes before the state test, so a blank name blocks
    ''' clearing as well as copying.
    ''' </summary>
    Private Sub chknomineecorreadd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknomineecorreadd.CheckedChanged
        Try
            If CCMAdapter.CCMApp.DefaultScope = "" Then
                Exit Try
            End If

            If ctxtcdslnomineefirstname.Text.Trim = "" Then
                Dim loRes As Windows.Forms.DialogResult
                loRes = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the First Nominee Name to Transfer the Nominee Address", "Tradepro")
                Exit Sub
            End If
            If chknomineecorreadd.CheckState = CheckState.Checked Then
                ' Same ordering as for the holder: the partner handler clears the nominee fields
                ' first, then this branch refills them.
                chknomineepermadd.CheckState = CheckState.Unchecked
                ctxtcdslnomineeaddress1.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdslnomineeaddress2.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdslnomineeaddress3.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdslnomineecity.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdslnomineepin.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrepin.Text
                ' UCase upper-cases the copied country, so "abc" becomes "ABC" in both EditValue
                ' and Text.
                lecdslnomineecountry.EditValue = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecountry.Text)
                lecdslnomineecountry.Text = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecountry.Text)
                ctxtcdslnomineestate.Text = CCMAdapter.CCMApp.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ctxtcdslnomineeaddress1.Text = ""
                ctxtcdslnomineeaddress2.Text = ""
                ctxtcdslnomineeaddress3.Text = ""
                ctxtcdslnomineecity.Text = ""
                ctxtcdslnomineepin.Text = ""
                ' Both EditValue and Text are reset, for the country lookup and for the state
                ' control.
                lecdslnomineecountry.EditValue = ""
                lecdslnomineecountry.Text = ""
                ctxtcdslnomineestate.EditValue = ""
                ctxtcdslnomineestate.Text = ""
            End If
        Catch ex As Exception
            CCMAdapter.ShowError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Permanent-address counterpart for the nominee. The ElseIf chain makes the blank-name
    ''' message, the copy and the clear mutually exclusive, which behaves the same as the separate
    ''' If with Exit Sub in the correspondence handler.
    ''' </summary>
    Private Sub chknomineepermadd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknomineepermadd.CheckedChanged
        Try
            If CCMAdapter.CCMApp.DefaultScope = "" Then
                Exit Try
            End If

            If ctxtcdslnomineefirstname.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the First Nominee Name to Transfer the Nominee Address", "Tradepro")
                Exit Sub

            ElseIf chknomineepermadd.CheckState = CheckState.Checked Then
                chknomineecorreadd.CheckState = CheckState.Unchecked
                ctxtcdslnomineeaddress1.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslnomineeaddress2.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslnomineeaddress3.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslnomineecity.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdslnomineepin.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermpin.Text
                ' The permanent country is upper-cased without trimming, so any surrounding spaces
                ' are kept.
                lecdslnomineecountry.EditValue = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcountry.Text)
                lecdslnomineecountry.Text = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcountry.Text)
                ' This branch reads EditValue, unlike the others, which read Text. If the
                ' permanent state lookup has no value, the nominee state is left empty.
                ctxtcdslnomineestate.Text = Convert.ToString(CCMAdapter.CCMApp.loUsrGenInfo.leGenpermstate.EditValue).Trim
            Else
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
            CCMAdapter.ShowError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the correspondence address into the guardian fields. Unlike the holder and nominee
    ''' handlers, the first-name check sits inside the Checked branch. Unchecking therefore always
    ''' clears the guardian fields, even when the guardian first name is blank; only checking with a
    ''' blank name is refused.
    ''' </summary>
    Private Sub chknmguardiancorreadd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknmguardiancorreadd.CheckedChanged
        Try
            If CCMAdapter.CCMApp.DefaultScope = "" Then
                Exit Try
            End If

            If chknmguardiancorreadd.CheckState = CheckState.Checked Then

                If ctxtcdslnmguardianfirstname.Text.Trim = "" Then

                    Dim resp As Windows.Forms.DialogResult
                    resp = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the First Guardian Name to Transfer the Guardian Address", "Tradepro")
                    Exit Sub
                Else
                    ' Unchecking the permanent box first runs its Else branch, which clears these
                    ' fields; its name check applies only when checking. This copy then fills the
                    ' fields.
                    chknmguardianpermeadd.CheckState = CheckState.Unchecked
                    ctxtcdslnmguardianaddress1.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdslnmguardianaddress2.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdslnmguardianaddress3.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdslnmguardiancity.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtcdslnmguardianpin.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrepin.Text
                    ' Text is set before EditValue here, the reverse of the other copies; both end
                    ' up holding the upper-cased country.
                    lecdslnmguardiancountry.Text = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecountry.Text)
                    lecdslnmguardiancountry.EditValue = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGencorrecountry.Text)
                    ctxtcdslnmguardianstate.Text = CCMAdapter.CCMApp.loUsrGenInfo.leGencorrestate.Text.Trim
                End If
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
            CCMAdapter.ShowError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Permanent-address counterpart for the guardian, with the name check again placed only on the
    ''' checking path.
    ''' </summary>
    Private Sub chknmguardianpermeadd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknmguardianpermeadd.CheckedChanged
        Try
            If CCMAdapter.CCMApp.DefaultScope = "" Then
                Exit Try
            End If
            If chknmguardianpermeadd.CheckState = CheckState.Checked Then
                If ctxtcdslnmguardianfirstname.Text.Trim = "" Then
                    Dim resp As Windows.Forms.DialogResult
                    resp = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the First Guardian Name to Transfer the Guardian Address", "Tradepro")
                    Exit Sub

                Else
                    chknmguardiancorreadd.CheckState = CheckState.Unchecked
                    ctxtcdslnmguardianaddress1.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdslnmguardianaddress2.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdslnmguardianaddress3.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdslnmguardiancity.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtcdslnmguardianpin.Text = CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermpin.Text
                    ' The permanent country is trimmed before upper-casing, so " abc " becomes
                    ' "ABC"; the other copies keep any surrounding spaces.
                    lecdslnmguardiancountry.EditValue = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcountry.Text.Trim())
                    lecdslnmguardiancountry.Text = UCase(CCMAdapter.CCMApp.loUsrGenInfo.ctxtGenpermcountry.Text.Trim())
                    ctxtcdslnmguardianstate.Text = CCMAdapter.CCMApp.loUsrGenInfo.leGenpermstate.Text.Trim()
                End If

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
            CCMAdapter.ShowError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs after the guardian email control validates. Beyond the DefaultScope test it changes no
    ''' state, and any exception goes to CCMAdapter.ShowError.
    ''' </summary>
    Private Sub ctxtcdslguardianemail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslguardianemail.Validated

        Try
            If CCMAdapter.CCMApp.DefaultScope = "" Then
                Exit Try

            End If
        Catch ex As Exception
            CCMAdapter.ShowError(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' When focus leaves the lookup, records the chosen clearing-member exchange in
    ''' CCMAdapter.uceCustBank.CExchangeid. e.Cancel is never set, so this validation never holds
    ''' focus.
    ''' </summary>
    Private Sub lecdslclearingmemberexchid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslclearingmemberexchid.Validating

        Try
            If CCMAdapter.CCMApp.DefaultScope = "" Then
                Exit Try

            End If
            ' Under Option Compare Text these tests ignore case, so a label typed in different
            ' casing still matches, and the stored value takes the literal's casing. Text that
            ' matches none of the three labels leaves CExchangeid unchanged.
            If lecdslclearingmemberexchid.Text = "NSE (NATIONAL STOCK EXCHANGE)" Then
                CCMAdapter.uceCustBank.CExchangeid = "NSE (NATIONAL STOCK EXCHANGE)"
            ElseIf lecdslclearingmemberexchid.Text = "DSE (DELHI STOCK EXCHANGE)" Then
                CCMAdapter.uceCustBank.CExchangeid = "DSE (DELHI STOCK EXCHANGE)"
            ElseIf lecdslclearingmemberexchid.Text = "CDSL (Central Depository Service (India) Limited)" Then
                CCMAdapter.uceCustBank.CExchangeid = "CDSL (Central Depository Service (India) Limited)"
            End If

        Catch ex As Exception
            CCMAdapter.ShowError(ex, Nothing)
        End Try
    End Sub
End Class
