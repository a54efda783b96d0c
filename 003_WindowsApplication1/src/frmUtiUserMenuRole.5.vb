' Validates the user-role edit fields as the user leaves them and keeps related controls
' consistent. Most checks return early while EditDocNo is empty. Lookups build SQL through
' mvarDB.getutiUserMenuRole from a numeric selector and the field text, then run it with
' clsValidate.GetRecord. On a miss they show a message and return focus to the field. The
' user-status combo drives the lock flag and the inactive date range, and F2 in the branch box
' opens a shared search form whose tab-separated result fills the box.
Option Compare Text

Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors

Imports TORVEDOR.clsUtility
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports System.ComponentModel
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json

Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' An empty value, or Nothing, which VB compares equal to "", makes the email, re-entered
    ''' password, group, bank and branch checks skip their work.
    ''' </summary>
    Private EditDocNo As String

    ''' <summary>
    ''' Builds the lookup SQL. The second argument picks the query: 6 for group, 9 for branch and 10
    ''' for bank here.
    ''' </summary>
    Private mvarDB As TORVEDOR.clsUtility

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()
    Private Delegate Sub InvokeCallback9()

    ''' <summary>
    ''' Option Compare Text makes these comparisons case-insensitive. Only the three inactive
    ''' statuses force the lock to T. Other values leave it as it is until Validated runs.
    ''' </summary>
    Private Sub ccbouseridstatus_EditValueChanged(sender As Object, e As EventArgs) Handles ccbouseridstatus.EditValueChanged
        If ccbouseridstatus.Text = "Disabled" Or ccbouseridstatus.Text = "Deactivated" Or ccbouseridstatus.Text = "Deceased" Then
            ccboUserLock.Text = "T"
        End If
    End Sub

    ''' <summary>
    ''' This runs after the edit is committed, so it overrides EditValueChanged. An EditValue of
    ''' "True" clears and disables the inactive range and sets the lock to F. Any other value
    ''' enables the range and sets it to T.
    ''' </summary>
    Private Sub ccbouseridstatus_Validated(sender As Object, e As EventArgs) Handles ccbouseridstatus.Validated
        If ccbouseridstatus.EditValue = "True" Then
            ddpinactivefrom.Text = ""
            ddpinactiveto.Text = ""
            ddpinactivefrom.Enabled = False
            ddpinactiveto.Enabled = False
            ccboUserLock.Text = "F"
        Else
            ddpinactivefrom.Enabled = True
            ddpinactiveto.Enabled = True
            ccboUserLock.Text = "T"
        End If
    End Sub

    Private Sub ctxtEmailID_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtEmailID.Validating
        Try
            If EditDocNo = "" Then
                Exit Sub
            End If
            If ctxtEmailID.Text.Trim = "" Then Exit Sub

            Dim lcCommon As New TORVEDOR.LDcommonFunctions
            ' On a bad address focus goes back to the box, but validation is not cancelled.
            If Not lcCommon.LD_EmailCheck(ctxtEmailID.Text, False) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid email address!", "Validation", MessageBoxButtons.OK)
                Dim test As Boolean = ctxtEmailID.Focus()
                lcCommon = Nothing
                Exit Sub
            End If
        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub

    Private Sub ctxtReEnterPassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtReEnterPassword.Validating
        Try
            If EditDocNo = "" Then
                Exit Sub
            End If
            ' Clearing the confirmation also clears the password, so the pair stays in step.
            If ctxtReEnterPassword.Text = "" Then
                ctxtPassword.Text = ""
                Exit Sub
            End If

            ' An ordinal comparison stays case-sensitive despite Option Compare Text. Both sides
            ' are trimmed, so trailing spaces are ignored.
            If Not String.Equals(ctxtReEnterPassword.Text.Trim, ctxtPassword.Text.Trim, StringComparison.Ordinal) Then
                Dim dlgRes As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Password not match!", "Validation - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtReEnterPassword.Text = ""
                Dim test As Boolean = ctxtReEnterPassword.Focus()
            End If
        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBankID_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtBankID.KeyDown
        Try
        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtBranch.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim frmCS As New frmCommonSearch
                ' gcModule must be set before ShowDialog so the shared search form knows to run
                ' the branch lookup.
                gcModule = "BrnMstLookup"
                Dim dlgRes As DialogResult = frmCS.ShowDialog(Me)
                gcKeytoReturn = ""
                If frmCS.pcSearchRetString <> "" Then
                    Dim mySplit() As String
                    ' The second tab-separated field is written back, so a result of "A" & vbTab &
                    ' "B" puts "B" in the box.
                    mySplit = Split(frmCS.pcSearchRetString, vbTab)
                    sender.EditValue = mySplit(1).ToString
                End If
            End If
        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub

    Private Sub leGroup_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leGroup.Validating
        ' OrElse with Convert.ToString keeps a Nothing EditValue from throwing.
        If EditDocNo = "" OrElse Convert.ToString(sender.EditValue).Trim = "" Then Exit Sub

        Dim lcSQL As String = ""
        Dim lcRes As String = ""
        lcSQL = mvarDB.getutiUserMenuRole(PConnectString, 6, leGroup.Text.Trim, pDBType)
        Dim lcVal As New clsValidate
        lcRes = lcVal.GetRecord(lcSQL, pDBType)
        ' Selector 6 reports a hit as "T". Anything else counts as a miss, and focus returns to
        ' the group box.
        If lcRes <> "T" Then
            Dim dlgRes As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Group not found", Me.Text)
            leGroup.Focus()
        End If
    End Sub

    Private Sub ctxtbankid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If EditDocNo = "" Or sender.EditValue.Trim = "" Then Exit Sub

        Dim lcSQL As String = ""
        Dim lcRes As String = ""
        lcSQL = mvarDB.getutiUserMenuRole(PConnectString, 10, ctxtBankID.Text.Trim, pDBType)
        Dim lcVal As New clsValidate
        lcRes = lcVal.GetRecord(lcSQL, pDBType)
        ' For the bank query an empty result means no match, so the box is cleared and refocused.
        If lcRes = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Bank not found", Me.Text)
            sender.EditValue = ""
            Dim test As Boolean = ctxtBankID.Focus()
        End If
    End Sub

    Private Sub ctxtbranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBranch.Validating
        If EditDocNo = "" Or sender.EditValue.Trim = "" Then Exit Sub

        Dim lcSQL As String = ""
        Dim lcRes As String = ""
        ' The branch text is passed untrimmed, unlike the group and bank lookups.
        lcSQL = mvarDB.getutiUserMenuRole(PConnectString, 9, ctxtBranch.Text, pDBType)
        Dim lcVal As New clsValidate
        lcRes = lcVal.GetRecord(lcSQL, pDBType)
        If lcRes = "" Then
            Dim dlgRes As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Branch not found", Me.Text)
            sender.EditValue = ""
            Dim test As Boolean = ctxtBranch.Focus()
        End If
    End Sub

    Private Sub ctxtPassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPassword.Validating
        If ctxtPassword.Text.Trim = "" Then
            Exit Sub
        End If
        'check strong password
        If pUserType = "F" Then
            Exit Sub
        End If
        ' Strength is checked only for a non-blank password when pUserType is not F. A failure
        ' sets e.Cancel, so focus stays here until the password passes.
        Dim lc As New clsValidate
        If lc.validatepassword(ctxtUserID.Text.Trim, ctxtPassword.Text.Trim, "T", leGroup.Text.Trim) = False Then
            ctxtPassword.Focus()
            e.Cancel = True
        End If
    End Sub
End Class
