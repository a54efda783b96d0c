' Checks the depository-participant fields of this form and fills related fields from the results.
' Validating events on the id and code boxes call isMasterExists, which looks up the entered id
' for the selected firm through oLDData and shows the returned name in a label. Valid ids then
' copy the client name into the beneficiary box, whose Validated event writes it into the first
' row of grVwdpdetails. Key handlers open help on F1 and filter typed characters, and the transmit
' button sends the mode and screen type through LdTxn. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables & Properties -------------------------------------------------"
    ''' <summary>
    ''' An empty mode turns every validating check off; ctxtbeneficiaryac_Validated compares it
    ''' against two specific mode values.
    ''' </summary>
    Private mMode As String
    Private mScreenType As Integer
    ''' <summary>
    ''' Set only by the second lookup branch of isMasterExists, which clears it first, so a failed
    ''' lookup leaves it empty.
    ''' </summary>
    Private mDpName As String
    ''' <summary>
    ''' Used by both lookups in isMasterExists; any exception there, including a null reference, is
    ''' routed to HandleError and the lookup returns False.
    ''' </summary>
    Private oLDData As TORVEDOR.clsMasterLookup

#End Region
#Region "VALIDATIONS "

    Private Sub ctxtdpid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtdpid.Validating
        Try
            ' With no mode set, the handler accepts any input without checking it.
            If mMode <> "" Then
                ' A blank id is rejected only when a code has been entered; if both are blank, the
                ' stale depository name is cleared instead.
                If (ctxtdpid.Text.Trim = "") Then
                    If (ctxtdpcode.Text.Trim <> "") Then
                        Dim cMessage As DialogResult
                        cMessage = XtraMessageBox.Show(ICAR.getMessage(1666183), ICAR.getMessage(1386589))
                        e.Cancel = True
                        ctxtdpid.Focus()
                        Exit Sub
                    Else
                        lbllddepositoryname.Text = ""
                    End If

                End If

                If ctxtdpid.Text.Trim <> "" Then
                    ' Ids shorter than 8 characters after trimming are refused, for example
                    ' "1234567" with 7 characters.
                    If Len(ctxtdpid.Text.Trim) < 8 Then
                        XtraMessageBox.Show(ICAR.getMessage(1666010), ICAR.getMessage(1386589))
                        e.Cancel = True
                        ctxtdpid.Focus()
                        Exit Sub
                    End If
                    Dim csql As String = ICAR.getMessage(1666220)
                    Dim cparam As String = ctxtdpid.Text
                    Dim cparamname As String = ICAR.getMessage(5403)
                    ' isMasterExists shows its own message on a miss, so here the handler only
                    ' cancels; cparamname is passed ByRef and may be overwritten with the firm id.
                    If isMasterExists(csql, cparam, cparamname) = False Then
                        e.Cancel = True
                    End If

                    ' This runs even when the lookup above failed, and always leaves exactly 30
                    ' characters: a 12-character client name gets 18 trailing spaces, and a
                    ' 40-character name is cut to its first 30.
                    If gRights(16) = ICAR.getMessage(1388169) Or gRights(16) = ICAR.getMessage(985802) Then
                        If ctxtClientName.Text.Length >= 30 Then
                            ctxtbeneficiaryac.Text = ctxtClientName.Text.ToString.Substring(0, 30)
                        Else
                            ctxtbeneficiaryac.Text = ctxtClientName.Text.ToString.PadRight(30)
                        End If
                    End If
                End If

                If (ctxtdpcode.Text.ToString.Trim <> "") And (ctxtdpid.Text.ToString.Trim <> "") Then
                    If checkDuplicateRecord(ICAR.getMessage(1666053), ctxtdpcode.Text.ToString.Trim, ctxtdpid.Text.ToString.Trim, "") = False Then
                    End If
                End If

            End If
        Catch ex As Exception
            ' Errors are reported but do not cancel validation, so focus can still leave the box.
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Starts with bResult False, so it returns False when no case matches, when the table is
    ''' Nothing, or when an exception occurs. Because cparam1 is ByRef, the firm-id fallback is
    ''' written back into the caller's variable.
    ''' </summary>
    Private Function isMasterExists(ByVal cQuery As String, Optional ByVal cparam As String = "", Optional ByRef cparam1 As String = "", Optional ByVal cParam4 As String = "", Optional ByVal cParam5 As String = "") As Boolean
        Dim bResult As Boolean
        Dim cCode As String = ""
        Dim cfldName As String = ""
        Dim cResult As String = ""
        Dim dt As DataTable

        Try
            Select Case cQuery
                Case ICAR.getMessage(1666220)

                    ' A blank firm argument is replaced by the firm lookup's value; if EditValue
                    ' is Nothing, ToString throws and the result is False.
                    If cparam1.Trim = "" Then cparam1 = leFirm.EditValue.ToString.Trim '-get firmid from firm lookupedit
                    cResult = oLDData.getLDDPmaster(gUsernm, 2, cparam, "", cparam1, gcDataSource, Nothing)
                    dt = util.Getdatatable(cResult, gcDataSource)
                    If (dt IsNot Nothing) Then
                        If (dt.Rows.Count > 0) Then
                            Me.lbllddepositoryname.Visible = True
                            ' The label is updated only when the lookup used the form's own firm
                            ' and current id, so lookups for other values cannot overwrite it. The
                            ' name is left-padded to 26 characters.
                            If (cparam1 = leFirm.EditValue.ToString.Trim) Then
                                If cparam = ctxtdpid.Text.Trim Then
                                    Me.lbllddepositoryname.Text = dt.Rows(0)(ICAR.getMessage(2431629)).ToString.PadLeft(26)
                                End If
                            End If

                            bResult = True
                        Else
                            Dim cMessage As DialogResult
                            cMessage = XtraMessageBox.Show(ICAR.getMessage(4621683), ICAR.getMessage(1386589))
                            bResult = False
                            ' On a miss, the id box is cleared and refocused only when cparam1
                            ' equals this particular value; otherwise only the message is shown.
                            If cparam1 = ICAR.getMessage(1411040) Then
                                Me.lbllddepositoryname.Visible = False
                                ctxtdpid.Text = ""
                                ctxtdpid.Focus()
                            End If

                        End If
                    End If
                    dt = Nothing


                Case ICAR.getMessage(1672050)
                    mDpName = ""
                    If cparam1 = "" Then cparam1 = leFirm.EditValue.ToString.Trim '-get firmid from firm lookupedit
                    cResult = oLDData.getLDProductmast(gUsernm, 1, cparam1, cparam, gcDataSource)
                    dt = util.Getdatatable(cResult, gcDataSource)
                    If (dt IsNot Nothing) Then
                        If (dt.Rows.Count > 0) Then
                            mDpName = dt.Rows(0)(ICAR.getMessage(1534219)).ToString
                            bResult = True
                        Else
                            bResult = False
                        End If
                    End If
                    dt = Nothing
            End Select
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
        Return bResult
    End Function

    Private Sub ctxtbeneficiaryac_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtbeneficiaryac.Validated
        Try
            ' In either of the two modes, the beneficiary text goes into the first grid row, and
            ' that row is marked as default in both the checkbox and the grid cell (value 1).
            If mMode = ICAR.getMessage(135876) Or mMode = ICAR.getMessage(149407) Then
                If grVwdpdetails.RowCount > 0 Then
                    grVwdpdetails.SetRowCellValue(0, ICAR.getMessage(1542432), ctxtbeneficiaryac.Text.ToString)

                    chkDefaultDPChange.CheckState = CheckState.Checked
                    grVwdpdetails.SetRowCellValue(0, ICAR.getMessage(4618460), 1) 'Default DP yes/no - chk

                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by four controls. The sender's property read through CallByName chooses the help
    ''' topic, and F1 opens the help file under the startup path. For any other key, only the
    ''' control matching one specific value has its space key suppressed.
    ''' </summary>
    Private Sub ctxtbeneficiaryac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtbeneficiaryac.KeyDown, ctxtdpid.KeyDown, ctxtdpcode.KeyDown, ctxtlduserdefinedremarks.KeyDown
        Dim sHelp As String = ""
        Dim sname As String = ""
        sname = CStr(CallByName(sender, ICAR.getMessage(71271), CallType.Get))
        If e.KeyCode = Keys.F1 Then
            Select Case sname
                Case ICAR.getMessage(1411010)
                    sHelp = ICAR.getMessage(1411031)
                Case ICAR.getMessage(1411040)
                    sHelp = ICAR.getMessage(1411057)
                Case ICAR.getMessage(1411066)
                    sHelp = ICAR.getMessage(1411101)
                Case ICAR.getMessage(1415469)
                    sHelp = ICAR.getMessage(1415518)
            End Select
            Help.ShowHelp(Me, Application.StartupPath & ICAR.getMessage(809727), HelpNavigator.TopicId, sHelp)
        Else
            Select Case CallByName(sender, ICAR.getMessage(71271), CallType.Get)
                Case ICAR.getMessage(1428076)
                    If e.KeyCode = Keys.Space Then e.SuppressKeyPress = True
            End Select
        End If
    End Sub

    Private Sub ctxtdpcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtdpcode.KeyPress, ctxtclientcode.KeyPress
        Try
            Dim objValidateNumeric As New clsValidate.CustomValidationRule
            ' Validate receives the sender, the typed character and a string built from a nested
            ' property of the sender plus a suffix. When it returns False, the character is
            ' replaced with Chr(0), which drops the keystroke.
            Dim booCancel As Boolean = objValidateNumeric.Validate(sender, e.KeyChar, CallByName(CallByName(sender, ICAR.getMessage(67182), CallType.Get), ICAR.getMessage(1309660), CallType.Get) & ICAR.getMessage(970285), ICAR.getMessage(1367066), False)

            If booCancel = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtdpcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtdpcode.Validating
        Try
            If mMode <> "" Then
                If (ctxtdpcode.Text.Trim <> "") Then
                    ' Uses the same 8-character minimum as the id box.
                    If Len(ctxtdpcode.Text.Trim) < 8 Then
                        Dim cMessage As DialogResult
                        cMessage = XtraMessageBox.Show(ICAR.getMessage(1666010), ICAR.getMessage(1386589))
                        e.Cancel = True
                        ctxtdpcode.Focus()
                    Else
                        ' The duplicate check runs only when the entered code matches the code in
                        ' the first grid row; any other code leaves the handler at once.
                        If ctxtdpcode.Text.Trim <> grVwdpdetails.GetRowCellValue(0, ICAR.getMessage(1542136)) Then
                            Exit Sub
                        Else
                            If checkDuplicateRecord(ICAR.getMessage(1666053), ctxtdpcode.Text.ToString.Trim, ctxtdpid.Text.ToString.Trim, "") = False Then
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

