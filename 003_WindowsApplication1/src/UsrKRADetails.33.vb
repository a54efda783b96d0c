' Validation handlers for a detail user control check dates and an identifier as the user leaves
' each editor. They also copy values into sibling controls on the main form and attach not-blank
' rules to address and proof editors. Most branches read shared globals: gaSelectionValues(16),
' glTranNumber and goMainForm.gsKraValidationRequired. These are compared against strings fetched
' by number from the DesktopMessage catalogue. Option Compare Text makes every = and <> string
' comparison here case-insensitive, so "individual" matches "Individual". A rejection shows a
' message box and sets e.Cancel, which holds the focus in the editor.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Accepts a date from one year before today up to today, and only when gaSelectionValues(16)
    ''' is "Individual". Empty text skips both checks.
    ''' </summary>
    Private Sub ddpfhkranetworthdt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpfhkranetworthdt.Validating
        If gaSelectionValues(16) = "Individual" Then
            Dim ldtmindt As New Date

            If Not ddpfhkranetworthdt.Text.Equals(String.Empty) Then
                ' Now.Date is today at midnight, so a date of today passes and tomorrow fails.
                If CDate(ddpfhkranetworthdt.Text) > Now.Date Then
                    Dim reply As DialogResult = XtraMessageBox.Show(gloSettings.DesktopMessage.Instance.GetMessage(1500603), "ZENVALIA")
                    e.Cancel = True
                End If

                ' The lower bound is today's date moved back one year. A date exactly one year old
                ' equals ldtmindt and passes, while a date one year and one day old fails.
                ldtmindt = DateAdd(DateInterval.Year, -1, Now.Date)
                If CDate(ddpfhkranetworthdt.Text) < ldtmindt Then
                    Dim reply As DialogResult = XtraMessageBox.Show(gloSettings.DesktopMessage.Instance.GetMessage(1500704), "ZENVALIA")
                    e.Cancel = True
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after validation has succeeded, so it never holds focus. It mirrors this field into
    ''' ctxtRelId on the LD details control held by the main form.
    ''' </summary>
    Private Sub ctxtfhRelId_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtfhRelId.Validated
        Try
            ' Reads the member named by catalogue message 1366179 from the text through late
            ' binding. An empty result copies nothing. Any exception, including one from the
            ' late-bound call, goes to HandleError.
            If CallByName(sender.Text, gloSettings.DesktopMessage.Instance.GetMessage(1366179), CallType.Get) = "" Then
            Else
                goMainForm.loUsrLDDetails.ctxtRelId.Text = CStr(sender.Text)
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtfhkraadharno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraadharno.Validating

    End Sub

    ''' <summary>
    ''' Checks the identifier only when gaSelectionValues(16) matches neither of two catalogue
    ''' strings. A value whose late-bound read is empty passes untouched.
    ''' </summary>
    Private Sub ctxtfhkraadharno_Validating_1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraadharno.Validating
        Dim lindex As Integer


        If gaSelectionValues(16) <> gloSettings.DesktopMessage.Instance.GetMessage(1389142) And gaSelectionValues(16) <> gloSettings.DesktopMessage.Instance.GetMessage(1486886) Then
            If CallByName(sender.Text, gloSettings.DesktopMessage.Instance.GetMessage(1366179), CallType.Get) = "" Then
                Exit Sub
            End If

            ' InStr returns a 1-based position, so any match gives lindex of at least 1. With
            ' CompareMethod.Text, an upper-case "A" matches as well.
            lindex = InStr(CStr(sender.Text), "a", CompareMethod.Text)
            If lindex > 0 Then
                ' Each rejection in this block shows a message and sets e.Cancel, which keeps the
                ' focus in the editor.
                Dim reply As DialogResult = XtraMessageBox.Show(gloSettings.DesktopMessage.Instance.GetMessage(1500817), gloSettings.DesktopMessage.Instance.GetMessage(1500876))
                e.Cancel = True
                Exit Sub
            Else
                ' The value read through the same late-bound member is judged by length. Eleven
                ' characters are rejected, twelve go on to the next check, and more than twelve
                ' pass with no further check.
                If CallByName(sender.Text, gloSettings.DesktopMessage.Instance.GetMessage(1366179), CallType.Get).ToString.Length < 12 Then
                    Dim reply As DialogResult = XtraMessageBox.Show(gloSettings.DesktopMessage.Instance.GetMessage(1500937), gloSettings.DesktopMessage.Instance.GetMessage(1500998))
                    e.Cancel = True
                    Exit Sub
                ElseIf CallByName(sender.Text, gloSettings.DesktopMessage.Instance.GetMessage(1366179), CallType.Get).ToString.Length = 12 Then
                    ' A second late-bound member, named by message 742805, is called with
                    ' arguments 0 and 1. Replace removes every occurrence of its result from the
                    ' text. If only whitespace remains, the value is made of nothing but that
                    ' result, and it is rejected.
                    If Replace(CStr(sender.Text), CallByName(sender.Text, gloSettings.DesktopMessage.Instance.GetMessage(742805), CallType.Get, 0, 1), "").Trim().Length = 0 Then
                        Dim reply As DialogResult = XtraMessageBox.Show(gloSettings.DesktopMessage.Instance.GetMessage(1485495), gloSettings.DesktopMessage.Instance.GetMessage(1500998))
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the CDSL category on the main form's CDSL details control from the chosen risk
    ''' category. It never cancels, and an empty value leaves at once.
    ''' </summary>
    Private Sub leRiskCategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leRiskCategory.Validating
        If CallByName(sender.text, gloSettings.DesktopMessage.Instance.GetMessage(1366179), CallType.Get) = "" Then
            Exit Sub
        End If

        If gaSelectionValues(16) = gloSettings.DesktopMessage.Instance.GetMessage(1383428) Then
            ' The mapping applies only for transaction numbers 2 and 3. Any other number leaves
            ' the CDSL category as it is.
            If glTranNumber = 2 Or glTranNumber = 3 Then

                ' Either the displayed Text or the EditValue may match the catalogue string. Each
                ' matching block sets EditValue first and then Text on the target, both taken from
                ' their own catalogue entries.
                If leRiskCategory.Text = gloSettings.DesktopMessage.Instance.GetMessage(1501059) Or leRiskCategory.EditValue = gloSettings.DesktopMessage.Instance.GetMessage(1501059) Then
                    My.Forms.frmMain.loUsrCDSLDetails.lecdslcategory.EditValue = gloSettings.DesktopMessage.Instance.GetMessage(68905)
                    My.Forms.frmMain.loUsrCDSLDetails.lecdslcategory.Text = gloSettings.DesktopMessage.Instance.GetMessage(1501066)

                End If

                ' Each check is a separate If rather than ElseIf, so every block is tested in turn
                ' against the same risk category.
                If leRiskCategory.Text = gloSettings.DesktopMessage.Instance.GetMessage(1501083) Or leRiskCategory.EditValue = gloSettings.DesktopMessage.Instance.GetMessage(1501083) Then
                    My.Forms.frmMain.loUsrCDSLDetails.lecdslcategory.EditValue = gloSettings.DesktopMessage.Instance.GetMessage(1142905)
                    My.Forms.frmMain.loUsrCDSLDetails.lecdslcategory.Text = gloSettings.DesktopMessage.Instance.GetMessage(1501096)
                End If
                If leRiskCategory.Text = gloSettings.DesktopMessage.Instance.GetMessage(1501119) Or leRiskCategory.EditValue = gloSettings.DesktopMessage.Instance.GetMessage(1501119) Then
                    My.Forms.frmMain.loUsrCDSLDetails.lecdslcategory.EditValue = gloSettings.DesktopMessage.Instance.GetMessage(1142929)
                    My.Forms.frmMain.loUsrCDSLDetails.lecdslcategory.Text = gloSettings.DesktopMessage.Instance.GetMessage(1501128)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty gsKraValidationRequired means KRA checks are off, and no rule is attached.
    ''' Otherwise, for any entity text other than catalogue string 68890, a not-blank rule is
    ''' registered on DxValidationProvider1 for this editor. The handler itself never sets e.Cancel;
    ''' the provider reports the error when it validates.
    ''' </summary>
    Private Sub lefhkraPFRAddproof_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkraPFRAddproof.Validating
        If goMainForm.gsKraValidationRequired = "" Then
            Exit Sub
        End If

        Dim objConditionValidationRule2 As ConditionValidationRule
        If ctxtfhkraentity.Text.Trim() <> gloSettings.DesktopMessage.Instance.GetMessage(68890) Then
            objConditionValidationRule2 = New ConditionValidationRule
            With objConditionValidationRule2
                .ConditionOperator = ConditionOperator.IsNotBlank
                .ErrorText = gloSettings.DesktopMessage.Instance.GetMessage(1372631)
            End With
            ' SetValidationRule keeps one rule per editor, so running this handler again replaces
            ' the rule instead of adding a second one.
            DxValidationProvider1.SetValidationRule(lefhkraPFRAddproof, objConditionValidationRule2)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the address-proof handler, with one more gate: no rule is set
    ''' when gaSelectionValues(16) equals either of two catalogue strings.
    ''' </summary>
    Private Sub ddpfhkrapfrproofdt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpfhkrapfrproofdt.Validating
        If goMainForm.gsKraValidationRequired = "" Then
            Exit Sub
        End If

        If gaSelectionValues(16) <> gloSettings.DesktopMessage.Instance.GetMessage(1389142) And gaSelectionValues(16) <> gloSettings.DesktopMessage.Instance.GetMessage(970840) Then
            If ctxtfhkraentity.Text.Trim() <> gloSettings.DesktopMessage.Instance.GetMessage(68890) Then
                Dim objConditionValidationRule2 As New ConditionValidationRule
                With objConditionValidationRule2
                    .ConditionOperator = ConditionOperator.IsNotBlank
                    .ErrorText = gloSettings.DesktopMessage.Instance.GetMessage(1372631)
                End With
                DxValidationProvider1.SetValidationRule(ddpfhkrapfrproofdt, objConditionValidationRule2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same gated not-blank rule to the correspondence-address state editor, keyed on
    ''' the entity text.
    ''' </summary>
    Private Sub lefhkracorraddressstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkracorraddressstate.Validating
        If goMainForm.gsKraValidationRequired = "" Then
            Exit Sub
        End If

        Dim objConditionValidationRule2 As ConditionValidationRule
        If ctxtfhkraentity.Text.Trim() <> gloSettings.DesktopMessage.Instance.GetMessage(68890) Then
            objConditionValidationRule2 = New ConditionValidationRule
            With objConditionValidationRule2
                .ConditionOperator = ConditionOperator.IsNotBlank
                .ErrorText = gloSettings.DesktopMessage.Instance.GetMessage(1372631)
            End With
            DxValidationProvider1.SetValidationRule(lefhkracorraddressstate, objConditionValidationRule2)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same gated not-blank rule to the state editor of the lefhkrapfr group.
    ''' </summary>
    Private Sub lefhkrapfrstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkrapfrstate.Validating
        If goMainForm.gsKraValidationRequired = "" Then
            Exit Sub
        End If

        Dim objConditionValidationRule2 As ConditionValidationRule
        If ctxtfhkraentity.Text.Trim() <> gloSettings.DesktopMessage.Instance.GetMessage(68890) Then
            objConditionValidationRule2 = New ConditionValidationRule
            With objConditionValidationRule2
                .ConditionOperator = ConditionOperator.IsNotBlank
                .ErrorText = gloSettings.DesktopMessage.Instance.GetMessage(1372631)
            End With
            DxValidationProvider1.SetValidationRule(lefhkrapfrstate, objConditionValidationRule2)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same gated not-blank rule to the correspondence-address country editor.
    ''' </summary>
    Private Sub lefhkracorraddresscountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkracorraddresscountry.Validating
        If goMainForm.gsKraValidationRequired = "" Then
            Exit Sub
        End If

        Dim objConditionValidationRule2 As ConditionValidationRule
        If ctxtfhkraentity.Text.Trim() <> gloSettings.DesktopMessage.Instance.GetMessage(68890) Then
            objConditionValidationRule2 = New ConditionValidationRule
            With objConditionValidationRule2
                .ConditionOperator = ConditionOperator.IsNotBlank
                .ErrorText = gloSettings.DesktopMessage.Instance.GetMessage(1372631)
            End With
            DxValidationProvider1.SetValidationRule(lefhkracorraddresscountry, objConditionValidationRule2)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same gated not-blank rule to the country editor of the lefhkrapfr group. The
    ''' rule object is declared inside the If, so it exists only when it is attached.
    ''' </summary>
    Private Sub lefhkrapfrcountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkrapfrcountry.Validating
        If goMainForm.gsKraValidationRequired = "" Then
            Exit Sub
        End If

        If ctxtfhkraentity.Text.Trim() <> gloSettings.DesktopMessage.Instance.GetMessage(68890) Then
            Dim objConditionValidationRule2 As New ConditionValidationRule
            With objConditionValidationRule2
                .ConditionOperator = ConditionOperator.IsNotBlank
                .ErrorText = gloSettings.DesktopMessage.Instance.GetMessage(1372631)
            End With
            DxValidationProvider1.SetValidationRule(lefhkrapfrcountry, objConditionValidationRule2)
        End If
    End Sub

End Class
