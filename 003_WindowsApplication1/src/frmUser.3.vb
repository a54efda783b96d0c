' Loads one user's profile, password, assignable user levels and assigned roles into the form.
' Each step builds a numbered getuser query and runs it through LD_DataSet. The level list is
' shown in a grid, with the levels the user already holds flagged. brMainMenu_ItemClick turns
' toolbar clicks into form events, and AddNewUser and BrowseUsers handle two of them. BrowseUsers
' passes the chosen login id to LD_RetrieveData, while AddNewUser clears the form and resets the
' grid flags in the shared MyDTOnlyUserLevel table. Option Compare Text makes the = and <> string
' checks here ignore case.
Option Compare Text
Imports DevExpress.XtraEditors

Imports TORVEDOR.clsDataProcessing
Imports System.ServiceModel
Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub LD_RetrieveData(ByVal LCpcLoginId As String)
        Try
            Dim MyDT As DataTable
            Dim LCpcQry As String = ""
            ' A String compared with Nothing in VB also matches "", so an empty login id leaves
            ' the form unchanged.
            If LCpcLoginId = Nothing Then
                Exit Sub
            End If
            Dim LCpcErrorMsg As String = ""
            ' Query type 2 reads the profile row, and the intlimit* values pick the columns by
            ' position.
            LCpcQry = objDataProcessing.getuser(pcLoginBranchID, 2, LCpcLoginId.Trim, pnLoginUserid)
            MyDT = LD_DataSet(LCpcQry, pcDBUserId, pcDBPassword, pcDBConnections(0), LCpcErrorMsg, pnLoginUserid)
            ' When no profile row comes back, these controls keep whatever they showed before,
            ' because nothing clears them here.
            If MyDT.Rows.Count > 0 Then
                ctxtUserName.Text = Trim(MyDT(0)(intlimitusername).ToString)
                ccboUserLevel.Text = Trim(MyDT(0)(intlimituserlevel).ToString)
                ctxtuseremail.Text = Trim(MyDT(0)(intlimituseremail).ToString)
                ctxtDesignation.Text = Trim(MyDT(0)(intlimituserdesignation).ToString)
                ctxtMobileNo.Text = Trim(MyDT(0)(intlimitusermobileno).ToString)
                If Not IsDBNull(MyDT(0)(intlimitpasswordunmaskandviewed)) Then
                    ' The comparison ignores case under Option Compare Text, so a stored "y" also
                    ' ticks the box, and a DBNull value unticks it.
                    chkunmaskeddata.Checked = IIf(MyDT(0)(intlimitpasswordunmaskandviewed).ToString = "Y", True, False)
                Else
                    chkunmaskeddata.Checked = False
                End If
                If Not IsDBNull(MyDT(0)(intLimitBranchLoginasHO)) Then chkBranchLoginAsHO.Checked = IIf(MyDT(0)(intLimitBranchLoginasHO).ToString = "Y", True, False) Else chkBranchLoginAsHO.Checked = False
            End If
            ' Query type 3 fetches the password using the upper-cased login id.
            LCpcQry = objDataProcessing.getuser(pcLoginBranchID, 3, LCpcLoginId.ToUpper.Trim, pnLoginUserid)
            MyDT = LD_DataSet(LCpcQry, pcDBUserId, pcDBPassword, pcDBConnections(0), LCpcErrorMsg, pnLoginUserid)
            ' The error string carries a two-character status code followed by the message. Any
            ' code other than pcSecMsg shows the text after the code. A string shorter than two
            ' characters makes Substring throw, and the Catch below then handles it.
            If LCpcErrorMsg.Trim.Substring(0, 2) <> pcSecMsg Then
                Dim MyRsp As DialogResult = XtraMessageBox.Show(LCpcErrorMsg.Substring(2).Trim, pcCap + Me.Text, MessageBoxButtons.OK)
            Else
                If MyDT.Rows.Count > 0 Then
                    ' Both boxes get the same trimmed value, so a blank stored password leaves
                    ' both empty.
                    ctxtPassword.Text = IIf(MyDT(0)(intlimitpassword).ToString.Trim() = "", "", MyDT(0)(intlimitpassword).ToString.Trim())
                    ctxtReEnterPassword.Text = IIf(MyDT(0)(intlimitpassword).ToString.Trim() = "", "", MyDT(0)(intlimitpassword).ToString.Trim())
                Else
                    ctxtPassword.Text = ""
                    ctxtReEnterPassword.Text = ""
                End If
            End If
            ' Query type 4 is keyed on pcField(16), not on the login id. An error is shown but
            ' does not stop the load, whereas an empty result does.
            LCpcQry = objDataProcessing.getuser(pcLoginBranchID, 4, CStr(pcField(16)), pnLoginUserid)
            MyDT = LD_DataSet(LCpcQry, pcDBUserId, pcDBPassword, pcDBConnections(0), LCpcErrorMsg, pnLoginUserid)
            If LCpcErrorMsg.Trim.Substring(0, 2) <> pcSecMsg Then
                Dim MyRsp As DialogResult = XtraMessageBox.Show(LCpcErrorMsg.Substring(2).Trim, pcCap + Me.Text, MessageBoxButtons.OK)
            End If
            If MyDT.Rows.Count = 0 Then
                Dim MyRsp As DialogResult = XtraMessageBox.Show("No User Level Defined For this User", pcCap + Me.Text, MessageBoxButtons.OK)
                Exit Sub 'Nothing will happen
            End If
            LCpcQry = objDataProcessing.getuser(pcLoginBranchID, 5, CStr(pcField(16)), pnLoginUserid)
            ' MyDTOnlyUserLevel is kept at form level because AddNewUser later resets its Display
            ' flags.
            MyDTOnlyUserLevel = LD_DataSet(LCpcQry, pcDBUserId, pcDBPassword, pcDBConnections(0), LCpcErrorMsg, pnLoginUserid)
            If LCpcErrorMsg.Trim.Substring(0, 2) <> pcSecMsg Then
                Dim MyRsp As DialogResult = XtraMessageBox.Show(LCpcErrorMsg.Substring(2).Trim, pcCap + Me.Text, MessageBoxButtons.OK)
                Exit Sub 'Nothing will happen
            End If
            llcUserName = ctxtUserName.Text  ' this is to avoid error in conversion of optional by ref parameter
            ' Query type 6 looks up the user's assigned roles by the displayed user name, not by
            ' the login id.
            LCpcQry = objDataProcessing.getuser(pcLoginBranchID, 6, llcUserName.Trim, pnLoginUserid)
            MyDTInitialContent = LD_DataSet(LCpcQry, pcDBUserId, pcDBPassword, pcDBConnections(0), LCpcErrorMsg, pnLoginUserid)
            If LCpcErrorMsg.Trim.Substring(0, 2) <> pcSecMsg Then
                Dim MyRsp As DialogResult = XtraMessageBox.Show(LCpcErrorMsg.Substring(2).Trim, pcCap + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' A primary key on the first column lets Rows.Find look up roles by name. Setting it
            ' throws if that column holds duplicate values.
            MyDTInitialContent.PrimaryKey = {MyDTInitialContent.Columns(0)}
            Dim LintCCMAdminRoleRowIndex As DataRow = MyDTInitialContent.Rows.Find("CCMADMIN")
            If LintCCMAdminRoleRowIndex IsNot Nothing Then
                chkCCMAdminRole.CheckState = CheckState.Checked
            Else
                ' A user without the CCMADMIN role gets Indeterminate rather than Unchecked.
                chkCCMAdminRole.CheckState = CheckState.Indeterminate
            End If
            Dim LcStr As String
            ' Each level the user holds gets Display set to 1, and the other rows keep their
            ' loaded value. For example, with levels A, B and C and only B assigned, only row B is
            ' marked.
            For i As Long = 0 To MyDTOnlyUserLevel.Rows.Count - 1
                LcStr = MyDTOnlyUserLevel.Rows(i)("Userlevel")
                LintCCMAdminRoleRowIndex = MyDTInitialContent.Rows.Find(LcStr)
                If LintCCMAdminRoleRowIndex IsNot Nothing Then
                    MyDTOnlyUserLevel.Rows(i)("Display") = 1
                End If
            Next
            If MyDTOnlyUserLevel IsNot Nothing Then
                grConUser.DataSource = MyDTOnlyUserLevel.DefaultView
                ' The grid is read-only while a record is being viewed, and AddNewUser makes it
                ' editable again.
                grVwUser.OptionsBehavior.Editable = False
                grVwUser.Columns(1).OptionsColumn.ReadOnly = True
                Call ProGridColumnCustomization(grVwUser)
            End If
            ''Make button enable/disable here having information from here
            Dim LcValidate As clsValidate  ' declaration of class
            LcValidate = New clsValidate
            LCpcQry = objDataProcessing.getuser(pcLoginBranchID, 7, UCase(ctxtUserName.Text.Trim), pnLoginUserid)
            ' GetRecord returns a string, and the lock box is ticked when pcField2 appears in it.
            ' IndexOf does not follow Option Compare Text, so this match is case-sensitive.
            Dim LcRetData As String = LcValidate.GetRecord(LCpcQry, pnLoginUserid)
            If LcRetData.IndexOf(pcField2) >= 0 Then
                chkLockUnlock.Checked = True
            Else
                chkLockUnlock.Checked = False
            End If
            ' Reset Password always starts unticked after a load.
            chkResetPassword.Checked = False
            ' end of make button enable disable
        Catch ex As Exception
            LD_MessageBox(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' An item whose name matches none of these ids raises no event.
            If e.Item.Name = NewRecordId Then
                RaiseEvent LD_AddNewMaster()
            ElseIf e.Item.Name = SaveRecordId Then
                RaiseEvent LD_SaveCurrentRecord()
            ElseIf e.Item.Name = DeleteRecordId Then
                RaiseEvent LD_DeleteCurrentRecord()
            ElseIf e.Item.Name = BrowseRecordId Then
                RaiseEvent LD_Browse()
            ElseIf e.Item.Name = PrintRecordId Then
                RaiseEvent LD_Print()
            ElseIf e.Item.Name = ExitRecordId Then
                RaiseEvent LD_Exit()
            ElseIf e.Item.Name = HelpRecordId Then
                RaiseEvent LD_Help()
            ElseIf e.Item.Name = EditRecordId Then
                RaiseEvent LD_EditCurrentRecord()
            ElseIf e.Item.Name = UndoRecordId Then
                RaiseEvent LD_UndoChanges()
            End If
        Catch ex As Exception
            LD_MessageBox(ex, Me)
        End Try
    End Sub
    Private Sub AddNewUser() Handles Me.LD_AddNewMaster
        Dim LCpcQueryMD As String = ""
        Try
            Dim LCpcCaption As String = pcCap + pcTipMsg  ' to pass combination of two messages
            Dim LCpcMessageBoxMsg As String = ""  ' string required to be passed
            ' Without a validated branch selection, add mode is not entered.
            If Not LD_ValidateBranchSelected(LCpcCaption, LCpcMessageBoxMsg) Then
                Exit Sub
            End If
            objControls.LD_ClearControls(Me)
            pcUpdMode = pcAddMsg
            objControls.LD_EnableChange(Me, True)
            objToolBar.LD_EnableDisableToolBar(brMainMenu, "Add")
            ' Browse and Edit are switched off here, after the general Add toolbar state has been
            ' applied.
            For Each lc In brMainMenu.Items
                If lc.Name = BrowseRecordId Or lc.Name = EditRecordId Then
                    lc.Enabled = False
                End If
            Next
            ' The record navigator stays disabled while a new user is being added, so the user
            ' cannot move to another record.
            DNFillDisplay.Enabled = False
            ' This relies on MyDTOnlyUserLevel already holding the level list. Clearing every flag
            ' leaves the new user with no levels marked.
            For i As Long = 0 To MyDTOnlyUserLevel.Rows.Count - 1
                MyDTOnlyUserLevel.Rows(i)("Display") = 0
            Next
            grVwUser.OptionsBehavior.Editable = True ' added for keeping checkboxes enabled (disaled by procgridview)
            chkResetPassword.Enabled = False       ' added for keeping reset password disabled when record is added(this is for new addd user)
            ccboUserLevel.Text = "Select UserLevel"
            ctxtUserName.Text = ""
            Dim Ret = ctxtUserName.Focus
        Catch ex As Exception
            LD_MessageBox(ex, Me)
        End Try
    End Sub
    Private Sub BrowseUsers() Handles Me.LD_Browse
        Try
            Dim FrmObj As New FrmCommonBrowse
            Dim LCpcQueryMD As String
            ' Query type 8 with an empty id supplies the user list that the browse dialog shows.
            LCpcQueryMD = objDataProcessing.getuser(pcLoginBranchID, 8, "", pnLoginUserid)
            FrmObj.pcBrowFormCap = pcBrowFormCap
            FrmObj.pcColWidth = pcColWidth
            FrmObj.pcBrowQuery = LCpcQueryMD
            FrmObj.pcBrowseInputString = pcBrowseInputString
            FrmObj.ShowDialog(Me)
            ' An empty return string means nothing was picked, so the current record stays as it
            ' is.
            If FrmObj.pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            LD_RetrieveData(FrmObj.pcBrowRetString)
            ' The navigator moves to the position the dialog reports, so it stays in step with the
            ' loaded user.
            DNFillDisplay.Position = FrmObj.pnNetPosition
        Catch ex As Exception
            LD_MessageBox(ex, Me)
        End Try
    End Sub

End Class
