' Validates two fields on the general-info control and copies their values into the sibling detail
' controls reached through CCMSharedMemory. Both handlers return at once when
' CCMSharedMemory.SearchText is empty, so they only act while that shared value is set. The
' ISD/STD handler checks length and, when a setting is on, a non-zero value. The prefix handler
' derives a gender from the prefix and pushes it into the LD, CDSL and KRA controls according to
' the account type. Option Compare Text makes every string "=" here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Validation Part"
    Private Sub ctxtGenisdstdno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGenisdstdno.Validating
        Try
            If CCMSharedMemory.SearchText = "" Then Exit Sub

            If ctxtGenisdstdno.Text = "" Then Exit Sub
            ' Len counts characters, so with MaxLength 5 the text "123456" (6) shows the message
            ' and sets e.Cancel, which keeps focus in the box.
            If ctxtGenisdstdno.Properties.MaxLength < Len(ctxtGenisdstdno.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(AppMessages.InvalidLen01 & ctxtGenisdstdno.Properties.MaxLength & AppMessages.InvalidLen02, AppMessages.SysAdmin_Header)
                e.Cancel = True
                ctxtGenisdstdno.Focus()
                Exit Sub
            End If
            ' The setting is compared as text, so under Option Compare Text "true" also matches.
            ' Val reads only leading digits: "0" and "abc" both give 0 and are rejected, while
            ' "12ab" gives 12 and passes.
            If arrSettings(16) = "True" Then
                If Val(ctxtGenisdstdno.Text) = 0 Then
                    Dim getmbox As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(AppMessages.genmst02, AppMessages.SysAdmin_Header)
                    e.Cancel = True
                    ctxtGenisdstdno.Focus()
                    Exit Sub
                End If
            End If
            ' The value is copied only after both checks pass. It is trimmed here, although the
            ' length check above counted the untrimmed text.
            CCMSharedMemory.loUsrLDDetails.ctxtcontactinfoisdstdno.Text = sender.Text.Trim
            ' This test uses intclienttype, not leAcType as the prefix handler does.
            If intclienttype = 2 Or intclienttype = 3 Or intclienttype = 6 Or intclienttype = 7 Then
                CCMSharedMemory.loUsrCDSLDetails.ctxtcdslIsdNo1.Text = ctxtGenisdstdno.Text.Trim
            End If
        Catch ex As Exception
            ' Exceptions are shown, not rethrown, and e.Cancel stays false, so focus can still
            ' leave the box.
            showerror(ex, Nothing)
        End Try
    End Sub

    Private Sub leGenprefix_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leGenprefix.Validating
        If CCMSharedMemory.SearchText = "" Then Exit Sub
        Try
            ' Types 2, 3, 6 and 7 update the CDSL and LD gender controls. Types 1, 4 and 5 update
            ' only LD and KRA. Any other value skips both branches.
            If CCMSharedMemory.leAcType.EditValue = 2 Or CCMSharedMemory.leAcType.EditValue = 3 _
                 Or CCMSharedMemory.leAcType.EditValue = 6 Or CCMSharedMemory.leAcType.EditValue = 7 Then

                ' These handlers receive this event's sender and e, so any Cancel they set applies
                ' to leaving leGenprefix.
                CCMSharedMemory.loUsrLDDetails.leldgender_Validating(sender, e)

                CCMSharedMemory.loUsrCDSLDetails.lecdslsex_Validating(sender, e)
                CCMSharedMemory.loUsrCDSLDetails.cTxtcdsltitle.EditValue = leGenprefix.Text
                CCMSharedMemory.loUsrCDSLDetails.cTxtcdsltitle.Text = leGenprefix.Text
                ' The CDSL sex validation runs a second time, after the title has been copied
                ' across.
                CCMSharedMemory.loUsrCDSLDetails.lecdslsex_Validating(sender, e)


                ' The mapping is: prefix 0 or 1 gives gender 0, prefix 2 or 3 gives gender 2, and
                ' prefix 4 gives gender 1. Any other prefix leaves the gender fields as they were.
                If leGenprefix.Text.Trim = AppMessages.prefix_0_id.ToString Or leGenprefix.Text.Trim = AppMessages.prefix_1_id.ToString Then
                    CCMSharedMemory.loUsrCDSLDetails.lecdslsex.EditValue = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrCDSLDetails.lecdslsex.Text = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.Text = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrKRADetails.lefhkragender.EditValue = AppMessages.gender_0_id.ToString
                ElseIf leGenprefix.Text.Trim = AppMessages.prefix_3_id.ToString Or leGenprefix.Text.Trim = AppMessages.prefix_2_id.ToString Then
                    CCMSharedMemory.loUsrCDSLDetails.lecdslsex.EditValue = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrCDSLDetails.lecdslsex.Text = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.Text = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrKRADetails.lefhkragender.EditValue = AppMessages.gender_2_id.ToString
                ElseIf leGenprefix.Text.Trim = AppMessages.prefix_4_id.ToString Then
                    CCMSharedMemory.loUsrCDSLDetails.lecdslsex.EditValue = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrCDSLDetails.lecdslsex.Text = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.Text = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrKRADetails.lefhkragender.EditValue = AppMessages.gender_1_id.ToString
                End If

            ElseIf CCMSharedMemory.leAcType.EditValue = 1 Or CCMSharedMemory.leAcType.EditValue = 4 Or CCMSharedMemory.leAcType.EditValue = 5 Then

                CCMSharedMemory.loUsrLDDetails.leldgender_Validating(sender, e)

                If leGenprefix.Text.Trim = AppMessages.prefix_0_id.ToString Or leGenprefix.Text.Trim = AppMessages.prefix_1_id.ToString Then
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.Text = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_0_id.ToString
                    CCMSharedMemory.loUsrKRADetails.lefhkragender.EditValue = AppMessages.gender_0_id.ToString
                ElseIf leGenprefix.Text.Trim = AppMessages.prefix_3_id.ToString Or leGenprefix.Text.Trim = AppMessages.prefix_2_id.ToString Then
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.Text = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_2_id.ToString
                    CCMSharedMemory.loUsrKRADetails.lefhkragender.EditValue = AppMessages.gender_2_id.ToString
                ElseIf leGenprefix.Text.Trim = AppMessages.prefix_4_id.ToString Then
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.Text = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrLDDetails.leldgender.EditValue = AppMessages.gender_1_id.ToString
                    CCMSharedMemory.loUsrKRADetails.lefhkragender.EditValue = AppMessages.gender_1_id.ToString
                End If
                ' The LD gender box is locked only in this branch, after its value has been set
                ' from the prefix.
                CCMSharedMemory.loUsrLDDetails.leldgender.Enabled = False
            End If

            ' The prefix is copied to the LD prefix for every account type except 2 and 4, so
            ' types 3, 6 and 7 get it but type 2 does not.
            If CCMSharedMemory.leAcType.EditValue <> 2 And CCMSharedMemory.leAcType.EditValue <> 4 Then
                CCMSharedMemory.loUsrLDDetails.ctxtclientprefix.Text = leGenprefix.Text
            End If

        Catch ex As Exception
            ' Errors are reported through showerror, just as in the ISD/STD handler.
            showerror(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
