' Handles keyboard input, form closing, start-up setup and record navigation for a DevExpress
' family master form. Load builds the toolbar from a list of captions, fills the lists and shows
' the first row of dt through FetchPosition. Navigator clicks, and the P and N keys outside
' ADD/EDIT mode, move through dt and call FetchPosition with that row's key. Closing stays blocked
' until formclose is True, and Escape asks for confirmation before it calls CloseForm. Option
' Compare Text makes every string comparison here case-insensitive, including the caption and mode
' checks.
Option Compare Text

Imports TORVEDOR.TORVEDOR.CF
Imports DevExpress.XtraEditors

Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar in Load from the caption list passed to LD_ToolBar.
    ''' </summary>
    Private cfToolBar As LDToolBar
    ''' <summary>
    ''' Rows that the navigator walks by index; Load shows row 0 through its FMC column, and
    ''' navigation passes column 0 of the target row.
    ''' </summary>
    Private dt As DataTable
    Private ToolTipController As CCMToolTipCtrl
    ''' <summary>
    ''' While this holds "ADD" or "EDIT" in any letter case, the P and N keys do not move the
    ''' record; Nothing compares as an empty string, so navigation is allowed when it is unset.
    ''' </summary>
    Private ButtonClickedInGridEvent As String
    ''' <summary>
    ''' FormClosing cancels every close attempt, including the title-bar close box, while this is
    ''' False.
    ''' </summary>
    Private formclose As Boolean

#Region " Private Sub Controls_KeyDown "

    ''' <summary>
    ''' On F1, picks a help topic from the sender's Caption, read late-bound, so each listed control
    ''' must expose Caption; captions Item01 to Item20 map to Topic01 to Topic20, and any other
    ''' caption opens nothing.
    ''' </summary>
    Private Sub Controls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtfamilyname.KeyDown, _
    ctxtfamilycode.KeyDown, chkinstitution.KeyDown, lebranchcode.KeyDown, ctxtfamilymobile.KeyDown, ctxtfamilyomgeoacronym.KeyDown, _
    ctxtfamilyinterestac.KeyDown, ctxtfamilycountry.KeyDown, ctxtfamilystate.KeyDown, ntxtfamilypin.KeyDown, ctxtfamilycity.KeyDown, _
    ctxtfamilyadd3.KeyDown, ctxtfamilyadd2.KeyDown, ctxtfamilyadd1.KeyDown, leldfirmname.KeyDown, chkSaveToNSDL.KeyDown, _
    ccboDPID.KeyDown, chkSaveToCDSL.KeyDown, ctxtEmailID.KeyDown, chkapplychanges.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case sender.Caption
                Case "Item01"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic01")
                Case "Item02"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic02")
                Case "Item03"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic03")
                Case "Item04"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic04")
                Case "Item05"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic05")
                Case "Item06"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic06")
                Case "Item07"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic07")
                Case "Item08"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic08")
                Case "Item09"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic09")
                Case "Item10"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic10")
                Case "Item11"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic11")
                Case "Item12"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic12")
                Case "Item13"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic13")
                Case "Item14"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic14")
                Case "Item15"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic15")
                Case "Item16"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic16")
                Case "Item17"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic17")
                Case "Item18"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic18")
                Case "Item19"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic19")
                Case "Item20"
                    Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "Topic20")
            End Select
        End If
    End Sub

#End Region

