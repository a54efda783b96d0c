' Event handlers for the client-master detail control. Each handler does nothing while
' FrmClientMaster_New.pcClientValue is empty. Some handlers copy entered values into the CDSL or
' NSDL detail controls on FrmClientMaster_New, choosing them by heldetails. Mobile fields keep the
' raw number in Properties.AccessibleDescription and show a masked copy. Other handlers fill the
' exchange grid's SEG cell from a search dialog, check region and zonal codes, and check passport
' expiry dates against issue dates. Option Compare Text makes every "=" and "<>" string test here
' case-insensitive.
Option Compare Text
Imports CCMService.Entity
Imports System.ServiceModel
Imports System.Security
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldshaddress1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtldshaddress1.Validated
        If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
        ' An address is only accepted once a second-holder name exists; otherwise the address is
        ' cleared and focus moves to the name box.
        If sender.Text.Trim() <> "" Then
            If ctxtldshname.Text.Trim() = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Second Holder Name", "Client Master")
                sender.Text = ""
                ctxtldshname.Focus()
                Exit Sub
            End If
            ' heldetails 2 or 3 copies to CDSL only, 4 or 5 to NSDL only, and 6 or 7 to both. Any
            ' other value copies nothing.
            Select Case heldetails
                Case 2, 3
                    FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslshaddress1.Text = ctxtldshaddress1.Text
                Case 4, 5
                    FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlshaddr1.Text = ctxtldshaddress1.Text
                Case 6, 7
                    FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlshaddr1.Text = ctxtldshaddress1.Text
                    FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslshaddress1.Text = ctxtldshaddress1.Text
            End Select
        End If
    End Sub

    Private Sub Repoldcashseg_MouseHover(sender As Object, e As EventArgs) Handles Repoldcashseg.MouseHover
        If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
        ' Puts the F2/F4 key help on whichever grid column has focus when the pointer hovers.
        grVwldexchbase.FocusedColumn.ToolTip = ControlChars.NewLine & "Press F2 For Exchange Search" & ControlChars.NewLine & "Press F4 For Delete Exchange Details" & ControlChars.NewLine
    End Sub

    Private Sub ctxtldthmobile_contactinfo_nonindividualcl_nominee_guardian_sh_th_validating(sender As Object, e As System.ComponentModel.CancelEventArgs) _
    Handles ctxtincomiingno3.Validating, ctxtincomiingno2.Validating, ctxtincomiingno1.Validating,
       ctxtldcontactinfomobile.Validating, ctxtldnonindividualclmobile.Validating,
       ctxtldnomineemobile.Validating, ctxtldguardianmobile.Validating, ctxtldshmobile.Validating,
       ctxtldthmobile.Validating, ctxtldshnommobile.Validating, ctxtldthnommobile.Validating
        If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
        ' Clearing a mobile field also clears its stored raw number, so no stale value stays
        ' behind the empty text.
        If sender.Text = "" Then
            sender.Properties.AccessibleDescription = ""
        Else
            ' Text that contains "X" is taken as already masked and is not checked again. The raw
            ' number kept in AccessibleDescription is left unchanged.
            If sender.Text.IndexOf("X") < 0 Then
                Dim ld As New LDcommonFunctions
                If sender.Text <> "" Then
                    ' A number that fails LD_MobileCheck is wiped. The handler then leaves before
                    ' anything is stored or masked.
                    If Not ld.LD_MobileCheck(sender.Text) Then
                        sender.ResetText()
                        ld = Nothing
                        Exit Sub
                    End If
                End If
                ' The raw number is saved before the displayed text is swapped for the masked
                ' form. Later code reads the real value from AccessibleDescription.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = MaskData("MOBILE", sender.Properties.AccessibleDescription)
            End If
            ' Only the guardian mobile is mirrored, and both the masked text and the raw value are
            ' copied. heldetails 4 copies nothing here.
            If sender.Name = "ctxtldguardianmobile" Then
                Select Case heldetails
                    Case 2, 3
                        FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslNomGuarPhone.Text = sender.Text
                        FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslNomGuarPhone.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
                    Case 5
                        FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdl1stnomnmobileno.Text = sender.Text
                        FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdl1stnomnmobileno.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
                    Case 6, 7
                        FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslNomGuarPhone.Text = sender.Text
                        FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslNomGuarPhone.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
                End Select
            End If
        End If
    End Sub

    Private Sub Repoldcashseg_KeyDown(sender As Object, e As KeyEventArgs) Handles Repoldcashseg.KeyDown
        Dim frm As New frmCommonSearch
        Dim lnValueMember As Integer
        Try
            ' The row handle is read before the dialog opens. The result is written back to the
            ' row that had focus when the key was pressed.
            lnValueMember = grVwldexchbase.FocusedRowHandle()
            If FrmClientMaster_New.pcClientValue = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                PcSearchType = "Firm"
                pcSearchSquery = leldfirmname.EditValue
                Dim res As DialogResult
                res = frm.ShowDialog(Me)
                ' PcSearchType is reset right after the dialog closes, so later searches do not
                ' inherit the "Firm" mode.
                PcSearchType = ""

                If Not frm.pcSearchRetString = "" Then
                    Dim tosplit As String()
                    ' The search result is split on "^" and only the first field is written to
                    ' SEG. For example, "A^B" puts "A" in the cell.
                    tosplit = Split(frm.pcSearchRetString, "^"c)

                    grVwldexchbase.SetRowCellValue(lnValueMember, "SEG", tosplit(0).ToString)

                End If
            End If
        Catch ex As Exception
            ErrorLogH(ex, Nothing)
        Finally
            ' This runs even after the early Exit Sub inside Try, so the dialog that was created
            ' up front is always disposed.
            frm.Dispose()
        End Try
    End Sub

    Private Sub ctxtldregioncode_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldregioncode.Validating
        Try
            If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
            ' A blank code clears the name box and is let through without validation.
            If sender.Text.Trim() = "" Then
                ctxtldregionname.Text = ""
                Exit Sub
            End If
            If Not FrmClientMaster_New.ValidateEntry("Region Code", sender.Text, "", "", "") Then
                ' Cancelling keeps focus in the code box until ValidateEntry accepts the code.
                e.Cancel = True
            End If
        Catch ex As Exception
            ErrorLogH(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldzonalcode_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldzonalcode.Validating
        Try
            If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
            If sender.Text.Trim() = "" Then
                ctxtldzonalname.Text = ""
                Exit Sub
            End If
            ' Same rule as the region code: a blank code clears the name, and an unaccepted code
            ' cancels leaving the field.
            If Not FrmClientMaster_New.ValidateEntry("Zonal Code", sender.Text, "", "", "") Then
                e.Cancel = True

            End If
        Catch ex As Exception
            ErrorLogH(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpldthpassportexpiredon_Validated(sender As System.Object, e As System.EventArgs) Handles ddpldthpassportexpiredon.Validated
        Try
            If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
            ' "__/__/____" is the date box's unfilled mask, so it counts as empty and skips the
            ' comparison.
            If sender.Text = "" Or sender.Text = "__/__/____" Then
                Exit Sub
            End If
            Dim objValidate As New clsValidate
            ' The expiry date is compared with the same holder's issue date. Validated cannot
            ' cancel, so focus is moved back to the expiry box when Datecompare returns False.
            If Not objValidate.Datecompare(sender.Text, ddpldthpassportissuedon.Text, "") Then
                sender.Focus()
            End If
            objValidate = Nothing
        Catch ex As Exception
            ErrorLogH(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpldshpassportexpiredon_Validated(sender As System.Object, e As System.EventArgs) Handles ddpldshpassportexpiredon.Validated
        Try
            If FrmClientMaster_New.pcClientValue = "" Then Exit Sub
            If sender.Text = "" Or sender.Text = "__/__/____" Then
                Exit Sub
            End If
            Dim objValidate As New clsValidate
            ' Same check for the second holder, compared against ddpldshpassportissuedon.
            If Not objValidate.Datecompare(sender.Text, ddpldshpassportissuedon.Text, "") Then
                sender.Focus()
            End If
            objValidate = Nothing
        Catch ex As Exception
            ErrorLogH(ex, Nothing)
        End Try
    End Sub

End Class
