' Drives the agent master form: on load it sets up the lookup and date editors, builds the
' toolbar, fills the RSM and SM lists, shows the first row of DT_Table and turns editing off. The
' navigator then moves through DT_Table by row index and redisplays each row through BSet_Display,
' keyed on the row's first column. Leave handlers validate the name, address and pin-code boxes
' only while I_Insert_Update is "I" or "U" and SkipValidations is off. Toolbar clicks are turned
' into the form's button events by item name. Option Compare Text makes every string comparison
' here case-insensitive, including the tag, item-name, button-type and mode checks.
Option Compare Text
Imports DevExpress.Utils

Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Private Sub FBNFillData_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Runs before any other setup, passing the form's own window handle.
        LD_DisableCloseButton(Handle)
        Me.Top = 0
        Me.Left = 0
        ' Lets Space close the popup of each lookup and date editor below.
        leSmCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leRSMCode.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leCorrCity.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leCorrState.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        dtxtIsueDate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        dtxtDateofBirth.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        frmMenu.PicApexLogo.SendToBack()
        Try
            ' The order of the names in this list is the order passed to LD_ToolBar.
            Dim Btnlist As New ArrayList
            With Btnlist
                .Add(Global.WindowsApplication1.ButtonNames.BtnNew)
                .Add(Global.WindowsApplication1.ButtonNames.BtnModify)
                .Add(Global.WindowsApplication1.ButtonNames.BtnDelete)
                .Add(Global.WindowsApplication1.ButtonNames.BtnSearch)
                .Add(Global.WindowsApplication1.ButtonNames.BtnOk)
                .Add(Global.WindowsApplication1.ButtonNames.BtnSaveSkip)
                .Add(Global.WindowsApplication1.ButtonNames.BtnCancel)
                .Add(Global.WindowsApplication1.ButtonNames.BtnExit)
            End With
            LD_ToolBar(Me, brMainmenu, Bar1, Btnlist)
            ' Both lists are filled before the first record is shown.
            Call FillRsmList()
            Call FillSmList()
            ' On an empty table no record is displayed; the form still loads with editing off.
            If DT_Table.Rows.Count > 0 Then
                Call BSet_Display(DT_Table.Rows(0).Item(0).ToString)
            End If
            LD_EnableChange(Me, False)


            ' Items tagged "D" (in any case) are disabled and all others enabled, and each caption
            ' is replaced by its tag, so an item's tag decides both its state and its label.
            For Each item In brMainmenu.Items()
                item.Enabled = If(item.Tag = "D", False, True)
                item.Caption = item.Tag
            Next

            WaitForm.Instance.ShowProgress = False
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target row from the navigator's current position and the button pressed, and
    ''' shows it only if it falls inside DT_Table.
    ''' </summary>
    Private Sub DNFillDisplay_Click(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim I1 As Integer
            I1 = DNFillDisplay.Position()


            ' Any other button type leaves I1 at the current position, so that row is shown again.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    I1 = 0
                Case "Last"
                    I1 = DT_Table.Rows.Count - 1
                Case "Next"
                    I1 = I1 + 1
                Case "Prev"
                    I1 = I1 - 1
            End Select
            ' Example: with 5 rows and the position at 4, Next gives 5, which fails this test and
            ' shows "Bottom of file". On an empty table, Last gives -1 and also ends up at the
            ' alert.
            If I1 >= 0 And I1 <= DT_Table.Rows.Count - 1 Then
                ' The navigation is audited only when a row is actually displayed.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuagent)
                Call BSet_Display(DT_Table.Rows(I1).Item(0).ToString)
            Else
                Select Case e.Button.ButtonType.ToString
                    Case "First", "Prev"
                        ShowCustomAlert("Top of file ")
                    Case "Last", "Next"
                        ShowCustomAlert("Bottom of file")
                End Select
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub leSmCode_LostFocus(sender As Object, e As EventArgs) Handles leSmCode.LostFocus
        ' Copies the name column of the chosen lookup row into the read-out box, then disables the
        ' box so the name can only come from the lookup.
        ctxtSMName.Text = leSmCode.GetColumnValue("SMName")
        ctxtSMName.Enabled = False
    End Sub
    Private Sub leRSMCode_LostFocus(sender As Object, e As EventArgs) Handles leRSMCode.LostFocus
        ctxtRSMName.Text = leRSMCode.GetColumnValue("RSMName")
        ctxtRSMName.Enabled = False
    End Sub
    Private Sub ctxtAgentFirstName_Leave(sender As Object, e As EventArgs) Handles ctxtAgentFirstName.Leave
        If SkipValidations Then Exit Sub
        ' The blank check runs first, so Substring(0, 1) is only reached when the trimmed text has
        ' at least one character.
        If I_Insert_Update = "I" Or I_Insert_Update = "U" Then
            If ctxtAgentFirstName.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Agent First Name should not blank ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Focus goes back to the box so the user has to correct it before moving on.
                ctxtAgentFirstName.Focus()
            ElseIf IsNumeric(ctxtAgentFirstName.Text.Trim.Substring(0, 1)) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Agent First Name should not be Numeric ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentFirstName.Focus()
            ElseIf LD_SpecialChar(ctxtAgentFirstName.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Special character not allowed in Agent First name......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentFirstName.Focus()
            End If
        End If
    End Sub
    Private Sub ctxtAgentMiddleName_Leave(sender As Object, e As EventArgs) Handles ctxtAgentMiddleName.Leave
        If SkipValidations Then Exit Sub
        ' Same three checks as the first name: blank, leading digit, special characters.
        If I_Insert_Update = "I" Or I_Insert_Update = "U" Then
            If ctxtAgentMiddleName.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Agent Middle Name should not blank ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentMiddleName.Focus()
            ElseIf IsNumeric(ctxtAgentMiddleName.Text.Trim.Substring(0, 1)) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Agent Middle Name should not be Numeric ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentMiddleName.Focus()
            ElseIf LD_SpecialChar(ctxtAgentMiddleName.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Special character not allowed in Agent Middle name......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentMiddleName.Focus()
            End If
        End If
    End Sub
    Private Sub ctxtAgentLastName_Leave(sender As Object, e As EventArgs) Handles ctxtAgentLastName.Leave
        If SkipValidations Then Exit Sub
        ' Same three checks as the first name, applied to the last name.
        If I_Insert_Update = "I" Or I_Insert_Update = "U" Then
            If ctxtAgentLastName.Text.Trim = "" Then
                Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Agent Last Name should not blank ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentLastName.Focus()
            ElseIf IsNumeric(ctxtAgentLastName.Text.Trim.Substring(0, 1)) Then
                Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Agent Last Name should not be Numeric ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentLastName.Focus()
            ElseIf LD_SpecialChar(ctxtAgentLastName.Text) Then
                Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Special character not allowed in Agent Last name......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentLastName.Focus()
            End If
        End If
    End Sub
    Private Sub ctxtAgentAddress1_Leave(sender As Object, e As EventArgs) Handles ctxtAgentAddress1.Leave
        If SkipValidations Then Exit Sub
        ' Only the blank check depends on the insert/update mode. The special-character check
        ' below runs in any mode unless SkipValidations is set.
        If ctxtAgentAddress1.Text.Trim = "" And (I_Insert_Update = "I" Or I_Insert_Update = "U") Then
            Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Agent Address should not blank ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtAgentAddress1.Focus()
        ElseIf LD_SpecialChar(ctxtAgentAddress1.Text) Then
            Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Special character not allowed in Agent Address......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtAgentAddress1.Focus()
        End If
    End Sub
    Private Sub ctxtAgentPinCode_Leave(sender As Object, e As EventArgs) Handles ctxtAgentPinCode.Leave
        If SkipValidations Then Exit Sub
        If I_Insert_Update = "I" Or I_Insert_Update = "U" Then
            ' Pin codes are only checked for special characters. Blank or non-numeric values pass.
            If LD_SpecialChar(ctxtAgentPinCode.Text) Then
                Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Special character not allowed in Agent PinCode ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentPinCode.Focus()
            End If
        End If
    End Sub
    Private Sub ctxtCorrespondencePinCode_Leave(sender As Object, e As EventArgs) Handles ctxtCorrespondencePinCode.Leave
        If SkipValidations Then Exit Sub
        If I_Insert_Update = "I" Or I_Insert_Update = "U" Then
            ' Uses the same message text as the agent pin code.
            If LD_SpecialChar(ctxtCorrespondencePinCode.Text) Then
                Dim dg = DevExpress.XtraEditors.XtraMessageBox.Show("Special character not allowed in Agent PinCode ......", "Validation Warning : " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtCorrespondencePinCode.Focus()
            End If
        End If
    End Sub
    Private Sub FBNFillData_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the menu form's logo and motto controls are sent behind it.
        ' Minimized and normal states change nothing.
        If Me.WindowState = Windows.Forms.FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = Windows.Forms.FormWindowState.Minimized Or Me.WindowState = Windows.Forms.FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub

    ''' <summary>
    ''' Maps the clicked toolbar item to the matching button event by its Name. RaiseEvent runs the
    ''' handlers on this call, so exceptions they throw are caught and shown here.
    ''' </summary>
    Private Sub brMainmenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainmenu.ItemClick
        Try
            If e.Item.Name = "BtnNew" Then
                RaiseEvent BNew_Click()
            ElseIf e.Item.Name = "BtnModify" Then
                RaiseEvent BModify_Click()
            ElseIf e.Item.Name = "BtnDelete" Then
                RaiseEvent BDelete_Click()
            ElseIf e.Item.Name = "BtnSearch" Then
                RaiseEvent BSearch_Click()
            ElseIf e.Item.Name = "BtnSaveSkip" Then
                RaiseEvent BSaveandSkip_Click()
            ElseIf e.Item.Name = "BtnOk" Then
                RaiseEvent BOk_Click()
            ElseIf e.Item.Name = "BtnCancel" Then
                RaiseEvent BCancel_Click()
            ElseIf e.Item.Name = "BtnExit" Then
                RaiseEvent BExit_Click()
            ElseIf e.Item.Name = "" Then
                RaiseEvent BOther_Click()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