#Region " Private Sub frmLDfamilymaster_FormClosing "

    ''' <summary>
    ''' Cancelling here is what forces closes through the path that sets formclose.
    ''' </summary>
    Private Sub frmLDfamilymaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If formclose = False Then
            e.Cancel = True
        End If
    End Sub

#End Region

#Region " Private Sub frmLDfamilymaster_KeyPress "

    ''' <summary>
    ''' Passes the sender's Properties.Tag to the custom validation rule as its rule data; a
    ''' rejected key becomes ChrW(0), so no character reaches the text box.
    ''' </summary>
    Private Sub frmLDfamilymaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtfamilyname.KeyPress, _
    ctxtfamilycode.KeyPress, ctxtfamilyomgeoacronym.KeyPress, ctxtfamilyinterestac.KeyPress, ctxtfamilycountry.KeyPress, _
    ctxtfamilystate.KeyPress, ctxtfamilyadd3.KeyPress, ctxtfamilyadd2.KeyPress, ctxtfamilyadd1.KeyPress, ctxtEmailID.KeyPress
        Try
            Dim objcf As New clsValidate.CustomValidationRule
            If objcf.Validate(sender, e.KeyChar, sender.Properties.Tag, "Validation", False) = False Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ' Errors are shown on the form rather than rethrown, so the key event completes.
            TORVEDOR.TORVEDOR.CF.CF.DisplayErrors(ex, Me)
        End Try
    End Sub

#End Region

#Region " Private Sub frmLDfamilymaster_PressnumberAndOther "

    ''' <summary>
    ''' Numeric-only filter for the mobile and PIN boxes: a rejected key is suppressed with Handled
    ''' and a tooltip appears at the box's left centre.
    ''' </summary>
    Private Sub frmLDfamilymaster_PressnumberAndOther(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtfamilymobile.KeyPress, _
                ntxtfamilypin.KeyPress
        Try
            Dim objvalidate As New clsValidate
            If objvalidate.ValidateNumber(e, False, True) = False Then
                e.Handled = True
                ToolTipController.ShowToolTip(sender, " Enter Numeric only ", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            End If
            objvalidate = Nothing
        Catch ex As Exception
            TORVEDOR.TORVEDOR.CF.CF.DisplayErrors(ex, Me)
        End Try
    End Sub

#End Region

#Region " Private Sub frmLDfamilymaster_KeyDown "

    ''' <summary>
    ''' The three checks are independent, so one key can meet more than one of them.
    ''' </summary>
    Private Sub frmLDfamilymaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Do you want to close this form?", "Confirm - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    CloseForm()
                End If
            End If

            ' Navigation is blocked while a record is being added or edited, so its fields are not
            ' reloaded under the user.
            If ButtonClickedInGridEvent <> "ADD" And ButtonClickedInGridEvent <> "EDIT" Then
                If e.KeyCode = Keys.P Then
                    ' Goes through the navigator's own button click, so the move uses the same
                    ' position logic as a mouse click.
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If

            If e.KeyCode = Keys.F1 Then
                ' The form-level F1 help opens a single topic named after the form, unlike the
                ' per-control topics.
                Help.ShowHelp(Me, Application.StartupPath & "\HTML Files\help.chm", HelpNavigator.TopicId, "frmLDfamilymaster")
            End If
        Catch ex As Exception
            TORVEDOR.TORVEDOR.CF.CF.DisplayErrors(ex, Me)
        End Try
    End Sub

#End Region

#Region " Private Sub frmLDfamilymaster_Load "

    Private Sub frmLDfamilymaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            ' The order of captions sets the toolbar button order; "Exit Data" must match the
            ' caption that the loop below disables.
            Dim arrButtons As New ArrayList
            With arrButtons
                Dim AddData As Integer = .Add("Save FamilyMaster")
                Dim EditData As Integer = .Add("Edit/Modify Client")
                Call .Add("Delete")
                Dim RefreshData As Integer = .Add("Refresh")
                Call .Add("Export To Excel")
                Dim SaveData As Integer = .Add("Exit Data")
                Call .Add("Insert Data")
                Call .Add("Change Client")
            End With

            cfToolBar.LD_ToolBar(Me, brMainMenu, Bar2, arrButtons)

            ' dt must be populated by the time of the row check below; if it is Nothing, the
            ' exception goes to DisplayErrors and the remaining setup is skipped.
            fetchlastfiveyearlistbox()

            FillDPID()
            ' With an empty table no record is shown at start-up.
            If dt.Rows.Count > 0 Then
                Call FetchPosition(dt.Rows(0)("FMC").ToString, Nothing)
            End If

            ' Sets the closing date as day/month text with no year.
            dtClosingDate.Text = "31/03"
            grVwfamily.ColumnPanelRowHeight = 30
            grVwfamily.OptionsBehavior.Editable = False
            grVwldsegmentinformation.OptionsBehavior.Editable = False
            ' Every toolbar item starts enabled except "Exit Data", and each item's Tag keeps its
            ' caption.
            For Each ctrl In brMainMenu.Items
                If ctrl.Caption = "Exit Data" Then
                    ctrl.Enabled = False
                Else
                    ctrl.Enabled = True
                End If
                ctrl.Tag = ctrl.Caption
            Next
        Catch ex As Exception
            TORVEDOR.TORVEDOR.CF.CF.DisplayErrors(ex, Me)
        End Try
    End Sub

#End Region

#Region " Private Sub DNFillDisplay_ButtonClick "

    ''' <summary>
    ''' Computes the target index from the navigator's current position instead of letting it move
    ''' on its own. Example: with 5 rows at position 4, Next gives 5, which fails the bound check,
    ''' so nothing is fetched.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Turns off grid multi-selection before a new record is loaded.
            grVwfamily.OptionsSelection.MultiSelect = False
            Dim pos As Integer = DNFillDisplay.Position

            ' Button types not listed keep the current position, so those clicks reload the
            ' current row.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    pos = 0
                Case "Last"
                    pos = dt.Rows.Count - 1
                Case "Next", "NextPage"
                    pos += 1
                Case "Prev", "PrevPage"
                    pos -= 1
            End Select

            ' An empty table gives an upper bound of -1, so no button fetches anything; Prev at
            ' position 0 gives -1 and is ignored.
            If pos >= 0 And pos <= dt.Rows.Count - 1 Then
                ' Passes column 0 of the row as the key, while Load passes the FMC column, so both
                ' calls depend on the column order of dt.
                Call FetchPosition(dt.Rows.Item(pos).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            TORVEDOR.TORVEDOR.CF.CF.DisplayErrors(ex, Me)
        End Try
    End Sub

#End Region

End Class
