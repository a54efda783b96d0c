' Handles the user-maintenance form: F1 help per field, user ID checks, password entry and reset,
' the user-level list, and ticking roles for a user in the role grid. Each action is gated by the
' mode in m_Maintain (New, Edit or Find), so most changes only take effect while a record is being
' added or edited. SQL text comes from cu.getuser, selected by a numeric code, and runs through
' fCreateAdapter, which reports status in cERR. Option Compare Text makes every = and <> string
' comparison here case-insensitive, including the control-name and mode checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

#Region " FileName Declaration here"

    ''' <summary>
    ''' Role list shown in the grid; ChkJunk-free code reads its ASSOC_ID column and sets its CHECK
    ''' column to 1 or 0 to mark roles as assigned.
    ''' </summary>
    Dim dtRole As DataTable
    ''' <summary>
    ''' Roles already held by the user loaded in cmdSetRoles_Click, keyed on its first column so
    ''' Rows.Find can match ASSOC_ID values.
    ''' </summary>
    Dim dtUserRole As DataTable
    Dim cs_SysId As String
    ''' <summary>
    ''' Current form mode, compared against CONST_New, CONST_Edit and CONST_Find to decide which
    ''' handlers act.
    ''' </summary>
    Dim m_Maintain As String
    ''' <summary>
    ''' Characters that ChkJunk rejects in user names and IDs.
    ''' </summary>
    Dim m_cJunk As String
    Private cu As TORVEDOR.clsUtility

    Public Event CancelEdit As CancelEditEventHandler

#End Region

    ''' <summary>
    ''' F1 on one of these controls opens the matching topic in CCM.chm beside the executable; other
    ''' keys and controls do nothing.
    ''' </summary>
    Private Sub Controls_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboUserLevel.KeyDown, ctxtSetRolesUserID.KeyDown, chkCCMAdminRole.KeyDown, chkResetPassword.KeyDown, ctxtReEnterPassword.KeyDown, ctxtPassword.KeyDown, ctxtUserName.KeyDown

        If e.KeyCode = Keys.F1 Then
            Dim x As Object
            x = sender.Name
            If x = "ctxtUserName" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0301Fr")
            ElseIf x = "ctxtPassword" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0302Fr")
            ElseIf x = "ctxtReEnterPassword" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0303Fr")
            ElseIf x = "chkResetPassword" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0304Fr")
            ElseIf x = "ccboUserLevel" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0306Fr")
            ElseIf x = "chkCCMAdminRole" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0305Fr")
            ElseIf x = "ctxtSetRolesUserID" Then
                Help.ShowHelp(Me, Application.StartupPath & "/CCM.chm", HelpNavigator.TopicId, "0307Fr")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the name has no junk characters and both lookups (codes 11 and 9)
    ''' find no rows. If an exception is caught, the function ends without a Return and so yields
    ''' False.
    ''' </summary>
    Public Function UserNameExist(ByVal cUserName As String) As Boolean

        Dim dAdapter As DataTable
        Dim x As Object
        Dim cERR As String = ""

        Try

            If ChkJunk(cUserName.Trim) = True Then
                XtraMessageBox.Show("Name include with invalid character.", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            'check from ccm_emp
            x = cu.getuser(UserTypeCcm, 11, cUserName.Trim, FillDropDown)
            ' cERR is not checked here, so only the row count decides.
            dAdapter = fCreateAdapter(CStr(x), Connect, ConName, CmdType(0), cERR, FillDropDown)
            If dAdapter.Rows.Count > 0 Then
                XtraMessageBox.Show("Existing USER ID cannot be use. ", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            x = cu.getuser(UserTypeCcm, 9, cUserName.Trim, FillDropDown)
            dAdapter = fCreateAdapter(CStr(x), Connect, ConName, CmdType(0), cERR, FillDropDown)
            If dAdapter.Rows.Count > 0 Then
                XtraMessageBox.Show("Existing USER ID cannot be use. ", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Return True

        Catch ex As Exception
            AppHandleError(ex, Me)


        End Try

    End Function

    ''' <summary>
    ''' A mismatch clears both boxes and returns focus to the first one so the pair is re-entered.
    ''' Find mode is skipped because no password is being set then.
    ''' </summary>
    Private Sub ctxtReEnterPassword_Leave(sender As Object, e As EventArgs) Handles ctxtReEnterPassword.Leave
        Try
            If ctxtReEnterPassword.Text.Trim <> ctxtPassword.Text.Trim And m_Maintain <> CONST_Find Then
                XtraMessageBox.Show("Please enter same Password as earlier entered.", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPassword.Enabled = True
                ctxtPassword.Text = ""
                ctxtReEnterPassword.Text = ""
                ctxtPassword.Focus()
            End If

        Catch ex As Exception
            AppHandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the level dropdown in the fixed order L1, L2, L3.
    ''' </summary>
    Private Sub loadCombo()
        ccboUserLevel.Properties.Items.Add("L1")
        ccboUserLevel.Properties.Items.Add("L2")
        Dim nValue As Integer = ccboUserLevel.Properties.Items.Add("L3")
    End Sub

    ''' <summary>
    ''' Checking the box clears and unlocks both password boxes for a new value. Unchecking reloads
    ''' the stored password (lookup code 10, upper-cased name) into both boxes.
    ''' </summary>
    Private Sub chkResetPassword_CheckStateChanged(sender As Object, e As EventArgs) Handles chkResetPassword.CheckStateChanged

        Try
            If chkResetPassword.CheckState = CheckState.Checked Then
                ctxtPassword.Text = ""
                ctxtReEnterPassword.Text = ""
                ctxtPassword.Enabled = True
                ctxtReEnterPassword.Enabled = True
            Else

                Dim dAdapter As DataTable
                Dim cSQL As String = ""
                Dim cERR As String = ""

                If ChkJunk(ctxtUserName.Text.Trim) = True Then
                    XtraMessageBox.Show("Name include with invalid character.", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                cSQL = cu.getuser(UserTypeCcm, 10, ctxtUserName.Text.ToUpper.Trim, FillDropDown)
                dAdapter = fCreateAdapter(cSQL, Connect, ConName, CmdType(0), cERR, FillDropDown)

                ' cERR starts with a two-character status, where "00" means success and the rest
                ' is the message text. For example, "01 Table missing" shows "Table missing". A
                ' cERR shorter than two characters makes Substring throw, and AppHandleError then
                ' handles it.
                If cERR.Trim.Substring(0, 2) <> "00" Then
                    XtraMessageBox.Show(cERR.Substring(2).Trim, N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK)
                    Exit Sub

                End If
                If dAdapter.Rows.Count > 0 Then
                    ctxtPassword.Text = IIf(CStr(dAdapter(0)("PASSWD").ToString.Trim) = "", "", dAdapter(0)("PASSWD").ToString.Trim)
                    ctxtReEnterPassword.Text = IIf(CStr(dAdapter(0)("PASSWD").ToString.Trim) = "", "", dAdapter(0)("PASSWD").ToString.Trim)

                End If
            End If

        Catch ex As Exception
            AppHandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only in New or Edit mode and requires the grid to have rows, so roles can only be
    ''' bulk-set after a save. Checking ticks every role. Unchecking clears every role and makes the
    ''' grid editable again.
    ''' </summary>
    Private Sub chkCCMAdminRole_CheckedChanged(sender As Object, e As EventArgs) Handles chkCCMAdminRole.CheckedChanged
        Try
            If m_Maintain = CONST_New Or m_Maintain = CONST_Edit Then
                If Me.grVwUser.RowCount = 0 Then
                    XtraMessageBox.Show("Please do necessary save first.", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK)
                    chkCCMAdminRole.Checked = False
                    Exit Sub
                End If
                If chkCCMAdminRole.CheckState = CheckState.Checked Then

                    For irow As Long = 0 To dtRole.Rows.Count - 1
                        dtRole.Rows(irow)("CHECK") = 1
                    Next
                Else
                    For irow As Long = 0 To dtRole.Rows.Count - 1
                        dtRole.Rows(irow)("CHECK") = 0
                    Next
                    Me.grVwUser.OptionsBehavior.Editable = True
                End If
            End If

        Catch ex As Exception
            AppHandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a non-empty ID and New or Edit mode. The ID must pass ChkJunk, and lookup code 11
    ''' must find it in the employee data. The user's roles are then loaded (code 12) and ticked in
    ''' dtRole.
    ''' </summary>
    Private Sub cmdSetRoles_Click(sender As Object, e As EventArgs) Handles cmdSetRoles.Click
        Try
            Dim cSql As String = ""
            Dim cERR As String = "", i As Long
            If ctxtSetRolesUserID.Text.Trim <> "" And (m_Maintain = CONST_New Or m_Maintain = CONST_Edit) Then
                Dim cVal As New clsValidate
                If ChkJunk(ctxtSetRolesUserID.Text.Trim) = True Then
                    XtraMessageBox.Show("Name include with invalid character.", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                cSql = cu.getuser(UserTypeCcm, 11, UCase(ctxtSetRolesUserID.Text.Trim), FillDropDown)
                ' GetRecord returns an empty string when the lookup yields no record, which is
                ' taken to mean the ID does not exist.
                Dim Sql As String = cVal.GetRecord(cSql, CInt(FillDropDown))
                If Sql = "" Then
                    XtraMessageBox.Show("User id not exist in Emp_Master.", N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                cs_SysId = ctxtSetRolesUserID.Text
                cSql = cu.getuser(UserTypeCcm, 12, cs_SysId.Trim, FillDropDown)
                dtUserRole = fCreateAdapter(cSql, Connect, ConName, CmdType(0), cERR, FillDropDown)

                If cERR.Trim.Substring(0, 2) <> "00" Then
                    XtraMessageBox.Show(cERR.Substring(2).Trim, N_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' Setting the first column as the key is what allows Rows.Find below to search by
                ' ASSOC_ID.
                dtUserRole.PrimaryKey = New DataColumn() {dtUserRole.Columns(0)}
                Dim resr As DataRow
                Dim getAsssId As String

                ' Only matches are set to 1. Rows without a match keep whatever CHECK value they
                ' already had.
                For i = 0 To dtRole.Rows.Count - 1
                    getAsssId = dtRole.Rows(i)("ASSOC_ID")
                    resr = dtUserRole.Rows.Find(getAsssId)
                    If Not resr Is Nothing Then dtRole.Rows(i)("CHECK") = 1
                Next
                grConUser.DataSource = dtRole.DefaultView
            End If

        Catch ex As Exception
            AppHandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True if any character of cString also occurs in m_cJunk, ignoring case. It loops
    ''' over the shorter of the two strings. For example, with three junk characters and the name
    ''' "ABCDEF", it runs three InStr searches in the name instead of six. An empty cString returns
    ''' False, and so does an exception.
    ''' </summary>
    Public Function ChkJunk(ByVal cString As String) As Boolean
        Try
            Dim nLen, i As Integer
            ChkJunk = False
            If Len(cString) > Len(m_cJunk) Then

                ''''Read From Shorter String so less time
                nLen = Len(m_cJunk)
                For i = 1 To nLen
                    If InStr(cString, Mid(m_cJunk, i, 1), CompareMethod.Text) > 0 Then
                        Return True
                    End If
                Next i
            Else
                nLen = Len(cString)
                For i = 1 To nLen
                    If InStr(m_cJunk, Mid(cString, i, 1), CompareMethod.Text) > 0 Then
                        Return True
                    End If
                Next i
            End If
        Catch ex As Exception
            AppHandleError(ex, Me)
        End Try

    End Function

    ''' <summary>
    ''' In New or Edit mode, Escape raises CancelEdit for the listener to abandon the edit. In other
    ''' modes, P and N move to the previous or next record by clicking the navigator buttons.
    ''' </summary>
    Private Sub frmUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim nCurr As Integer
            nCurr = DNFillDisplay.Position
            If m_Maintain = CONST_New Or m_Maintain = CONST_Edit Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent CancelEdit()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            AppHandleError(ex, Me)

        End Try

    End Sub
End Class