#End Region
#Region "BUTTON ACTIONS "
    ''' <summary>
    ''' At LD - for Exports 
    ''' </summary>
    Private Sub btnTransmitInLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmitInLD.Click
        Try
            ' Three entries are sent: a fixed value, then the mode and the screen type, each after
            ' its own prefix.
            Dim ldfields As New ArrayList
            Dim cResult As String
            With ldfields
                .Add(ICAR.getMessage(1891))
                .Add(ICAR.getMessage(742076) & mMode)
                .Add(ICAR.getMessage(1256717) & CStr(mScreenType))
            End With

            WaitForm.Instance(ICAR.getMessage(1213146), Nothing) = False
            cResult = CStr(LdTxn.sendltoltd(ICAR.getMessage(4621722), ldfields, gc_ACT_INS, giTrnType, CStr(gaCurLdDoc(0)(0)), 1L))
            ' The first two characters of the reply are treated as a status and the rest is shown
            ' as the message; only the non-matching status leaves early. A reply shorter than two
            ' characters makes Substring throw, which goes to HandleError.
            If cResult.Substring(0, 2) = ICAR.getMessage(2104) Then
                XtraMessageBox.Show(cResult.Substring(2), ICAR.getMessage(71280), MessageBoxButtons.OK)
            Else
                XtraMessageBox.Show(cResult.Substring(2), ICAR.getMessage(71280), MessageBoxButtons.OK)
                Exit Sub
            End If

            ldfields.Clear()
            cResult = Nothing

        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Function --------------------------------------------------------"

    ''' <summary>
    ''' Returns True if any row matches both code and name after trimming; the loop does not stop at
    ''' the first match. An empty grid gives a range of 0 to -1, so it returns False. Rows with no
    ''' code are skipped.
    ''' </summary>
    Private Function isDuplicateInGrid(ByVal cNewCode As String, ByVal cNewName As String) As Boolean
        Try
            isDuplicateInGrid = False
            Dim rowcount As Integer
            rowcount = grVwdpdetails.RowCount - 1
            Dim i As Integer
            For i = 0 To rowcount
                If Not grVwdpdetails.GetRowCellValue(i, ICAR.getMessage(1542136)) Is Nothing Then
                    If (grVwdpdetails.GetRowCellValue(i, ICAR.getMessage(1542136)).ToString.Trim = cNewCode.Trim) And (grVwdpdetails.GetRowCellValue(i, ICAR.getMessage(1542326)).ToString.Trim = cNewName.Trim) Then
                        isDuplicateInGrid = True
                    End If
                End If
            Next
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Function

#End Region
#Region "LostFocus / Edit Changes "
    ''' <summary>
    ''' Choosing a firm locks the firm lookup and enables refresh; blank text changes neither, and
    ''' validation is never cancelled.
    ''' </summary>
    Private Sub leFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leFirm.Validating
        If leFirm.Text.Trim <> "" Then
            leFirm.Enabled = False
            BtnRefresh.Enabled = True
        End If
    End Sub
#End Region

End Class
