' Keeps the KRA address-proof fields of up to three holders in step as the user moves through
' them. On validation of a correspondence-address field, the value is mirrored into the matching
' permanent-address field whenever the two proof-type lookups hold the same value. State lookups
' set to OTHERS enable a free-text box, and for account types 2 or 3 the chosen state is also
' pushed into the CDSL details control reached through TaskParams. Behaviour also depends on the
' task type id in TaskFields(16). Option Compare Text makes every = string comparison here
' case-insensitive, so "others" matches "OTHERS".
Option Compare Text

Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Tracing
Imports System.Net.Http
Imports CCMService.Entity.CSV_Output
Imports System.Security.Cryptography
Imports GarmeLio.CCM.PERSIST
Imports GarmeLio.CCM.BUSINESS
Imports CCMService.Business
Imports DevExpress.XtraEditors

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the first holder's correspondence reference id is validated. It mirrors the id
    ''' into the permanent reference id when the two proof types match after trimming. It also fills
    ''' the Aadhaar number when the correspondence proof is the Aadhaar document type.
    ''' </summary>
    Private Sub CopyFirstHolderCorrRefId(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtfhkracorrrefid.Validating
        ' The reference id is copied only when both proof lookups already hold a value.
        ' If either is Nothing, nothing is copied.
        If lefhkraPFRAddproof.EditValue IsNot Nothing AndAlso lefhkracorraddressproof.EditValue IsNot Nothing AndAlso lefhkraPFRAddproof.EditValue.ToString.Trim = lefhkracorraddressproof.EditValue.ToString.Trim Then
            ctxtfhkraPFRrefid.Text = ctxtfhkracorrrefid.Text
        End If
        ' Compares the displayed Text of the lookup, not its EditValue, so this depends on the
        ' display member matching the Aadhaar doc type string.
        If lefhkracorraddressproof.Text.ToString.Trim = CCOMMON.CCOMMON.SendDocType().Aadhaar Then
            ' sender is late-bound; it is always ctxtfhkracorrrefid, since that is the only
            ' control wired to this handler.
            ctxtfhkraadharno.Text = sender.Text
        End If
    End Sub

    Private Sub ValidateFirstHolderCorrProofDate(sender As Object, e As ComponentModel.CancelEventArgs) Handles ddpfhkracorrproofdt.Validating
        ' In VB a Nothing string compares equal to "", so both a missing and an empty activity id
        ' leave the handler with no effect.
        If TaskParams.lsActid = "" Then Exit Sub

        ' The mandatory-date rule and the date copy apply to every task type except back-office
        ' ABV and AML check; And evaluates both sides, which is harmless here.
        If (TaskFields(16) <> CCOMMON.Workflow.TaskType.BACK_OFFICE_ABV.Id) _
           And (TaskFields(16) <> CCOMMON.Workflow.TaskType.AML_CHECK.Id) _
           Then
            ' Case-insensitive after Trim, so " personal" also counts as PERSONAL and skips the
            ' rule.
            If Not ctxtfhkraentity.Text.Trim = "PERSONAL" Then 'update only it is not personal/Individual
                Dim ValidationRule As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
                ValidationRule.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                ValidationRule.ErrorText = "Present Address Proof Date Mandatory"
                ' The rule is attached only once this handler has run, so the date becomes
                ' mandatory from the first validation of this field onward.
                DxValidationProvider1.SetValidationRule(ddpfhkracorrproofdt, ValidationRule)
            End If

            ' Uses the same trimmed proof-type match as the reference-id copy, so the permanent
            ' proof date follows the correspondence date only while both proofs are the same
            ' document.
            If lefhkraPFRAddproof.EditValue IsNot Nothing AndAlso lefhkracorraddressproof.EditValue IsNot Nothing AndAlso lefhkraPFRAddproof.EditValue.ToString.Trim = lefhkracorraddressproof.EditValue.ToString.Trim Then
                ddpfhkrapfrproofdt.DateTime = ddpfhkracorrproofdt.DateTime
            End If
        End If
    End Sub

    Private Sub CopySecondHolderAddressProofType(sender As Object, e As ComponentModel.CancelEventArgs) Handles leshkracorraddproof.Validating
        ' A passport choice only shows a message; the permanent proof type is left as it was and
        ' no IPV defaults are filled.
        If leshkracorraddproof.EditValue = CCOMMON.CCOMMON.SendDocType().Passport Then
            Dim msg As Windows.Forms.DialogResult
            msg = DevExpress.XtraEditors.XtraMessageBox.Show("Passport Copy Sharing is Mandatory to Proceed", "KRA INFO Message for " & Me.Text)
        Else
            ' Both EditValue and Text are set so the permanent lookup shows the same entry even
            ' before its data source resolves the value.
            leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue
            leshkrapfraddproof.Text = leshkracorraddproof.Text
            ' For account-update tasks, the second holder's IPV fields are defaulted from the
            ' first holder's IPV date and person name, with a fixed designation and organisation
            ' name.
            If TaskFields(16) = CCOMMON.Workflow.TaskType.ACCOUNT_UPDATE.Id Then
                leshkraipvflag.EditValue = "Yes"
                ddpshkraipvdate.DateTime = ddpfhkraipvdate.DateTime
                ctxtshkraIPVPersonname.Text = ctxtfhkraIPVPersonname.Text
                ctxtshkraIPVDesignation.Text = "OPERATOR"
                ctxtshkraIPVOrgname.Text = "NORTHWIND SERVICES LIMITED"
            End If
        End If

    End Sub

    Private Sub CopySecondHolderProofRefId(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtshkracorrrefid.Validating
        ' An empty correspondence proof type copies nothing.
        If leshkracorraddproof.Text.Trim = "" Then
        Else
            ' Late-bound Object comparison of the two EditValues; the copy happens only when they
            ' are equal.
            If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
                ctxtshkrapfrrefid.Text = ctxtshkracorrrefid.Text
            End If
        End If

    End Sub

    Private Sub CopySecondHolderProofDate(sender As Object, e As ComponentModel.CancelEventArgs) Handles ddpshkracorraddproofdt.Validating
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            ddpshkrapfraddproofdt.DateTime = ddpshkracorraddproofdt.DateTime
        End If
    End Sub

    ''' <summary>
    ''' Validated fires after the Validating handler on the same control, so the permanent-state
    ''' copy has already happened when this toggle runs.
    ''' </summary>
    Private Sub ApplySecondHolderCorrState(sender As Object, e As EventArgs) Handles leshkracorrstate.Validated
        If RTrim(leshkracorrstate.Text) = "OTHERS" Then
            ctxtshkracorrstateother.Enabled = True
        Else
            ctxtshkracorrstateother.Enabled = False
            ' A blank state is skipped so the CDSL second-holder state is not overwritten with an
            ' empty value.
            If TaskParams.lnAccounttype = 2 Or TaskParams.lnAccounttype = 3 Then
                If Trim(leshkracorrstate.Text) = "" Then
                Else
                    TaskParams.loUsrCDSLDetails.ctxtcdslshstate.Text = leshkracorrstate.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the state into the permanent state only while both proof types are equal, matching
    ''' the reference-id and date copies.
    ''' </summary>
    Private Sub CopySecondHolderCorrespondenceState(sender As Object, e As ComponentModel.CancelEventArgs) Handles leshkracorrstate.Validating
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            leshkrapfrstate.EditValue = leshkracorrstate.EditValue
            leshkrapfrstate.Text = leshkracorrstate.Text
        End If
    End Sub

    Private Sub CopySecondHolderCorrCountry(sender As Object, e As ComponentModel.CancelEventArgs) Handles leshkracorrcountry.Validating
        If leshkrapfraddproof.EditValue = leshkracorraddproof.EditValue Then
            leshkrapfrcountry.EditValue = leshkracorrcountry.EditValue
            leshkrapfrcountry.Text = leshkracorrcountry.Text
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the second holder, but the IPV date and person name still come from the first
    ''' holder.
    ''' </summary>
    Private Sub CopyThirdHolderAddressProofType(sender As Object, e As ComponentModel.CancelEventArgs) Handles lethkracorraddproof.Validating
        If lethkracorraddproof.EditValue = CCOMMON.CCOMMON.SendDocType().Passport Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Passport Copy Sharing is Mandatory to Proceed", "KRA INFO Message for " & Me.Text)
        Else
            lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue
            lethkrapfraddproof.Text = lethkracorraddproof.Text
            If TaskFields(16) = CCOMMON.Workflow.TaskType.ACCOUNT_UPDATE.Id Then
                lethkraipvflag.EditValue = "Yes"
                ddpthkraipvdt.DateTime = ddpfhkraipvdate.DateTime
                ctxtthkraIPVPersonname.Text = ctxtfhkraIPVPersonname.Text
                ctxtthkraIPVDesignation.Text = "OPERATOR"
                ctxtthkraIPVOrgname.Text = "NORTHWIND SERVICES LIMITED"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the second holder, there is no blank-proof check, so two empty proof types also count
    ''' as equal and the id is copied.
    ''' </summary>
    Private Sub CopyThirdHolderProofRefId(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtthkracorrrefid.Validating
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            ctxtthkrapfrrefid.Text = ctxtthkracorrrefid.Text
        End If
    End Sub

    Private Sub CopyThirdHolderCorrProofDate(sender As Object, e As ComponentModel.CancelEventArgs) Handles ddpthkracorraddproofdt.Validating
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            ddpthkrapfraddproofdt.DateTime = ddpthkracorraddproofdt.DateTime
        End If
    End Sub

    ''' <summary>
    ''' Third-holder counterpart of the second-holder state toggle; it writes to the CDSL
    ''' third-holder state box.
    ''' </summary>
    Private Sub SetThirdHolderCorrespondenceOtherStateBox(sender As Object, e As EventArgs) Handles lethkracorrstate.Validated
        If RTrim(lethkracorrstate.Text) = "OTHERS" Then
            ctxtthkracorrstateother.Enabled = True
        Else
            ctxtthkracorrstateother.Enabled = False
            If TaskParams.lnAccounttype = 2 Or TaskParams.lnAccounttype = 3 Then
                If Trim(lethkracorrstate.Text) = "" Then
                Else
                    TaskParams.loUsrCDSLDetails.ctxtcdslthstate.Text = lethkracorrstate.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before the Validated toggle on the same lookup.
    ''' </summary>
    Private Sub CopyThirdHolderCorrState(sender As Object, e As ComponentModel.CancelEventArgs) Handles lethkracorrstate.Validating
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            lethkrapfrstate.EditValue = lethkracorrstate.EditValue
            lethkrapfrstate.Text = lethkracorrstate.Text
        End If
    End Sub

    Private Sub CopyThirdHolderCorrespondenceCountry(sender As Object, e As ComponentModel.CancelEventArgs) Handles lethkracorrcountry.Validating
        If lethkrapfraddproof.EditValue = lethkracorraddproof.EditValue Then
            lethkrapfrcountry.EditValue = lethkracorrcountry.EditValue
            lethkrapfrcountry.Text = lethkracorrcountry.Text
        End If
    End Sub

    ''' <summary>
    ''' Copies the other-state text only when both the proof types and the state lookups match. For
    ''' example, both proofs equal to the same document and both states set to OTHERS copies the
    ''' text; differing states leave the permanent text untouched.
    ''' </summary>
    Private Sub CopyFirstHolderCorrOtherState(sender As Object, e As EventArgs) Handles ctxtfhkracorrstateother.Validated
        If lefhkraPFRAddproof.EditValue IsNot Nothing AndAlso lefhkracorraddressproof.EditValue IsNot Nothing AndAlso lefhkraPFRAddproof.EditValue.ToString.Trim = lefhkracorraddressproof.EditValue.ToString.Trim Then
            If lefhkrapfrstate.EditValue IsNot Nothing AndAlso lefhkracorraddressstate.EditValue IsNot Nothing AndAlso lefhkrapfrstate.EditValue.ToString.Trim = lefhkracorraddressstate.EditValue.ToString.Trim Then
                ctxtfhkrapfrstateother.Text = ctxtfhkracorrstateother.Text
            End If
        End If
    End Sub

    Private Sub CopySecondHolderCorrOtherState(sender As Object, e As EventArgs) Handles ctxtshkracorrstateother.Validated
        If leshkrapfraddproof.EditValue IsNot Nothing AndAlso leshkracorraddproof.EditValue IsNot Nothing AndAlso leshkrapfraddproof.EditValue.ToString.Trim = leshkracorraddproof.EditValue.ToString.Trim Then
            If leshkrapfrstate.EditValue IsNot Nothing AndAlso leshkracorrstate.EditValue IsNot Nothing AndAlso leshkrapfrstate.EditValue.ToString.Trim = leshkracorrstate.EditValue.ToString.Trim Then
                ctxtshkrapfrstateother.Text = ctxtshkracorrstateother.Text
            End If
        End If
    End Sub

    Private Sub CopyThirdHolderOtherStateText(sender As Object, e As EventArgs) Handles ctxtthkracorrstateother.Validated
        If lethkrapfraddproof.EditValue IsNot Nothing AndAlso lethkracorraddproof.EditValue IsNot Nothing AndAlso lethkrapfraddproof.EditValue.ToString.Trim = lethkracorraddproof.EditValue.ToString.Trim Then
            If lethkrapfrstate.EditValue IsNot Nothing AndAlso lethkracorrstate.EditValue IsNot Nothing AndAlso lethkrapfrstate.EditValue.ToString.Trim = lethkracorrstate.EditValue.ToString.Trim Then
                ctxtthkrapfrstateother.Text = ctxtthkracorrstateother.Text
            End If

        End If
    End Sub

    ''' <summary>
    ''' Permanent-address counterpart of the OTHERS toggle; it only enables or disables the box and
    ''' pushes nothing to CDSL.
    ''' </summary>
    Private Sub ToggleSecondHolderPermanentOtherState(sender As Object, e As EventArgs) Handles leshkrapfrstate.Validated
        If RTrim(leshkrapfrstate.Text) = "OTHERS" Then
            ctxtshkrapfrstateother.Enabled = True
        Else
            ctxtshkrapfrstateother.Enabled = False
        End If
    End Sub

    Private Sub SetThirdHolderPermanentOtherStateBox(sender As Object, e As EventArgs) Handles lethkrapfrstate.Validated
        If RTrim(lethkrapfrstate.Text) = "OTHERS" Then
            ctxtthkrapfrstateother.Enabled = True
        Else
            ctxtthkrapfrstateother.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the nationality lookup on HandleCreated. The DataSource check stops a recreated
    ''' handle from querying again and adding duplicate columns.
    ''' </summary>
    Private Sub LoadFirstHolderNationalityList(sender As Object, e As EventArgs) Handles lefhkraothernationality.HandleCreated
        Dim selectStringKRANational As String = ""
        Dim errormsg As String = ""
        Try

            If lefhkraothernationality.Properties.DataSource Is Nothing Then

                selectStringKRANational = "SELECT "
                selectStringKRANational &= " THIRDITEM,  FIRSTITEM  FROM "
                ' Only for DBTYPE0 sources is the filter appended, logged and encrypted before the
                ' query is sent; other sources get the query as built.
                If VB_REQ_SOURCE = UserStruct.DBTYPE0 Then
                    VB_REQ_Sp_SELECT = Rnd()
                    selectStringKRANational &= " WHERE FIRSTITEM  is not null AND  SECONDITEM  = '" & VB_REQ_Sp_SELECT

                    Call Logger.WriteLog(LogCategory.Info, "selectStringKRANational : " & selectStringKRANational)
                    selectStringKRANational = CCMService.Common.CommonCryptoEngine.EncryptSql(selectStringKRANational, FundNsePG.VB_REQ_REQ_SOURCE)
                    Call Logger.WriteLog(LogCategory.Info, "selectStringKRANational after Encrypt : " & selectStringKRANational)
                End If


                With lefhkraothernationality
                    ' If the lookup call throws, DataSource stays Nothing, so the next
                    ' HandleCreated tries again.
                    .Properties.DataSource = LookupHelper.GetLookUpValues(selectStringKRANational, DBHost, DBUser, DBNames(0), errormsg, VB_REQ_SOURCE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens; with AutoComplete the user types to select, and Space
                    ' acts as the close-up key.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' FIRSTITEM is the bound value but is hidden below, so only THIRDITEM is shown
                    ' and displayed.
                    Dim imei As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRSTITEM", 20, "STATE"))
                    Dim iAccess As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("THIRDITEM", 20, "STATE CODE"))
                    .Properties.DisplayMember = "THIRDITEM"
                    .Properties.ValueMember = "FIRSTITEM"
                    .Properties.Columns.Item("FIRSTITEM").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Every exception is logged and swallowed, so a failed load leaves the lookup empty
            ' rather than stopping the control.
            Call LogApplicationError(ex, Nothing)
        End Try
    End Sub

End Class
