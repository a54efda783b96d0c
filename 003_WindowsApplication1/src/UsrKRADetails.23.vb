' Option Compare Text makes every string comparison here ignore case, so "Y", "N", "O", "Others"
' and "Individual" match in any case. The handlers keep the first, second and third holders'
' editors consistent as the user leaves each field. When a holder's permanent and correspondence
' proof lookups hold equal values, the correspondence proof reference, date, state and country are
' copied into the matching permanent editors, so the proof types should be chosen before the other
' correspondence fields. When gUserInfo(16) is "04", IPV details and dates are filled from the
' first holder, and some handlers also write into controls on fomain.
Option Compare Text

Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl



#Region "Tab 5 Events for Validation"

#Region "IPV Flag Events"

    ''' <summary>
    ''' One handler serves all three holders' IPV flags, and sender.name selects which holder's
    ''' date, person, designation and organisation editors it touches. A flag value other than "Y"
    ''' or "N" changes nothing.
    ''' </summary>
    Private Sub lefhkraipvflag_Validated(sender As Object, e As EventArgs) Handles lefhkraipvflag.Validated, leshkraipvflag.Validated, lethkraipvflag.Validated

        ' With no applicant loaded, it returns before writing any default or clearing any field.
        If fomain.loc_applicantid = "" Then : Exit Sub : End If
        If sender.editvalue = "Y" Then

            ' Only a blank IPV date gets a default, so a date already entered is kept when the
            ' flag is validated again as "Y".
            If (sender.name = "lefhkraipvflag" AndAlso ddpfhkraipvdate.Text = "") OrElse (sender.name = "leshkraipvflag" AndAlso ddpshkraipvdate.Text = "") OrElse (sender.name = "lethkraipvflag" AndAlso ddpthkraipvdt.Text = "") Then
                ' Format gives a dd-MMM-yyyy string that is converted back to a DateTime on
                ' assignment, so the time part of gCurrentDate is dropped.
                If sender.name = "lefhkraipvflag" Then ddpfhkraipvdate.DateTime = Format(gCurrentDate, "dd-MMM-yyyy")
                If sender.name = "leshkraipvflag" Then ddpshkraipvdate.DateTime = Format(gCurrentDate, "dd-MMM-yyyy")
                If sender.name = "lethkraipvflag" Then ddpthkraipvdt.DateTime = Format(gCurrentDate, "dd-MMM-yyyy")
            End If
            ' Only when gUserInfo(16) is "04": designation, organisation and person name are
            ' overwritten on every "Y" validation, even if the user typed them. The person name is
            ' the trimmed employee name from fomain.loUsrSpecDetails.
            If gUserInfo(16) = "04" Then
                If sender.name = "lefhkraipvflag" Then
                    ctxtfhkraIPVDesignation.Text = "Employee"
                    ctxtfhkraIPVOrgname.Text = "Northwind Registry Services"
                    ctxtfhkraIPVPersonname.Text = fomain.loUsrSpecDetails.ctxtEmployeeName.Text.Trim()
                End If
                If sender.name = "leshkraipvflag" Then
                    ctxtshkraIPVDesignation.Text = "Employee"
                    ctxtshkraIPVOrgname.Text = "Northwind Registry Services"
                    ctxtshkraIPVPersonname.Text = fomain.loUsrSpecDetails.ctxtEmployeeName.Text.Trim()
                End If
                If sender.name = "lethkraipvflag" Then
                    ctxtthkraIPVDesignation.Text = "Employee"
                    ctxtthkraIPVOrgname.Text = "Northwind Registry Services"
                    ctxtthkraIPVPersonname.Text = fomain.loUsrSpecDetails.ctxtEmployeeName.Text.Trim()
                End If
            End If
        ElseIf sender.editvalue = "N" Then
            ' "N" clears all four IPV fields for that holder, so switching the flag back to "Y"
            ' refills the date with the default.
            If sender.name = "lefhkraipvflag" Then
                ddpfhkraipvdate.Text = String.Empty
                ctxtfhkraIPVPersonname.Text = String.Empty
                ctxtfhkraIPVDesignation.Text = String.Empty
                ctxtfhkraIPVOrgname.Text = String.Empty
            End If
            If sender.name = "leshkraipvflag" Then
                ddpshkraipvdate.Text = String.Empty
                ctxtshkraIPVPersonname.Text = String.Empty
                ctxtshkraIPVDesignation.Text = String.Empty
                ctxtshkraIPVOrgname.Text = String.Empty
            End If
            If sender.name = "lethkraipvflag" Then
                ddpthkraipvdt.Text = String.Empty
                ctxtthkraIPVPersonname.Text = String.Empty
                ctxtthkraIPVDesignation.Text = String.Empty
                ctxtthkraIPVOrgname.Text = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing runs for a blank date. A date after today shows a message and sets e.Cancel, which
    ''' keeps focus in the editor. The copying below still runs in that case: "04" copies the date
    ''' to the second and third holders' IPV dates and the KYC declaration date, and "24" copies it
    ''' to the declaration date only.
    ''' </summary>
    Private Sub ddpfhkraipvdate_Validating(sender As Object, e As CancelEventArgs) Handles ddpfhkraipvdate.Validating

        If ddpfhkraipvdate.Text.Equals(String.Empty) Then : Else
            If ddpfhkraipvdate.Text > Now.Date Then
                Dim x As DialogResult = XtraMessageBox.Show("IPV date cannot be future date.", "Information.")
                e.Cancel = True
            End If
            If gUserInfo(16) = "04" Then
                ddpshkraipvdate.DateTime = ddpfhkraipvdate.DateTime
                ddpthkraipvdt.DateTime = ddpfhkraipvdate.DateTime

                ddpkycDeclarationDate.DateTime = ddpfhkraipvdate.DateTime
            End If
            If gUserInfo(16) = "24" Then
                ddpkycDeclarationDate.DateTime = ddpfhkraipvdate.DateTime
            End If
        End If
    End Sub

#End Region

#Region "Correspondence Address Proof Events"

    Private Sub ctxtfhkraCorrRefId_Validating(sender As Object, e As CancelEventArgs) Handles ctxtfhkracorrrefid.Validating

        ' Convert.ToString turns a null EditValue into an empty string. Two empty proof lookups
        ' therefore compare equal and still copy the reference id.
        If Convert.ToString(lefhkraPFRAddproof.EditValue).Trim() = Convert.ToString(lefhkracorraddressproof.EditValue).Trim() Then
            ctxtfhkraPFRrefid.Text = ctxtfhkracorrrefid.Text
        End If
        ' The display text, not the key, is tested. When it reads "Aadhar", the reference id is
        ' also copied into the Aadhar number field.
        If lefhkracorraddressproof.Text.ToString().Trim() = "Aadhar" Then
            ctxtfhkraadharno.Text = sender.editvalue
        End If

    End Sub

    Private Sub ddpfhkracorrproofdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpfhkracorrproofdt.Validating

        ' Nothing happens without a loaded applicant. When gUserInfo(16) is "04" or "24", both the
        ' rule and the date copy are skipped as well.
        If fomain.loc_applicantid = "" Then : Exit Sub : End If
        If gUserInfo(16) <> "04" And gUserInfo(16) <> "24" Then
            ' For any entity other than "Individual", a new not-blank rule is built and attached
            ' to the proof date editor on DxValidationProvider1 each time this runs.
            If ctxtfhkraentity.Text.Trim() <> "Individual" Then
                Dim oDXValidationProvider As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
                oDXValidationProvider.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                oDXValidationProvider.ErrorText = "Correspondence Address Proof Date< Date of Statement of Account."
                DxValidationProvider1.SetValidationRule(ddpfhkracorrproofdt, oDXValidationProvider)
            End If

            ' With matching proof types, the first holder's permanent proof date follows the
            ' correspondence proof date.
            If Convert.ToString(lefhkraPFRAddproof.EditValue).Trim() = Convert.ToString(lefhkracorraddressproof.EditValue).Trim() Then
                ddpfhkrapfrproofdt.DateTime = ddpfhkracorrproofdt.DateTime
            End If
        End If

    End Sub

    Private Sub leshkracorraddproof_Validating(sender As Object, e As CancelEventArgs) Handles leshkracorraddproof.Validating
        ' Choosing "O" only shows a message and copies nothing. Any other value sets the permanent
        ' proof lookup to match, which makes the second holder's later same-proof checks true.
        If leshkracorraddproof.EditValue = "O" Then
            XtraMessageBox.Show("Other Address Proof for Second Holder is not Allowed.", "Information - " & Me.Text())
        Else
            leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue()
            leshkrapfraddproof.Text = leshkracorraddproof.Text
            ' For "04", the second holder is marked as IPV done. It takes the first holder's IPV
            ' date and person name, with fixed designation and organisation values.
            If gUserInfo(16) = "04" Then
                leshkraipvflag.EditValue = "Y"
                ddpshkraipvdate.DateTime = ddpfhkraipvdate.DateTime
                ctxtshkraIPVPersonname.Text = ctxtfhkraIPVPersonname.Text
                ctxtshkraIPVDesignation.Text = "Employee"
                ctxtshkraIPVOrgname.Text = "Northwind Registry Services"
            End If
        End If
    End Sub

    Private Sub ctxtshkraCorrRefId_Validating(sender As Object, e As CancelEventArgs) Handles ctxtshkracorrrefid.Validating
        ' This returns early when the second holder has no correspondence proof, so the reference
        ' id is not copied in that case.
        If leshkracorraddproof.Text.Trim = "" Then : Exit Sub : End If
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            ctxtshkrapfrrefid.Text = ctxtshkracorrrefid.Text
        End If
    End Sub

    Private Sub ddpshkracorraddproofdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpshkracorraddproofdt.Validating
        ' The permanent proof date is overwritten only while both proof lookups hold equal values.
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            ddpshkrapfraddproofdt.DateTime = ddpshkracorraddproofdt.DateTime
        End If
    End Sub


    Private Sub leshkracorrstate_Validated(sender As Object, e As EventArgs) Handles leshkracorrstate.Validated

        ' RTrim ignores trailing spaces. Only "Others" enables the free-text state editor, and any
        ' other state disables it.
        If RTrim(leshkracorrstate.Text) = "Others" Then
            ctxtshkracorrstateother.Enabled = True
        Else
            ctxtshkracorrstateother.Enabled = False
            ' For account types 2 or 3 on fomain.leAcType, a non-blank state is also pushed to the
            ' second-holder state field in fomain.loUsrCDSLDetails.
            If fomain.leAcType.EditValue = 2 Or fomain.leAcType.EditValue = 3 Then
                If Trim(leshkracorrstate.Text) <> "" Then
                    fomain.loUsrCDSLDetails.ctxtcdslshstate.Text = leshkracorrstate.Text
                End If
            End If
        End If

    End Sub

    Private Sub leshkracorrstate_Validating(sender As Object, e As CancelEventArgs) Handles leshkracorrstate.Validating

        ' Validating runs before Validated, so the permanent state is copied before the CDSL state
        ' is set. Both value and text are assigned so the lookup shows the same entry.
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            leshkrapfrstate.EditValue = leshkracorrstate.EditValue()
            leshkrapfrstate.Text = leshkracorrstate.Text
        End If
    End Sub

    Private Sub leshkracorrcountry_Validating(sender As Object, e As CancelEventArgs) Handles leshkracorrcountry.Validating
        ' Same-proof mirroring of country, copying value and text, for the second holder.
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            leshkrapfrcountry.EditValue = leshkracorrcountry.EditValue()
            leshkrapfrcountry.Text = leshkracorrcountry.Text
        End If
    End Sub

    Private Sub lethkracorraddproof_Validating(sender As Object, e As CancelEventArgs) Handles lethkracorraddproof.Validating
        ' This mirrors the second holder's proof handler for the third holder. "O" only shows a
        ' message, and any other value is copied to the permanent proof lookup.
        If lethkracorraddproof.EditValue = "O" Then
            Dim x As DialogResult = XtraMessageBox.Show("Other Address Proof for Third Holder is not Allowed.", "Information - " & Me.Text())
        Else
            lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue()
            lethkrapfraddproof.Text = lethkracorraddproof.Text
            ' For "04", the third holder's IPV flag, date and person name are taken from the first
            ' holder, and designation and organisation are fixed.
            If gUserInfo(16) = "04" Then
                lethkraipvflag.EditValue = "Y"
                ddpthkraipvdt.DateTime = ddpfhkraipvdate.DateTime
                ctxtthkraIPVPersonname.Text = ctxtfhkraIPVPersonname.Text
                ctxtthkraIPVDesignation.Text = "Employee"
                ctxtthkraIPVOrgname.Text = "Northwind Registry Services"
            End If
        End If
    End Sub

    Private Sub ctxtThkraCorrRefId_Validating(sender As Object, e As CancelEventArgs) Handles ctxtthkracorrrefid.Validating
        ' Unlike the second holder's reference handler, there is no blank-proof guard here before
        ' the equality test.
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            ctxtthkrapfrrefid.Text = ctxtthkracorrrefid.Text
        End If
    End Sub

    Private Sub ddpthkracorraddproofdt_Validating(sender As Object, e As CancelEventArgs) Handles ddpthkracorraddproofdt.Validating
        ' Copies the third holder's correspondence proof date into the permanent one while the
        ' proofs match.
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            ddpthkrapfraddproofdt.DateTime = ddpthkracorraddproofdt.DateTime
        End If
    End Sub

    Private Sub lethkracorrstate_Validated(sender As Object, e As EventArgs) Handles lethkracorrstate.Validated
        ' Third-holder counterpart of the state toggle. Account types 2 or 3 copy a non-blank
        ' state into the third-holder CDSL state.
        If RTrim(lethkracorrstate.Text) = "Others" Then
            ctxtthkracorrstateother.Enabled = True
        Else
            ctxtthkracorrstateother.Enabled = False
            If fomain.leAcType.EditValue = 2 Or fomain.leAcType.EditValue = 3 Then
                If Trim(lethkracorrstate.Text) <> "" Then
                    fomain.loUsrCDSLDetails.ctxtcdslthstate.Text = lethkracorrstate.Text
                End If
            End If
        End If
    End Sub

    Private Sub lethkracorrstate_Validating(sender As Object, e As CancelEventArgs) Handles lethkracorrstate.Validating
        ' Third holder's permanent state follows the correspondence state while the proof lookups
        ' match.
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            lethkrapfrstate.EditValue = lethkracorrstate.EditValue()
            lethkrapfrstate.Text = lethkracorrstate.Text
        End If
    End Sub

    Private Sub lethkracorrcountry_Validating(sender As Object, e As CancelEventArgs) Handles lethkracorrcountry.Validating
        ' Third holder's permanent country follows the correspondence country while the proof
        ' lookups match.
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            lethkrapfrcountry.EditValue = lethkracorrcountry.EditValue()
            lethkrapfrcountry.Text = lethkracorrcountry.Text
        End If
    End Sub

#End Region

#End Region
End Class
