' Three handlers for the agent master form check its fields. One rejects a number that the lookup
' already finds, one opens a help topic on F1, and one warns on a past issue date. Option Compare
' Text makes every string comparison here ignore case, so control names and mode strings such as
' _sDmode match in any letter case. The handlers share _sDmode, which selects whether the checks
' run. They also share _Cancel, which suppresses the date warning, and objMaster, which supplies
' the lookup text.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports TORVEDOR.DataAccess
Imports TORVEDOR
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Dereferenced in the Validating handler whenever the mode is non-empty, so it must be
    ''' assigned before the field can be left in such a mode, or a NullReferenceException follows.
    ''' </summary>
    Private objMaster As TORVEDOR.clsCompanySpecificMaster
    ''' <summary>
    ''' An empty value turns the duplicate lookup off. ModAdd and ModCopy values turn the past-date
    ''' warning on.
    ''' </summary>
    Dim _sDmode As String
    ''' <summary>
    ''' When True, the issue-date Leave handler does nothing.
    ''' </summary>
    Dim _Cancel As Boolean

    ''' <summary>
    ''' Rejection clears the text and calls Focus. e.Cancel is never changed, so the focus change
    ''' itself still completes before the field regains focus.
    ''' </summary>
    Private Sub ctxtPANNumber_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPANNumber.Validating
        Dim CurStr As String = ""
        Dim FoundMsg As String = ""
        Dim tblList As DataTable
        ' With an empty mode any entered number is accepted without a lookup.
        If _sDmode = "" Then
        Else
            ' The lookup is built from code 6 and the entered text, passed as the tax ID argument,
            ' with the other arguments left empty.
            CurStr = CStr(objMaster.getAgentMaster(CurCompName, 6, "", ctxtPANNumber.Text, "", CurCompSpecLvl))
            tblList = ClientFunctions.FillValidateList(CurStr, CurConstr, CurCompName, Primaryplancode(0), FoundMsg, CurCompSpecLvl)
            ' A Nothing table is treated like an empty one, with no warning.
            If IsNothing(tblList) = False Then
                ' One returned row is enough. If the lookup yields one row, the warning shows, the
                ' text becomes empty and the cursor returns to the field.
                If tblList.Rows.Count > 0 Then
                    Dim result = XtraMessageBox.Show((MSG0074), (TitleMsgWarning))
                    ctxtPANNumber.Text = ""
                    ctxtPANNumber.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One KeyDown handler serves 27 text boxes. Only F1 does anything. Every other key passes
    ''' through untouched.
    ''' </summary>
    Private Sub CommonHelpKeydown(sender As Object, e As KeyEventArgs) Handles ctxtPermanentEmailid.KeyDown, ctxtAgentAddress3.KeyDown, ctxtAgentAddress2.KeyDown, ctxtAgentAddress1.KeyDown, ctxtAgentcode.KeyDown,
       ctxtAgentLastName.KeyDown, ctxtAgentMiddleName.KeyDown, ctxtAgentMobile.KeyDown, ctxtAgentTeleNo.KeyDown, ctxtCorrespondenceEmailId.KeyDown, ctxtCorrespondencePinCode.KeyDown, ctxtCorrespondenceAddress3.KeyDown,
       ctxtCorrespondenceAddress2.KeyDown, ctxtCorrespondenceAddress1.KeyDown, ctxtAccountType.KeyDown, ctxtBankAccount.KeyDown, ctxtBankBranch.KeyDown, ctxtBankName.KeyDown, ctxtSMName.KeyDown, ctxtEmployeeAddressProof.KeyDown,
       ctxtPANNumber.KeyDown, ctxtEmployeeZone.KeyDown, ctxtEmployeeBranch.KeyDown, ctxtQualification.KeyDown, ctxtRSMName.KeyDown, ctxtAgentFirstName.KeyDown, ctxtAgentPinCode.KeyDown

        Try
            If e.KeyCode = System.Windows.Forms.Keys.F1 Then

                ' sender is typed Object, so Name is resolved by late binding at run time. A
                ' sender without Name raises an exception that the Catch below handles.
                Dim activeCtrlName As Object = sender.Name
                ' Select Case True runs the first Case whose test is True. A name matching none of
                ' the listed strings opens no help.
                Select Case True
                    Case activeCtrlName = "ControlName01"
                        ' Every branch opens the same file, StartupPath joined with HLPLIC, and
                        ' differs only in the topic ID.
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic01")
                    Case activeCtrlName = "ControlName02"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic02")
                    Case activeCtrlName = "ControlName03"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic03")
                    Case activeCtrlName = "ControlName04"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic04")
                    ' Three names share one topic, as at ControlName14 to 16. So 35 names map to
                    ' 31 topics, and a topic number lags its name number from here on.
                    Case activeCtrlName = "ControlName05" OrElse activeCtrlName = "ControlName06" OrElse activeCtrlName = "ControlName07"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic05")
                    Case activeCtrlName = "ControlName08"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic06")
                    Case activeCtrlName = "ControlName09"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic07")
                    Case activeCtrlName = "ControlName10"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic08")
                    Case activeCtrlName = "ControlName11"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic09")
                    Case activeCtrlName = "ControlName12"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic10")
                    Case activeCtrlName = "ControlName13"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic11")
                    Case activeCtrlName = "ControlName14" OrElse activeCtrlName = "ControlName15" OrElse activeCtrlName = "ControlName16"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic12")
                    Case activeCtrlName = "ControlName17"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic13")
                    Case activeCtrlName = "ControlName18"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic14")
                    Case activeCtrlName = "ControlName19"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic15")
                    Case activeCtrlName = "ControlName20"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic16")
                    Case activeCtrlName = "ControlName21"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic17")
                    Case activeCtrlName = "ControlName22"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic18")
                    Case activeCtrlName = "ControlName23"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic19")
                    Case activeCtrlName = "ControlName24"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic20")
                    Case activeCtrlName = "ControlName25"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic21")
                    Case activeCtrlName = "ControlName26"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic22")
                    Case activeCtrlName = "ControlName27"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic23")
                    Case activeCtrlName = "ControlName28"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic24")
                    Case activeCtrlName = "ControlName29"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic25")
                    Case activeCtrlName = "ControlName30"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic26")
                    Case activeCtrlName = "ControlName31"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic27")
                    Case activeCtrlName = "ControlName32"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic28")
                    Case activeCtrlName = "ControlName33"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic29")
                    Case activeCtrlName = "ControlName34"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic30")
                    Case activeCtrlName = "ControlName35"
                        Help.ShowHelp(Me, (System.Windows.Forms.Application.StartupPath) & (HLPLIC), HelpNavigator.TopicId, "HelpTopic31")
                End Select
            End If
        Catch ex As Exception
            ' Any failure, including one raised while opening the help file, goes to Cctsig with
            ' this form and is not rethrown, so the key press never crashes the form.
            Cctsig(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Runs whenever focus leaves the issue-date box. It only warns and never changes or rejects
    ''' the entered value.
    ''' </summary>
    Private Sub dtxtIsueDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtxtIsueDate.Leave
        ' And binds tighter than AndAlso, so the condition reads as IsDate AndAlso (earlier than
        ' today And mode is Add or Copy). CDate therefore only runs on text IsDate accepts, and
        ' unparsable text gives no warning. The comparison is strict. Yesterday's date in Add mode
        ' warns, while today's date does not.
        If _Cancel = False Then
            ' The entered text is read as a date and compared with today's date. Only Add and Copy
            ' modes warn. Other modes accept any date.
            If IsDate(dtxtIsueDate.Text) AndAlso CDate(dtxtIsueDate.Text) < Today And (_sDmode = ModAdd Or _sDmode = ModCopy) Then
                ' The form's own caption is appended to the warning title.
                Dim result = XtraMessageBox.Show((MSG25041), TitleMsgWarning & Me.Text, MessageBoxButtons.OK)
                ' The text is left as entered, so after the warning the user may keep the past
                ' date.
                dtxtIsueDate.Focus()
            End If
        End If
    End Sub

End Class
