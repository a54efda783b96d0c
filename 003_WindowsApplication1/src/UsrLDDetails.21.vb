' Keeps a set of related client-detail fields consistent as the user leaves them, through
' Validating handlers and one Validated handler on a DevExpress user control. When one field
' changes, the handlers enable or disable other fields, clear fields, force cells in the exchange
' settings grid to "N", or copy a value into the CDSL or NSDL detail controls on CliMst. Each
' handler does nothing while CliMst.cliVersion is empty. Invalid entries keep focus in the field
' by setting e.Cancel and showing a message. Option Compare Text makes every =, <> and Select Case
' string test in the file case-insensitive, so "y" counts as "Y".
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on ctxtldnomineepan_Validated can attach to
    ''' it.
    ''' </summary>
    Friend WithEvents ctxtldnomineepan As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' "N" (or "n") sets both the scrip-wise and consolidated bill fields to "N" and locks them.
    ''' Any other non-empty value unlocks them without changing their text. An empty value leaves
    ''' both fields as they are.
    ''' </summary>
    Private Sub ctxtprintbill_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtprintbill.Validating

        Try
            If CliMst.cliVersion = "" Then Exit Sub

            If ctxtprintbill.Text <> "" Then
                Select Case ctxtprintbill.Text
                    Case Is = "N"
                        ctxtscripwisebill.Text = "N"
                        ctxtconsolidatebill.Text = "N"
                        ctxtscripwisebill.Enabled = False
                        ctxtconsolidatebill.Enabled = False
                    Case Else
                        ctxtscripwisebill.Enabled = True
                        ctxtconsolidatebill.Enabled = True
                End Select
            End If

        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Answering "Y" sets the cell at column index 15 to "N" in every grid row. Any other answer
    ''' leaves the grid unchanged, so an earlier "Y" is not undone.
    ''' </summary>
    Private Sub ctxtchargeturnovertax_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtchargeturnovertax.Validating

        Try
            If CliMst.cliVersion = "" Then Exit Sub

            If ctxtchargeturnovertax.Text <> "" Then
                If ctxtchargeturnovertax.Text = "Y" Then

                    ' RowCount - 1 is -1 on an empty grid, so the loop body never runs.
                    For rowHandle As Integer = 0 To grVwldexchsettings.RowCount - 1

                        grVwldexchsettings.SetRowCellValue(rowHandle, 15, "N")

                    Next
                End If
            End If


        Catch ex As Exception
            ExceptionLog(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the turnover-tax handler, but it targets column index 13. The Select Case
    ''' has a single arm, so values other than "Y" do nothing.
    ''' </summary>
    Private Sub ctxtchargestampcharges_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtchargestampcharges.Validating

        Try
            If CliMst.cliVersion = "" Then Exit Sub

            If ctxtchargestampcharges.Text <> "" Then
                Select Case ctxtchargestampcharges.Text
                    Case Is = "Y"
                        For rowHandle As Integer = 0 To grVwldexchsettings.RowCount - 1

                            grVwldexchsettings.SetRowCellValue(rowHandle, 13, "N")

                        Next
                End Select
            End If


        Catch ex As Exception
            ExceptionLog(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again, this time writing "N" into column index 12 of every row.
    ''' </summary>
    Private Sub ctxtchargestttaxes_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtchargestttaxes.Validating

        Try
            If CliMst.cliVersion = "" Then Exit Sub

            If ctxtchargestttaxes.Text <> "" Then
                If ctxtchargestttaxes.Text = "Y" Then
                    For rowHandle As Integer = 0 To grVwldexchsettings.RowCount - 1

                        grVwldexchsettings.SetRowCellValue(rowHandle, 12, "N")

                    Next
                End If
            End If

        Catch ex As Exception
            ExceptionLog(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Shared by both fields. The enable/disable decision runs only when the delivery field is
    ''' non-empty, even if the event came from the one-side field. A "Y" in either field locks both
    ''' turnover brokerage fields, which keeps the two brokerage styles mutually exclusive.
    ''' </summary>
    Private Sub ctxtonesidebrokerage_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtonesidebrokerage.Validating, ctxtdeliverybrokerage.Validating

        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If

            If ctxtdeliverybrokerage.Text <> "" Then
                If ctxtonesidebrokerage.Text = "Y" Or ctxtdeliverybrokerage.Text = "Y" Then
                    ctxtturnoverbrokerage.Enabled = False
                    ctxtfoturnoverbrokerage.Enabled = False

                Else
                    ctxtturnoverbrokerage.Enabled = True
                    ctxtfoturnoverbrokerage.Enabled = True
                End If
            End If

        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the one-side/delivery handler, gated on the F&amp;O turnover field being
    ''' non-empty. A "Y" in either turnover field locks the one-side and delivery fields and unlocks
    ''' the variable margin percentage. Otherwise the reverse applies.
    ''' </summary>
    Private Sub ctxtfoturnoverbrokerage_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfoturnoverbrokerage.Validating, ctxtturnoverbrokerage.Validating

        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If

            If ctxtfoturnoverbrokerage.Text <> "" Then

                If ctxtfoturnoverbrokerage.Text = "Y" Or ctxtturnoverbrokerage.Text = "Y" Then
                    ctxtonesidebrokerage.Enabled = False
                    ctxtdeliverybrokerage.Enabled = False
                    ntxtvarmarginpercentage.Enabled = True

                Else
                    ctxtonesidebrokerage.Enabled = True
                    ctxtdeliverybrokerage.Enabled = True
                    ntxtvarmarginpercentage.Enabled = False

                End If

            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' An empty or all-blank code skips every check.
    ''' </summary>
    Private Sub ctxtdpcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtdpcode.Validating

        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If

            If ctxtdpcode.Text.Trim() <> "" Then
                If (Len(ctxtdpcode.Text.Trim()) < 8) Then
                    Dim _msg As DialogResult = XtraMessageBox.Show("Invalid DP Code.", gAppMsg)
                    e.Cancel = True
                    ctxtdpcode.Focus()
                Else
                    ' If the code matches the dpcode in the first row of the depository grid,
                    ' the duplicate and DP-name checks below are skipped. A code shorter than 8
                    ' characters is cancelled above but still falls through to them.
                    If ctxtdpcode.Text.Trim() = grVwdpdetails.GetRowCellValue(0, "dpcode") Then
                        Exit Sub
                    End If

                End If

                ' Under setting "04", a failed duplicate check only ends the handler, because
                ' nothing follows it for that setting.
                If gSqlSettings(16) = "04" Then
                    If Not My.Forms.FrmClientMaster_New.checkDuplicateRecord("slavedpinfo", ctxtdpcode.Text.ToString().Trim(), ctxtdpid.Text.ToString().Trim()) Then
                        Exit Sub
                    End If
                End If

                ' Under setting "07", a failed duplicate check clears the code instead. When the
                ' check passes and gSqlSlave is "Y", GetDpName is asked whether this ID and code
                ' pair already exists.
                If gSqlSettings(16) = "07" Then
                    If Not My.Forms.FrmClientMaster_New.checkDuplicateRecord("slavedpinfo", ctxtdpcode.Text.ToString().Trim(), ctxtdpid.Text.ToString().Trim()) Then
                        ctxtdpcode.Text = ""
                        Exit Sub
                    Else
                        If gSqlSlave = "Y" Then
                            If ctxtdpid.Text.Trim() <> "" And ctxtdpcode.Text.Trim <> "" Then
                                Dim _result As String = GetDpName(ctxtdpid.Text.Trim(), ctxtdpcode.Text.Trim())
                                ' Any reply other than "INVALID ID AND CODE" is taken as an
                                ' existing DP name. It is shown to the user, but e.Cancel is not
                                ' set, so leaving the field is still allowed.
                                If UCase(_result.Trim()) <> "INVALID ID AND CODE" Then

                                    Dim _msg As DialogResult = XtraMessageBox.Show("DP ID and Code are Already Exists in DP DataBase with DP Name: " & _result & ". Do you want to Create Account.", Me.Text)
                                    ctxtdpcode.Focus()
                                    Exit Sub

                                End If
                            End If
                        End If
                    End If
                End If


            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' An empty DP ID is rejected only when a DP code is present. If neither is present, the
    ''' displayed depository name is cleared instead.
    ''' </summary>
    Private Sub ctxtdpid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtdpid.Validating

        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If

            If ctxtdpid.Text.Trim() = "" Then
                If ctxtdpcode.Text.Trim() <> "" Then
                    Dim _msg As DialogResult = XtraMessageBox.Show("Invalid DPID.", gAppMsg)
                    e.Cancel = True
                    ctxtdpid.Focus()
                Else
                    lblldDepositoryname.Text = ""
                End If
            End If

            ' If the duplicate check fails, the handler ends before the length check, the
            ' ValidateEntry check and the beneficiary name fill below.
            If ctxtdpcode.Text.ToString().Trim() <> "" And ctxtdpid.Text.ToString().Trim() <> "" Then
                If Not My.Forms.FrmClientMaster_New.checkDuplicateRecord("slavedpinfo", ctxtdpcode.Text.ToString().Trim(), ctxtdpid.Text.ToString().Trim()) Then
                    Exit Sub
                End If
            End If

            If ctxtdpid.Text.Trim() <> "" Then
                ' An ID shorter than 8 characters after trimming is cancelled; for example,
                ' "1234567" has 7 characters. A longer ID must also pass CliMst.ValidateEntry with
                ' the "INV_DPNO" rule, or the event is cancelled.
                If (Len(ctxtdpid.Text.Trim()) < 8) Then
                    XtraMessageBox.Show("Invalid DP Code.", gAppMsg)
                    e.Cancel = True
                    ctxtdpid.Focus()
                Else
                    If Not CliMst.ValidateEntry("INV_DPNO", ctxtdpid.Text, "CLIMST", "", "") Then
                        e.Cancel = True
                    End If
                End If


                ' This fill runs even when the checks above have cancelled the event.
                If gSqlSettings(16) = "04" Or gSqlSettings(16) = "12" Then
                    ' Fixes the beneficiary name at exactly 30 characters. A 40-character client
                    ' name keeps its first 30 characters, and a 12-character name gets 18 trailing
                    ' spaces.
                    If CliMst.ctxtclientname.Text.Length() >= 30 Then
                        ctxtbeneficiaryac.Text = CliMst.ctxtclientname.Text.ToString().Substring(0, 30)
                    Else
                        ctxtbeneficiaryac.Text = CliMst.ctxtclientname.Text.ToString().PadRight(30)
                    End If
                End If

            End If

        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Any non-empty value other than "Y" clears and locks the cash percentage ratio. "Y" unlocks
    ''' it and moves focus there so it can be filled in.
    ''' </summary>
    Private Sub ctxtldenableexchangemarginrules_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldenableexchangemarginrules.Validating
        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If
            If ctxtldenableexchangemarginrules.Text <> "" Then
                If ctxtldenableexchangemarginrules.Text <> "Y" Then
                    ntxtcashpercentageratio.Text = ""
                    ntxtcashpercentageratio.Enabled = False
                Else
                    ntxtcashpercentageratio.Enabled = True
                    ntxtcashpercentageratio.Focus()
                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after validation succeeds and copies the nominee PAN and its AccessibleDescription into
    ''' the depository detail control chosen by gPreviousSegment. Values 2, 3, 6 and 7 go to the
    ''' CDSL first-nominee PAN, and 5 goes to the NSDL first-nominee PAN. Any other segment copies
    ''' nothing, and a blank PAN is never copied.
    ''' </summary>
    Private Sub ctxtldnomineepan_Validated(sender As System.Object, e As System.EventArgs) Handles ctxtldnomineepan.Validated
        If CliMst.cliVersion = "" Then
            Exit Sub
        End If

        If ctxtldnomineepan.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case gPreviousSegment
            Case 2, 3, 6, 7
                CliMst.loUsrCDSLDetails.ctxtcdslnomineepan.Text = ctxtldnomineepan.Text
                CliMst.loUsrCDSLDetails.ctxtcdslnomineepan.Properties.AccessibleDescription = ctxtldnomineepan.Properties.AccessibleDescription
            Case 5
                CliMst.loUsrNSDLDetails.ctxtnsdl1stnompan.Text = ctxtldnomineepan.Text
                CliMst.loUsrNSDLDetails.ctxtnsdl1stnompan.Properties.AccessibleDescription = ctxtldnomineepan.Properties.AccessibleDescription
        End Select
    End Sub

    Private Sub ctxtldregauthority_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldregauthority.Validating
        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If
            ' Rejects text made only of whitespace. For example, "   " passes the non-empty test
            ' but trims to "", so it is cancelled. A truly empty value is accepted.
            If ctxtldregauthority.Text <> "" Then
                If ctxtldregauthority.Text.Trim() = "" Then
                    Dim _msg As DialogResult = XtraMessageBox.Show("Invalid RegAuthority.", gAppMsg)
                    e.Cancel = True
                    ctxtldregauthority.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldregistrationplace_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldregistrationplace.Validating
        Try
            If CliMst.cliVersion = "" Then
                Exit Sub
            End If

            ' Entering a registration place requires a registration number. When the number is
            ' blank, focus moves to the number field rather than staying on the place field.
            If ctxtldregistrationplace.Text <> "" Then
                If ctxtldregistrationno.Text.Trim() = "" Then
                    XtraMessageBox.Show("Registration No Can't be Blank.", gAppMsg)
                    e.Cancel = True
                    ctxtldregistrationno.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try

    End Sub

End Class
