' Copies the general-info residence phone and mobile number into the matching fields on the
' customer master form's other detail controls once the user leaves each box. Both Validated
' handlers do nothing while frmCustMaster.cClntCategory is empty. After that, the trimmed account
' type text in frmCustMaster.leAcType decides which target controls are updated. When cloading
' equals String217, an NSDL value that differs is overwritten only after a Yes/No prompt;
' otherwise it is overwritten silently. Option Compare Text makes every = and <> string comparison
' here case-insensitive, including the account type checks.
Option Compare Text

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub ctxtGenresidence_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtGenresidence.Validated
        If frmCustMaster.cClntCategory = "" Then
            Exit Sub
        End If

        ' The LD telephone takes the trimmed residence number on every validation once a category
        ' is set; only the NSDL telephone depends on the account type.
        frmCustMaster.loUsrLDDetails.ctxtcontactinfotelephone1.Text = ctxtGenresidence.Text.Trim

        If frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String064 Or _
        frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String065 Or _
        frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String066 Or _
        frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String067 Then
            ' The two modes give different NSDL values: with STD 022 and residence 24567890, the
            ' String217 mode compares and offers 02224567890, while the other mode compares and
            ' writes only 24567890.
            If cloading = My.Resources.Resource.String217 Then
                ' The value compared and copied is the STD number followed by the residence
                ' number.
                If frmCustMaster.loUsrNSDLDetails.ctxtnsdltelephone.Text.Trim <> ctxtGenisdstdno.Text.Trim & ctxtGenresidence.Text.Trim Then
                    ' Answering No leaves the NSDL telephone unchanged and nothing else is
                    ' touched.
                    If DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.Resource.String547, Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        frmCustMaster.loUsrNSDLDetails.ctxtnsdltelephone.Text = CStr(ctxtGenisdstdno.Text.Trim & ctxtGenresidence.Text.Trim)
                    End If

                End If
            Else
                ' The NSDL text is compared untrimmed, so spaces around it cause a rewrite even
                ' when the digits match.
                If frmCustMaster.loUsrNSDLDetails.ctxtnsdltelephone.Text <> ctxtGenresidence.Text.Trim Then
                    frmCustMaster.loUsrNSDLDetails.ctxtnsdltelephone.Text = CStr(ctxtGenresidence.Text.Trim)
                End If

                Exit Sub
            End If
        End If
    End Sub

    Friend Sub ctxtGenmobileno_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtGenmobileno.Validated
        If frmCustMaster.cClntCategory = "" Then
            Exit Sub
        End If

        Try
            ' An empty AccessibleDescription on the mobile box selects the clearing path. That
            ' path runs only when M_chkduplicateclntmobileno is True; with False the handler
            ' changes nothing.
            If ctxtGenmobileno.Properties.AccessibleDescription = "" Then
                If frmCustMaster.M_chkduplicateclntmobileno = True Then
                    ' Each incoming number is reset together with its AccessibleDescription, so a
                    ' target's text and description always change as a pair.
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno1.Text = ""
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno2.Text = ""
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno3.Text = ""
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno1.Properties.AccessibleDescription = ""
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno2.Properties.AccessibleDescription = ""
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno3.Properties.AccessibleDescription = ""
                    ' String065 matches both checks below, so both sets of copies are cleared for
                    ' that account type.
                    If frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String068 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String065 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String069 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String067 Then
                        frmCustMaster.loUsrCDSLDetails.ctxtcdslmobile1.Text = ""
                        frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Text = ""
                        frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Properties.AccessibleDescription = ""
                        frmCustMaster.loUsrCDSLDetails.chkcdslallwsms.CheckState = CheckState.Unchecked
                    End If
                    If frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String064 Or _
                 frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String065 Or _
                 frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String066 Or _
                 frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String067 Then
                        frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Text = ""
                        frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ""
                    End If
                    ' WAP services is unchecked for every account type on the clearing path; the
                    ' copy path sets it to Checked instead.
                    frmCustMaster.loUsrLDDetails.chkenablewapservices.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
            Else

                ' If the description is set but the text is blank, nothing is copied. Otherwise
                ' the four LD fields take the text exactly as typed, whatever its length, along
                ' with its description.
                If ctxtGenmobileno.Text.Trim <> "" Then
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno1.Text = ctxtGenmobileno.Text
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno2.Text = ctxtGenmobileno.Text
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno3.Text = ctxtGenmobileno.Text
                    frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Text = ctxtGenmobileno.Text

                    frmCustMaster.loUsrLDDetails.ctxtincomiingno1.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno2.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                    frmCustMaster.loUsrLDDetails.ctxtincomiingno3.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                    frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription


                    ' String065 and String067 match both checks below, so their CDSL and NSDL
                    ' copies are both updated.
                    If frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String068 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String065 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String069 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String067 Then
                        ' Only values whose trimmed length is 10 or 12 reach the CDSL mobile and
                        ' overwrite the LD contact mobile set above. Any other length leaves the
                        ' CDSL mobile as it was, yet CDSL SMS is still checked. The 10 branch
                        ' copies untrimmed text, so ' 9876543210' trims to 10 and is stored with
                        ' its leading space; the 12 branch stores trimmed text and description.
                        If ctxtGenmobileno.Text.Trim.Length = 10 Then
                            frmCustMaster.loUsrCDSLDetails.ctxtcdslmobile1.Text = ctxtGenmobileno.Text
                            frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Text = ctxtGenmobileno.Text
                            frmCustMaster.loUsrCDSLDetails.ctxtcdslmobile1.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                            frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                        ElseIf ctxtGenmobileno.Text.Trim.Length = 12 Then
                            frmCustMaster.loUsrCDSLDetails.ctxtcdslmobile1.Text = ctxtGenmobileno.Text.Trim
                            frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Text = ctxtGenmobileno.Text.Trim
                            frmCustMaster.loUsrCDSLDetails.ctxtcdslmobile1.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription.Trim
                            frmCustMaster.loUsrLDDetails.ctxtldcontactinfomobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription.Trim
                        End If
                        frmCustMaster.loUsrCDSLDetails.chkcdslallwsms.CheckState = CheckState.Checked
                    End If
                    If frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String064 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String065 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String066 Or _
                    frmCustMaster.leAcType.Text.Trim = My.Resources.Resource.String067 Then
                        ' For NSDL, the decision to copy rests on whether the trimmed descriptions
                        ' differ, not the visible text. A changed number whose description still
                        ' matches the NSDL one is left alone.
                        If cloading = My.Resources.Resource.String217 Then
                            If frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription.Trim <> ctxtGenmobileno.Properties.AccessibleDescription.Trim Then
                                ' Answering No keeps the old NSDL mobile and description. The NSDL
                                ' SMS flag below is still set to Checked.
                                If DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.Resource.String548, Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Text = ctxtGenmobileno.Text
                                    frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                                End If

                            End If
                        Else
                            If frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription.Trim <> ctxtGenmobileno.Properties.AccessibleDescription.Trim Then
                                frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Text = ctxtGenmobileno.Text
                                frmCustMaster.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                            End If
                        End If
                        ' The NSDL SMS flag is checked on every pass through this account type
                        ' block, whether or not the mobile was copied.
                        frmCustMaster.loUsrNSDLDetails.chknsdlsmsflag.CheckState = CheckState.Checked
                    End If
                    ' WAP services is enabled for every account type once a non-blank mobile has
                    ' been copied into the LD fields.
                    frmCustMaster.loUsrLDDetails.chkenablewapservices.CheckState = CheckState.Checked
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Any exception raised while updating the other controls is caught here and passed to
            ' tcCatch with Nothing as its second argument, so it does not escape the Validated
            ' event. Updates made before the failure stay in place.
            tcCatch(ex, Nothing)
        End Try

    End Sub


End Class
