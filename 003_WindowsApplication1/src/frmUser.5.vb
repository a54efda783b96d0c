' Maintains user accounts from a DevExpress form. Saving validates the name, password and e-mail,
' and can optionally query a role service. It then writes the rows of dtLocalUser to a local file,
' uploads that file, and passes the user's fields to a server procedure. The navigator and the
' search dialog both load a user through FillDisplay and keep the grid's focused row in step with
' the navigator position. pcCurrRow is shared by the save routine and the user-name leave check.
Option Compare Text
Option Explicit On
Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports System.Configuration

Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper that SaveUser uses to reset the enabled state of the main menu after a
    ''' successful save.
    ''' </summary>
    Dim objltoolbar As LDToolBar
    ''' <summary>
    ''' Rows exported line by line to the upload file during SaveUser.
    ''' </summary>
    Dim dtLocalUser As DataTable
    ''' <summary>
    ''' State checked by the password and user-name rules, and cleared when the user answers No or
    ''' Cancel.
    ''' </summary>
    Dim pcCurrRow As String
    ''' <summary>
    ''' Set by the search path to suppress the empty-name check in the user-name Leave handler.
    ''' </summary>
    Dim pbCalledFromSerch As Boolean

#Region "Trans"

    Private Sub SaveUser() Handles Me.SaveClick
        ' Captured before anything reloads so the navigator can be returned to the same record
        ' after the grid is refilled.
        Dim nPosition As Integer = DNFillDisplay.Position
        Dim lcString As String = "", Rowno As Integer = 0
        Dim objValidate As clsValidate
        Dim lcResult As String
        Dim lcQuery, lcResponse As Object
        Dim dtRole As DataTable
        Dim lcFileName, lcFilePath, lcLine As String
        Dim swUser As StreamWriter
        Dim alParams As ArrayList
        Dim lcReturn As String
        Try
            If ctxtUserName.Text.Trim() = "" Then
                XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' A password is required, and must match its re-entry, when pcCurrRow holds the
            ' compared value or Reset Password is ticked.
            If (pcCurrRow = "" Or chkResetPassword.CheckState = CheckState.Checked) And (ctxtPassword.Text.Trim() = "" Or ctxtPassword.Text.Trim() <> ctxtReEnterPassword.Text.Trim()) Then
                If ctxtPassword.Text.Trim() = "" Then XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK) Else XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            objValidate = New clsValidate
            If Not objValidate.EmailCheck(ctxtuseremail.Text.Trim()) Then
                XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                ctxtuseremail.Focus()
                Exit Sub
            End If
            ' The role service is called only when gcRoleSyncFlag matches. The URL combines the
            ' service address, user name, an app setting, the admin-role flag and gcUserId, and
            ' the JSON reply is converted to a table and logged.
            If gcRoleSyncFlag = "" Then
                lcQuery = "" & gcRoleServiceUrl & "" & ctxtUserName.Text.Trim() & "" & ConfigurationManager.AppSettings("") & "" & IIf(chkCCMAdminRole.Checked, "", "") & "" & gcUserId & ""
                lcResponse = CallRoleService(CStr(lcQuery), "")
                dtRole = ConvertJsonToDataTable(CStr(lcResponse))
                Logger.WriteLog(LogCategory.Information, CStr("" & lcResponse))
            End If
            ' Yes saves. No clears pcCurrRow but keeps the fields editable. Cancel leaves edit
            ' mode and reloads the grid.
            lcResult = XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcResult = vbYes Then
                WaitForm.Instance("", Me) = True
                lcFileName = ""
                lcFilePath = "" & lcFileName
                ' Append is False, so any earlier file at this path is overwritten.
                swUser = New StreamWriter(gcLocalPath & lcFilePath, False, System.Text.Encoding.Default)
                lcLine = ""
                ' Commits pending edits so the export reads settled row values.
                dtLocalUser.AcceptChanges()
                For nRow As Integer = 0 To dtLocalUser.Rows.Count - 1
                    ' One line per row: two trimmed columns plus a flag chosen by whether a third
                    ' column equals 1.
                    lcLine &= dtLocalUser.Rows(nRow)("").ToString().Trim() & "" & dtLocalUser.Rows(nRow)("").ToString().Trim() & "" & IIf(dtLocalUser.Rows(nRow)("") = 1, "", "") & ""
                    swUser.WriteLine(lcLine)
                    lcLine = ""
                Next
                swUser.WriteLine("")
                swUser.Close()
                ' If the upload fails, the wait form is hidden and the procedure is never called,
                ' so the server is not updated without its file.
                If Not UploadFile(gcLocalPath, lcFilePath) Then
                    WaitForm.Instance("", Nothing) = False
                    XtraMessageBox.Show("Upload of the user file failed.", "" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' Parameters are positional, so their order must match what the procedure expects;
                ' lcFileName tells it which uploaded file belongs to this save.
                alParams = New ArrayList
                alParams.Add("")
                alParams.Add("" & pcCurrRow)
                alParams.Add("" & ctxtUserName.Text.Trim())
                alParams.Add("" & ccboUserLevel.Text.Trim())
                alParams.Add("" & IIf(chkCCMAdminRole.Checked, "", ""))
                alParams.Add("" & IIf(chkResetPassword.Checked, "", ""))
                alParams.Add("" & ctxtPassword.Text)
                alParams.Add("" & lcFileName)
                alParams.Add("" & gcBranchCode)
                alParams.Add("" & IIf(chkLockUnlock.Checked, "", ""))
                alParams.Add("" & ctxtuseremail.Text.Trim())
                alParams.Add("" & ctxtDesignation.Text.Trim())
                alParams.Add("" & IIf(chkunmaskeddata.Checked, "", ""))
                alParams.Add("" & IIf(chkBranchLoginAsHO.Checked, "", ""))
                alParams.Add("" & ctxtMobileNo.Text.Trim())
                ' Runs against the first entry of gcServerList.
                lcReturn = CStr(ServiceHelper.ExecuteProcedure("", alParams, gcServiceUrl, gcServiceKey, gcServerList(0), 1))
                WaitForm.Instance("", Nothing) = False
                ' The first two characters of the reply are a status code and the rest is the
                ' message text, so the reply must be at least two characters long.
                If lcReturn.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(lcReturn.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcReturn.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                alParams.Clear()
                FillGrid()
                FillDisplay(ctxtUserName.Text)
                objltoolbar.LD_EnableDisableToolBar(brMainMenu, "")
                objCommonFunctions.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
                DNFillDisplay.Position = nPosition
            ElseIf lcResult = vbNo Then
                pcCurrRow = ""
                objCommonFunctions.LD_EnableChange(Me, True)
            ElseIf lcResult = vbCancel Then
                pcCurrRow = ""
                objCommonFunctions.LD_EnableChange(Me, False)
                ' Re-enables every toolbar item except the one matched by name.
                For Each objItem As Object In brMainMenu.Items
                    If objItem.Name = "" Then
                        objItem.Enabled = False
                    Else
                        objItem.Enabled = True
                    End If
                Next
                FillGrid()
                If dtUser.HasErrors Then FillDisplay(dtUser.Rows(0)(0).ToString())
                FillDisplay(dtUser.Rows(0)(0).ToString())
                DNFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            ' Releases the file handle if an exception occurs after the writer was opened.
            If swUser IsNot Nothing Then swUser.Close()
            throw_error(ex, Me)
        End Try
    End Sub

    Private Sub ctxtUserNamae_Leave(sender As Object, e As EventArgs) Handles ctxtUserName.Leave
        Try
            ' When the search path has set pbCalledFromSerch, the empty-name prompt is skipped.
            If Not pbCalledFromSerch Then
                If pcCurrRow = "" Or pcCurrRow = "" Then
                    If ctxtUserName.Text.Trim() = "" Then
                        XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtUserName.Focus()
                    End If
                End If
            End If
        Catch ex As Exception : throw_error(ex, Me)
        End Try
    End Sub


#End Region

#Region "Button Click Event"

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim nPosition As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case "First" : nPosition = 0
                Case "Last" : nPosition = dtUser.Rows.Count - 1
                Case "PREV" : nPosition -= 1
                Case "NEXT" : nPosition += 1

            End Select

            ' Grid focus is moved together with the display so both views show the same user.
            If (nPosition >= 0 And nPosition < dtUser.Rows.Count) Then FillDisplay(dtUser.Rows(nPosition)(0).ToString()) : grVwUser.FocusedRowHandle = nPosition
        Catch ex As Exception : throw_error(ex, Me)
        End Try
    End Sub

    Private Sub ctxtFunction() Handles Me.SearchClick
        Dim x As New frmCommonSearch

        ' Set only for the duration of the modal dialog and cleared afterwards, so later searches
        ' do not inherit it.
        pcSearchString = "User Search"
        x.ShowDialog(Me)
        pcSearchString = ""
        If x.pcSearchRetString <> "" Then
            ' The returned string is split on "^", and its first field is the key passed to
            ' FillDisplay; pnNetPosition then aligns the navigator and the grid.
            Dim string2() As String = Split(x.pcSearchRetString, "^")
            FillDisplay(string2(0))
            DNFillDisplay.Position = x.pnNetPosition
            grVwUser.FocusedRowHandle = x.pnNetPosition
        End If
    End Sub

#End Region

End Class
