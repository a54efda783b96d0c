' Partial form class that validates the profile-setting editors, locks them after an edit ends,
' reorders the main menu's logo controls when the form is maximized, and opens F1 help for each
' editor. The field flag links the methods: DisableControls clears it, and the checker-count check
' runs only while it is non-empty. Option Compare Text makes the string comparisons and the Select
' Case below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Cleared by DisableControls; while empty, ntxtNoofCheckers_Validating returns without
    ''' checking.
    ''' </summary>
    Private flag As String
    ''' <summary>
    ''' Set to False by DisableControls when the fields are locked.
    ''' </summary>
    Private menuStripAccess As Boolean

    'validate controls on validating events
    Private Sub ctxtDisplaySlab_Validating(sender As Object, e As CancelEventArgs) Handles ctxtDisplaySlab.Validating
        Try
            ' Text is trimmed first, so an entry of only spaces counts as empty and cancelling
            ' keeps focus in the editor.
            If ctxtDisplaySlab.Text.Trim = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("Please enter the Profile Setting", "Profile Setting", MessageBoxButtons.OK)
                e.Cancel = True
                ctxtDisplaySlab.Focus()
                Exit Sub
            ElseIf ctxtDisplaySlab.Text.Trim <> "F" And ctxtDisplaySlab.Text.Trim <> "S" Then
                Dim result As DialogResult = XtraMessageBox.Show("Please enter the Profile Setting (F or S)", "Profile Setting" + Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
                ctxtDisplaySlab.Focus()
                Exit Sub
            End If
            ' Explicitly lets focus leave once the value is F or S.
            e.Cancel = False
        Catch ex As Exception
            bindErrorMessages(ex, Me)
        End Try
    End Sub
    Private Sub ntxtNoofCheckers_Validating(sender As Object, e As CancelEventArgs) Handles ntxtNoofCheckers.Validating
        Try
            ' Skips the check when no edit is in progress.
            If flag = "" Then
                Exit Sub
            End If
            If ntxtNoofCheckers.Text = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("Please enter the No of Checker", "Contoso CCM", MessageBoxButtons.OK)
                e.Cancel = True
            End If
        Catch ex As Exception
            bindErrorMessages(ex, Me)
        End Try
    End Sub
    Private Sub DisableControls()
        Try
            Dim msg As String = XtraMessageBox.Show("Do you want to save the changes ?", "Contoso CCM" + Text, MessageBoxButtons.YesNoCancel)
            menuStripAccess = False

            ' Disables every credential, connection-string and setting editor, leaving the form
            ' read-only.
            Me.ctxtLDPassword.Enabled = False
            Me.ctxtCDSLPassword.Enabled = False
            Me.ctxtNSDLPassword.Enabled = False

            Me.ctxtLdUsername.Enabled = False
            Me.ctxtLDConnectionString.Enabled = False

            Me.ctxtCDSLUsername.Enabled = False
            Me.ctxtCDSLConnectionString.Enabled = False

            Me.ctxtNSDLUserName.Enabled = False
            Me.ctxtNSDLConnectionString.Enabled = False
            ctxtDisplaySlab.Enabled = False
            Me.ntxtNoofCheckers.Enabled = False

            'enable or disable the menu items

            For Each ChildItem As Object In brMainMenu.Items
                ' Name is read late-bound on Object; only Add and Edit stay enabled, and every
                ' other item in brMainMenu is disabled.
                If (ChildItem.Name = "btAdd" Or ChildItem.Name = "btEdit") Then
                    ChildItem.Enabled = True
                Else
                    ChildItem.Enabled = False
                End If
            Next
            ' Clearing flag ends edit mode, so ntxtNoofCheckers_Validating stops enforcing a
            ' value.
            flag = ""

        Catch ex As Exception
            bindErrorMessages(ex, Me)
        End Try
    End Sub
    Private Sub frmProfileSetting_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximized, frmMenu's logo and motto controls are pushed to the back of their
        ' z-order.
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

    'Help on F1
    Private Sub frmProfileSetting_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtNSDLConnectionString.KeyDown, ctxtNSDLPassword.KeyDown, ctxtNSDLUserName.KeyDown, ctxtCDSLConnectionString.KeyDown, ctxtCDSLPassword.KeyDown, ctxtCDSLUsername.KeyDown, ctxtLDConnectionString.KeyDown, ctxtLDPassword.KeyDown, ctxtLdUsername.KeyDown, ntxtNoofCheckers.KeyDown, ctxtDisplaySlab.KeyDown
        Try
            ' Keys other than F1 are ignored.
            If e.KeyCode = Keys.F1 Then
                ' One handler serves all the editors, and sender.Name picks the topic. The
                ' username, password and connection-string editors of each group share one topic
                ' ID in DRTCHM.chm, which is looked up in the application's startup folder.
                Select Case sender.Name
                    Case "ctxtNSDLUserName", "ctxtNSDLPassword", "ctxtNSDLConnectionString"
                        Help.ShowHelp(Me, Application.StartupPath & "\DRTCHM.chm", HelpNavigator.TopicId, "356")
                    Case "ctxtCDSLUsername", "ctxtCDSLPassword", "ctxtCDSLConnectionString"
                        Help.ShowHelp(Me, Application.StartupPath & "\DRTCHM.chm", HelpNavigator.TopicId, "385")
                    Case "ctxtLdUsername", "ctxtLDPassword", "ctxtLDConnectionString"
                        Help.ShowHelp(Me, Application.StartupPath & "\DRTCHM.chm", HelpNavigator.TopicId, "365")
                    Case "ntxtNoofCheckers"
                        Help.ShowHelp(Me, Application.StartupPath & "\DRTCHM.chm", HelpNavigator.TopicId, "378")
                    Case "ctxtDisplaySlab"
                        Help.ShowHelp(Me, Application.StartupPath & "\DRTCHM.chm", HelpNavigator.TopicId, "379")
                End Select
            End If
        Catch ex As Exception
            bindErrorMessages(ex, Me)
        End Try
    End Sub

End Class
