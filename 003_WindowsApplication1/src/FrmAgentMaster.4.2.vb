' Checks agent master entry fields when focus leaves them, sends toolbar clicks out as form
' events, rejects a PAN already stored in tblagent, opens a help topic on F1, and reorders main
' menu controls when this form is maximized. The field checks run only while IsExiting is false,
' and most of them only while mCucat is "I" or "U"; the PAN check runs whenever mCucat is
' non-empty. Option Compare Text makes every string comparison here case-insensitive, so a mode of
' "i" or an item named "add" also matches.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "**** Events Coding ****"

    ''' <summary>
    ''' Checks the first name in a fixed order and reports only the first failure, returning focus
    ''' to the field each time so the user stays on it until it passes.
    ''' </summary>
    Private Sub ctxtcAgentFirstName_Leave(sender As Object, e As EventArgs) Handles ctxtAgentFirstName.Leave

        ' Skips every check while the form is exiting, so leaving a field on close does not raise
        ' a message and pull focus back.
        If Not IsExiting Then
            ' Both sides of Or are always evaluated; this does no harm because each side is only a
            ' string comparison.
            If mCucat = "I" Or mCucat = "U" Then
                ' The blank test must come first, because the next branch takes Substring(0, 1) of
                ' the trimmed text and would throw on an empty string.
                If ctxtAgentFirstName.Text.Trim = "" Then
                    ' The caption joins the fixed prefix with the form's own title, so the box
                    ' names the screen that raised it.
                    XtraMessageBox.Show("First Name Cannot be Blank", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentFirstName.Focus()
                ElseIf IsNumeric(ctxtAgentFirstName.Text.Trim.Substring(0, 1)) Then
                    ' For example "  7ravi" trims to "7ravi", whose first character "7" is
                    ' numeric, so this message is shown; leading spaces do not hide the digit.
                    XtraMessageBox.Show("First Name Cannot Start with Number", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentFirstName.Focus()
                ElseIf Code_NoJunk(ctxtAgentFirstName.Text) = True Then
                    ' Reached only when the name is non-empty and starts with a non-digit;
                    ' Code_NoJunk receives the untrimmed text.
                    XtraMessageBox.Show("First Name Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentFirstName.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same three-step check as the first name, so the middle name is also required in modes "I"
    ''' and "U" and a blank one is rejected.
    ''' </summary>
    Private Sub ctxtAgentMiddleName_Leave(sender As Object, e As EventArgs) Handles ctxtAgentMiddleName.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtAgentMiddleName.Text.Trim = "" Then

                    XtraMessageBox.Show("Middle Name Cannot be Blank", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentMiddleName.Focus()
                ElseIf IsNumeric(ctxtAgentMiddleName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Middle Name Cannot Start with Number", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentMiddleName.Focus()
                ElseIf Code_NoJunk(ctxtAgentMiddleName.Text) = True Then
                    XtraMessageBox.Show("Middle Name Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentMiddleName.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same ordered check as the first and middle names: blank, then a leading digit, then
    ''' Code_NoJunk, with focus returned on any failure.
    ''' </summary>
    Private Sub ctxtAgentLastName_Leave(sender As Object, e As EventArgs) Handles ctxtAgentLastName.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtAgentLastName.Text.Trim = "" Then
                    XtraMessageBox.Show("Last Name Cannot be Blank", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentLastName.Focus()
                ElseIf IsNumeric(ctxtAgentLastName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Last Name Cannot Start with Number", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentLastName.Focus()
                ElseIf Code_NoJunk(ctxtAgentLastName.Text) = True Then
                    XtraMessageBox.Show("Last Name Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentLastName.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the name handlers, only the blank test depends on the mode.
    ''' </summary>
    Private Sub ctxtcAgentAddress1_Leave(sender As Object, e As EventArgs) Handles ctxtAgentAddress1.Leave
        If Not IsExiting Then
            ' The blank test and the mode test are joined in one condition, so when mCucat is
            ' neither "I" nor "U" this condition is false and control falls to the Code_NoJunk
            ' branch.
            If ctxtAgentAddress1.Text.Trim = "" And (mCucat = "I" Or mCucat = "U") Then
                XtraMessageBox.Show("Address Cannot be Left Blank", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                ctxtAgentAddress1.Focus()
            ElseIf Code_NoJunk(ctxtAgentAddress1.Text) = True Then
                XtraMessageBox.Show("Address Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                ctxtAgentAddress1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pin codes get only the Code_NoJunk test, the same helper used for names and address; no
    ''' blank test is made here.
    ''' </summary>
    Private Sub ctxtAgentPinCode_Leave(sender As Object, e As EventArgs) Handles ctxtAgentPinCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                ' The message wording is separate from the test: whatever Code_NoJunk rejects
                ' produces this same text.
                If Code_NoJunk(ctxtAgentPinCode.Text) = True Then
                    XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtAgentPinCode.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the permanent pin code handler for the correspondence pin code, with the same mode
    ''' gate and the same single Code_NoJunk test.
    ''' </summary>
    Private Sub ctxtCorrespondencePinCode_Leave(sender As Object, e As EventArgs) Handles ctxtCorrespondencePinCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If Code_NoJunk(ctxtCorrespondencePinCode.Text) = True Then
                    XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ctxtCorrespondencePinCode.Focus()
                End If
            End If
        End If
    End Sub

        ''' <summary>
        ''' Reacts to this form's size changes by changing the z-order of controls on frmMenu, not
        ''' on this form.
        ''' </summary>
        Private Sub FrmAgentMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximized, the logo and motto controls and their panels are sent behind their
        ' sibling controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()

            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub


#End Region

#Region "Bar Menu Click"
    ''' <summary>
    ''' Turns a toolbar click into one of the form's events by matching the clicked item's Name; a
    ''' name matching no branch does nothing.
    ''' </summary>
    Private Sub brMainmenu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainmenu.ItemClick
        ' RaiseEvent runs the attached handlers synchronously, so an exception thrown in any of
        ' them ends up in this Catch.
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            ' Passes the exception and this form to CatchOperations instead of letting it escape
            ' the click handler.
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "-----Pan Details -------"

    ''' <summary>
    ''' Looks up the typed PAN in tblagent and clears the field when a row with the same value
    ''' already exists.
    ''' </summary>
    Private Sub ctxtPANNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPANNumber.Validating
        Dim lsError As String = ""
        Dim lsql As String = ""
        ' With an empty mode the lookup is skipped entirely, so browsing records never queries the
        ' table.
        If mCucat = "" Then
            Exit Sub
        Else
            lsql = ""
            ' Single quotes are doubled so the value stays inside the SQL literal; for example O'N
            ' is sent as O''N. The sender's text is read late-bound, so any control wired here
            ' must expose a Text property.
            lsql = lsql & "Select CPANNUMBER from tblagent where CPANNUMBER='" & Replace(CStr(sender.text), "'", "''") & "' "
            Dim dts As DataTable
            ' Uses the logged-in user's credentials and the first connection string; any error
            ' text is placed in lsError, which nothing here reads.
            dts = LD_DataTable(lsql, gcUserId, gcUserPass, gcDataString(0), lsError)
            ' A Nothing result is treated the same as no match, so a failed query lets the PAN
            ' through silently.
            If Not (dts Is Nothing) Then
                ' Any matching row counts as a duplicate. e.Cancel is never set, so validation
                ' still completes; the field is emptied and refocused instead.
                If dts.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("PAN number  already exists in Agent Master", "ZENSATRO: Agent Master")
                    ctxtPANNumber.Text = ""
                    ctxtPANNumber.Focus()
                End If
            End If
        End If
    End Sub

#End Region

#Region "Help Menu Click"
    ''' <summary>
    ''' F1 maps the focused control to a help topic in ZENSATRO.chm, looked up in the application's
    ''' startup folder. Other keys pass through untouched.
    ''' </summary>
    Private Sub ctxtAgentcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtAgentcode.KeyDown, ctxtAgentFirstName.KeyDown, _
                                                                                                                    ctxtAgentMiddleName.KeyDown, ctxtAgentLastName.KeyDown, _
                                                                                                                    ctxtAgentAddress1.KeyDown, ctxtAgentAddress2.KeyDown, _
                                                                                                                    ctxtAgentAddress3.KeyDown, ctxtAgentPinCode.KeyDown, _
                                                                                                                    ctxtAgentTeleNo.KeyDown, ctxtAgentMobile.KeyDown, ctxtPermanentEmailid.KeyDown, _
                                                                                                                    ctxtCorrespondenceAddress1.KeyDown, ctxtCorrespondenceAddress2.KeyDown, _
                                                                                                                    ctxtCorrespondenceAddress3.KeyDown, ctxtCorrespondencePinCode.KeyDown, ctxtCorrespondenceEmailId.KeyDown, _
                                                                                                                    ctxtBankName.KeyDown, ctxtBankBranch.KeyDown, ctxtBankAccount.KeyDown, ctxtAccountType.KeyDown, _
                                                                                                                    ctxtPANNumber.KeyDown, ctxtEmployeeAddressProof.KeyDown, ctxtSMName.KeyDown, ctxtQualification.KeyDown, _
                                                                                                                    ctxtEmployeeBranch.KeyDown, ctxtEmployeeZone.KeyDown, _
                                                                                                                    ctxtRSMName.KeyDown
        ' Any exception raised while opening the help file goes to CatchOperations instead of
        ' escaping the key handler.
        Try
            If e.KeyCode = Keys.F1 Then
                ' The name is read late-bound from the sender. A control gets a topic only if it
                ' is both wired in the Handles list and named in a Case here; names without a Case
                ' do nothing.
                Select Case sender.name
                    Case "ctxtAgentcode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2551")
                    Case "ctxtAgentFirstName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2552")
                    Case "ctxtAgentMiddleName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2553")
                    Case "ctxtAgentLastName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2554")
                    ' The three lines of the permanent address share one help topic; the
                    ' correspondence address lines below do the same.
                    Case "ctxtAgentAddress1", "ctxtAgentAddress2", "ctxtAgentAddress3"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2555")
                    Case "leCityMast"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2556")
                    Case "ctxtAgentPinCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2557")
                    Case "leStateMast"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2558")
                    Case "ctxtAgentTeleNo"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2559")
                    Case "ctxtAgentMobile"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2560")
                    Case "ctxtPermanentEmailid"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2561")
                    ' All three correspondence address lines open the same topic, matching the
                    ' grouping used for the permanent address.
                    Case "ctxtCorrespondenceAddress1", "ctxtCorrespondenceAddress2", "ctxtCorrespondenceAddress3"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2562")
                    Case "leCorrCity"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2563")
                    Case "leCorrState"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2564")
                    Case "ctxtCorrespondencePinCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2565")
                    Case "ctxtCorrespondenceEmailId"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2566")
                    Case "ctxtBankName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2567")
                    Case "ctxtBankBranch"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2568")
                    Case "ctxtBankAccount"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2569")
                    Case "ctxtAccountType"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2570")
                    Case "ctxtPANNumber"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2571")
                    Case "ctxtEmployeeAddressProof"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2572")
                    Case "leSmCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2573")
                    Case "ctxtSMName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2574")
                    Case "ctxtQualification"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2575")
                    Case "ctxtEmployeeBranch"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2576")
                    Case "ctxtEmployeeZone"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2577")
                    Case "dtxtIsueDate"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2578")
                    Case "dtxtDateofBirth"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2579")
                    Case "leRSMCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2580")
                    Case "ctxtRSMName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2581")
                End Select
            End If
        Catch ex As Exception
            ' Reports the failure against this form, the same way the toolbar handler does.
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "IssueDate Leave"

    ''' <summary>
    ''' Rejects an issue date earlier than today while the mode is "I" or "U" and the form is not
    ''' exiting.
    ''' </summary>
    Private Sub dtxtIsueDate_Leave(sender As Object, e As EventArgs) Handles dtxtIsueDate.Leave
        ' As in the other Leave handlers, the check is skipped while the form is closing.
        If Not IsExiting Then
            ' The entered text is read as a date and compared with today's date.
            If IsDate(dtxtIsueDate.Text) AndAlso CDate(dtxtIsueDate.Text) < Today And (mCucat = "I" Or mCucat = "U") Then
                ' Today carries no time part, so today's date passes and only a date of yesterday
                ' or earlier is rejected. Text that is not a date skips the check, because AndAlso
                ' stops before CDate is reached.
                XtraMessageBox.Show("Issue Date cannot be less than System date", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                dtxtIsueDate.Focus()
            End If
        End If
    End Sub
#End Region

End Class
