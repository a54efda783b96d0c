' Handles the user form's save, add, close and cancel toolbar events. Save checks the license and
' asks for confirmation. It writes every row of dtDataForSave to a comma-separated file ending in
' "EndData" under LDD_mailFileLocation and uploads it with LDG_ftpTransferSSH. Only after a
' successful upload does it call the UserTransaction procedure with the form's values. Add and
' cancel switch the controls between editable and locked and record the mode in _NavigationValue,
' which cancel reads to restore that mode when the user declines. Close re-enables the main menu
' entries and disposes the form and the shared connection.
Option Compare Text
Imports System.IO
Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private cObjToolBar As LDToolBar
    ''' <summary>
    ''' Cell (0,0) of this table is passed to LD_ShowCompanyAfterSave after a successful save and
    ''' after a confirmed cancel.
    ''' </summary>
    Private dtUser As DataTable
    ''' <summary>
    ''' Its rows are what gets serialized into the upload file, one line per row.
    ''' </summary>
    Private dtDataForSave As DataTable
    Private objCommonFunctions As LDcommonFunctions
    Private _Key As String
    ''' <summary>
    ''' Holds the current mode (add, update or cancel); EventCancel reads it when the user answers
    ''' No.
    ''' </summary>
    Private _NavigationValue As String
    ''' <summary>
    ''' Set only in EventClose, once the user confirms closing.
    ''' </summary>
    Private _IsClosing As Boolean

    '**** Event to save the data in database ****
    Private Sub EventSave() Handles Me.SaveClicked
        Try
            Dim nin As String = ""
            Dim cinno As String = ""
            _Key = LDG_UserID.Trim
            Dim licensecheck As Boolean
            Dim errmsg As String = ""
            ' When the check fails the handler exits here before any prompt, file or database
            ' work.
            licensecheck = LDG_CheckLicenseAvailablity(LDStringConstants.UserStringConstant, errmsg)

            If licensecheck = False Then
                Exit Sub
            End If

            ' The prompt text is SaveMessage followed by the user name, so the user sees which
            ' record is being saved.
            If DevExpress.XtraEditors.XtraMessageBox.Show(LDMessageConstants.SaveMessage & ctxtUserName.Text, "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' The wait form stays visible through file writing and upload; it is hidden again
                ' after the procedure call or after a failed upload.
                WaitForm.Instance("IsSplashFormVisible", Me) = True
                ' Save always sends the Update mode to the procedure, even when the form entered
                ' add mode.
                _NavigationValue = LDReturnMessageConstant.Update
                ' The name is "XYZ" plus a quoted timestamp plus the last two characters of
                ' Rnd()*10 as text, e.g. 5.123737 gives "37". The same string is later sent to the
                ' procedure, so the database call refers to this uploaded file.
                Dim strMailDataSQL As String = "XYZ " & "'" & Format(Now(), "yyyyMMddHHmmss") & Strings.Right(Rnd() * 10, 2) & "'"
                Dim strBody As String = "XYZ/" & strMailDataSQL
                ' The False argument makes the writer overwrite any existing file of that name
                ' rather than append to it.
                Dim objWriter As New System.IO.StreamWriter(LDD_mailFileLocation + strBody, False, System.Text.Encoding.Default)
                Dim strData As String = ""
                ' AcceptChanges drops rows marked Deleted and commits edits, so only current rows
                ' are written.
                dtDataForSave.AcceptChanges()
                Try
                For intCount As Integer = 0 To dtDataForSave.Rows.Count - 1
                    ' Each line is user name, user level and the Yes/No constant for reset
                    ' password, with a trailing comma. A null reset-password cell makes CBool
                    ' throw, which the outer Catch handles.
                    strData &= dtDataForSave.Rows(intCount)(LDDBColumnConstants.UsernameColumn).ToString.Trim & "," & dtDataForSave.Rows(intCount)(LDDBColumnConstants.UserLevelColumn).ToString.Trim & "," & IIf(CBool(dtDataForSave.Rows(intCount)(LDDBColumnConstants.ResetPasswordColumn)) = True, LDSQLStringConstant.YesValueData, LDSQLStringConstant.NoValueData) & ","
                    objWriter.WriteLine(strData)
                    strData = ""
                Next
                ' The terminator line follows the last data row, even when the table is empty.
                objWriter.WriteLine("EndData")
                Finally
                    ' The writer is closed here even if a row fails, so the file is released
                    ' before the exception reaches the outer handler.
                    objWriter.Close()
                End Try

                '******** Logic to save data in maildata table **********
                If LDG_ftpTransferSSH(LDD_mailFileLocation, strBody) = True Then
                    ' Parameters are positional; their order must match UserTransaction's
                    ' parameter list, starting with an empty first value.
                    Dim alParaval As ArrayList = New ArrayList
                    alParaval.Add("")
                    alParaval.Add("" & _NavigationValue)
                    alParaval.Add("" & ctxtUserName.Text.Trim)
                    alParaval.Add("" & ccboUserLevel.Text.Trim)
                    alParaval.Add("" & IIf(chkCCMAdminRole.CheckState = CheckState.Checked, LDSQLStringConstant.YesValueData, LDSQLStringConstant.NoValueData))
                    alParaval.Add("" & IIf(chkResetPassword.CheckState = CheckState.Checked, LDSQLStringConstant.YesValueData, LDSQLStringConstant.NoValueData))
                    alParaval.Add("" & ctxtPassword.Text)
                    alParaval.Add("" & strMailDataSQL)
                    alParaval.Add("" & LDG_systemIP)
                    alParaval.Add("" & IIf(chkLockUnlock.Checked = True, LDSQLStringConstant.YesValueData, LDSQLStringConstant.NoValueData))
                    alParaval.Add("" & ctxtuseremail.Text.Trim)
                    alParaval.Add("" & ctxtDesignation.Text.Trim)
                    alParaval.Add("" & IIf(chkunmaskeddata.Checked = True, LDSQLStringConstant.YesValueData, LDSQLStringConstant.NoValueData))
                    alParaval.Add("" & IIf(chkBranchLoginAsHO.Checked = True, LDSQLStringConstant.YesValueData, LDSQLStringConstant.NoValueData))
                    alParaval.Add("" & ctxtMobileNo.Text.Trim)
                    Dim rollmsg As String = LDSP_CallProcedure(LDDBProcedureConstants.UserTransaction, alParaval, LDG_UserID, LD_DBConnection, LD_DBTransaction(0), 1)
                    WaitForm.Instance("IsSplashFormVisible", Nothing) = False
                    ' Only element 0 of the split is used, and only when the save fails.
                    Dim strResult = Split(rollmsg, LDSymbolicConstants.PipeSymbol, -1, CompareMethod.Text)
                    ' The first two characters are a status code. The message shown is the
                    ' remainder after those two characters. A result shorter than two characters
                    ' makes Substring throw.
                    If rollmsg.Substring(0, 2) <> LDConstants.SavedSuccessMessage Then
                        Dim ResultMessage As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strResult(0).Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim ResultMessage As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(rollmsg.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                        alParaval.Clear()
                        ' After success the form reloads, returns the toolbar to its Add state,
                        ' clears and locks the controls, then shows the first user.
                        LD_preLoadSetup()
                        cObjToolBar.LD_EnableDisableToolBar(brMainMenu, LDStringConstants.AddStringConstant)
                        objCommonFunctions.LD_ClearControls(Me)
                        objCommonFunctions.LD_EnableChange(Me, False)
                        ' This guard keeps an empty dtUser from failing the row lookup.
                        If dtUser.Rows.Count > 0 Then
                            LD_ShowCompanyAfterSave(dtUser.Rows(0)(0).ToString)
                            DNFillDisplay.Enabled = True
                        End If
                    End If
                Else
                    WaitForm.Instance("IsSplashFormVisible", Nothing) = False
                    DevExpress.XtraEditors.XtraMessageBox.Show("The file could not be uploaded.", "" & Me.Text, MessageBoxButtons.OK)
                End If
            End If
        Catch ex As Exception
            LDG_HandleException(ex, Me)
        End Try
    End Sub

    '**** Event to add new data ****
    Private Sub EventAdd() Handles Me.AddClicked
        Try
            ' The mode is set before the license check, so it stays Add even when the check exits
            ' early.
            _NavigationValue = LDStringConstants.AddStringConstant

            Dim nin As String = ""
            Dim cinno As String = ""
            _Key = LDG_UserID.Trim

            Dim licensecheck As Boolean
            Dim errmsg As String = ""
            licensecheck = LDG_CheckLicenseAvailablity(LDStringConstants.UserStringConstant, errmsg)

            If licensecheck = False Then
                Exit Sub
            End If

            objCommonFunctions.LD_EnableChange(Me, True)
            ' Toolbar state 0 is applied first; Edit and Delete are then disabled by name on top
            ' of it.
            cObjToolBar.LD_EnableDisableToolBar(brMainMenu, 0)

            For Each tbmenu In brMainMenu.Items
                If tbmenu.Name = "Edit" Or tbmenu.Name = "Delete" Then
                    tbmenu.Enabled = False
                End If
            Next

            ''''' ---- Disabling records Navigator button
            DNFillDisplay.Enabled = False
            chkResetPassword.Enabled = True
            ' In add mode the name and both password boxes are locked, and focus goes to the user
            ' level.
            ctxtUserName.Enabled = False
            ctxtPassword.Enabled = False
            ctxtReEnterPassword.Enabled = False
            grVwUser.OptionsBehavior.Editable = True
            ccboUserLevel.Focus()
        Catch ex As Exception
            LDG_HandleException(ex, Me)
        End Try
    End Sub

    '**** Event to close the window ****
    Private Sub EventClose() Handles Me.CloseClicked
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(LDMessageConstants.ExitMessage1, "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                _IsClosing = True
                ' Menu entries in frmMain and the user button in CCMMain are enabled again once
                ' this form closes.
                frmMain.mnucompparameter.Enabled = True
                frmMain.mnCompany.Enabled = True
                frmMain.mnumandatory.Enabled = True
                frmMain.mnuResetDisplay.Enabled = True
                frmMain.mnUser.Enabled = True
                CCMMain.BtnUser.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' The form is disposed before Close is called, and the shared gcConn connection is
                ' disposed last.
                Me.Dispose(True)
                MyBase.Close()
                LD_DBObject.gcConn.Dispose()
            End If
        Catch ex As Exception
            LDG_HandleException(ex, Me)
        End Try
    End Sub

    '**** Event to cancel the changes ****
    Private Sub EventCancel() Handles Me.CancelClicked
        Try
            ' Yes discards the changes and reloads; No resumes the mode held in _NavigationValue.
            If DevExpress.XtraEditors.XtraMessageBox.Show(LDMessageConstants.AddConfirmMessage, "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                _NavigationValue = LDStringConstants.CancelStringConstant
                objCommonFunctions.LD_ClearControls(Me)
                objCommonFunctions.LD_EnableChange(Me, False)
                ' Every toolbar item except Add is enabled.
                For Each tbmenu In brMainMenu.Items
                    If tbmenu.Name = LDStringConstants.AddStringConstant Then
                        tbmenu.Enabled = False
                    Else
                        tbmenu.Enabled = True
                    End If
                Next
                LD_preLoadSetup()
                DNFillDisplay.Enabled = True
                ' dtUser's first row is read without a count check; an empty table raises an
                ' exception that LDG_HandleException receives.
                LD_ShowCompanyAfterSave(dtUser.Rows(0)(0).ToString)
            Else
                ' Update mode reopens editing with toolbar state 13 and focuses the name. Add mode
                ' reapplies state 0 with the name locked. Any other mode leaves the form
                ' unchanged.
                If _NavigationValue = LDStringConstants.StringUpdate Then
                    _NavigationValue = LDStringConstants.StringUpdate
                    objCommonFunctions.LD_EnableChange(Me, True)
                    cObjToolBar.LD_EnableDisableToolBar(brMainMenu, 13)
                    ctxtUserName.Focus()
                ElseIf _NavigationValue = LDStringConstants.AddStringConstant Then
                    _NavigationValue = LDStringConstants.AddStringConstant
                    objCommonFunctions.LD_EnableChange(Me, True)
                    cObjToolBar.LD_EnableDisableToolBar(brMainMenu, 0)
                    ctxtUserName.Enabled = False
                End If
            End If
        Catch ex As Exception
            LDG_HandleException(ex, Me)
        End Try
    End Sub

End Class
