' Keeps a customer's depository detail screens in step with the general-information screen: as
' each contact or name field is validated, its value is copied into the matching field on the NSDL
' or CDSL detail control held by frmmain. Account types 4, 5, 6 and 7 reach the NSDL control, and
' 2, 3, 6 and 7 reach the CDSL control, so types 6 and 7 update both. When gAppName is CCMNSDL,
' NSDL changes are offered through a Yes/No prompt instead of being written straight away. Option
' Compare Text makes every string comparison here, including the gAppName checks, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CDSLTransactionapi.ChilkatDotNet4   'chilkat
Imports DevExpress.XtraPdfViewer
Imports Oracle.ManagedDataAccess.Client
Imports ZENSATRO.CCMCOMMON

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub ctxtGenresidence_Validated(sender As Object, e As EventArgs) Handles ctxtGenresidence.Validated
        ' Nothing is copied until a customer id is set on frmmain.
        If frmmain.cdfCustId = "" Then Return

        If frmmain.lnAccounttype = 5 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 4 Or frmmain.lnAccounttype = 6 Then
            If gAppName = "CCMNSDL" Then
                ' Under CCMNSDL the NSDL telephone is treated as the ISD/STD code followed by the
                ' residence number, so that joined string is what is compared and written; other
                ' apps compare and copy the bare residence number.
                If frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text.Trim <> ctxtGenisdstdno.Text.Trim & sender.Text.Trim Then
                    If XtraMessageBox.Show("Update NSDL Residence Telephone No.?", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text = ctxtGenisdstdno.Text.Trim & sender.Text.Trim
                    End If
                End If
            Else
                If frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text <> sender.Text.Trim Then
                    frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text = sender.Text.Trim
                End If
            End If
        End If
    End Sub

    Friend Sub ctxtGenmobileno_Validated(sender As Object, e As EventArgs) Handles ctxtGenmobileno.Validated
        If frmmain.cdfCustId = "" Then Return
        Try
            ' AccessibleDescription holds the field's underlying value. When it equals
            ' ModifiedFields.MobileNo and clientzip is set, both depository mobile fields are
            ' blanked and CDSL SMS is unchecked. If clientzip is false in that case, the handler
            ' does nothing.
            If ctxtGenmobileno.Properties.AccessibleDescription = ModifiedFields.MobileNo Then
                If frmmain.clientzip Then
                    If frmmain.lnAccounttype = 3 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 2 Or frmmain.lnAccounttype = 6 Then
                        frmmain.loUsrCDSLDetails.ctxtcdslmobile1.Text = ""
                        frmmain.loUsrCDSLDetails.chkcdslallwsms.CheckState = CheckState.Unchecked
                    End If
                    If frmmain.lnAccounttype = 5 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 4 Or frmmain.lnAccounttype = 6 Then
                        frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Text = ""
                        frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ""
                    End If
                    Return
                End If
            Else
                If ctxtGenmobileno.Text.Trim <> "" Then
                    If frmmain.lnAccounttype = 3 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 2 Or frmmain.lnAccounttype = 6 Then
                        ' CDSL receives the number only at a trimmed length of 10 or 12. For
                        ' example, " 9876543210 " trims to 10 and is copied untrimmed. Any other
                        ' length leaves the CDSL field alone, yet SMS is still checked below.
                        If ctxtGenmobileno.Text.Trim.Length = 10 Then
                            frmmain.loUsrCDSLDetails.ctxtcdslmobile1.Text = ctxtGenmobileno.Text
                            frmmain.loUsrCDSLDetails.ctxtcdslmobile1.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                        ElseIf ctxtGenmobileno.Text.Trim.Length = 12 Then
                            frmmain.loUsrCDSLDetails.ctxtcdslmobile1.Text = ctxtGenmobileno.Text.Trim
                            frmmain.loUsrCDSLDetails.ctxtcdslmobile1.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription.Trim
                        End If
                        frmmain.loUsrCDSLDetails.chkcdslallwsms.CheckState = CheckState.Checked
                    End If
                    If frmmain.lnAccounttype = 5 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 4 Or frmmain.lnAccounttype = 6 Then
                        If gAppName = "CCMNSDL" Then
                            ' A change on the NSDL side is detected by comparing
                            ' AccessibleDescription values, not the displayed text.
                            If frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription.Trim <> ctxtGenmobileno.Properties.AccessibleDescription.Trim Then
                                If XtraMessageBox.Show("Update NSDL Mobile No.?", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                    frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Text = ctxtGenmobileno.Text
                                    frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                                End If
                            End If
                        Else
                            If frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription.Trim <> ctxtGenmobileno.Properties.AccessibleDescription.Trim Then
                                frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Text = ctxtGenmobileno.Text
                                frmmain.loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription
                            End If
                        End If
                        ' The NSDL SMS flag is set whenever the mobile is non-blank, even if the
                        ' user answered No to the prompt.
                        frmmain.loUsrNSDLDetails.chknsdlsmsflag.CheckState = CheckState.Checked
                    End If
                End If
            End If

        Catch ex As Exception
            ' Failures are logged and not rethrown, so a fault in one target control leaves later
            ' assignments undone.
            LogError(ex, Nothing)
        End Try
    End Sub

    Friend Sub ctxtGenofficeno_Validated(sender As Object, e As EventArgs) Handles ctxtGenofficeno.Validated
        Try
            If frmmain.cdfCustId = "" Then Return
            If frmmain.lnAccounttype = 5 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 4 Or frmmain.lnAccounttype = 6 Then
                ' The office number only fills an empty NSDL telephone, so a number already there
                ' is never overwritten. Because that field is empty at this point, the CCMNSDL
                ' prompt appears only when the office number is non-blank.
                If frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text.Trim = "" Then
                    If gAppName = "CCMNSDL" Then
                        If frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text.Trim <> sender.Text.Trim Then
                            If XtraMessageBox.Show("Update NSDL Residence Telephone No.?", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text = sender.Text.Trim
                            End If
                        End If
                    Else
                        frmmain.loUsrNSDLDetails.ctxtnsdltelephone.Text = sender.Text.Trim
                    End If
                End If
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Friend Sub ctxtGenmiddlename_Validated(sender As Object, e As EventArgs) Handles ctxtGenmiddlename.Validated
        Try

            ' Unlike the other handlers, this one has no customer-id guard. The NSDL short name is
            ' built from the first name alone, cut to 16 characters: a 20-character first name
            ' keeps its first 16, and a 9-character one is copied whole.
            If frmmain.lnAccounttype = 5 Or frmmain.lnAccounttype = 7 Or frmmain.lnAccounttype = 4 Or frmmain.lnAccounttype = 6 Then
                If ctxtGenfirstname.Text.Trim.Length >= 16 Then
                    frmmain.loUsrNSDLDetails.ctxtnsdlshortname.Text = ctxtGenfirstname.Text.Trim.Substring(0, 16)
                Else
                    frmmain.loUsrNSDLDetails.ctxtnsdlshortname.Text = ctxtGenfirstname.Text.Trim
                End If
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


End Class
