' Maintains application user accounts: adding, editing, deleting, browsing, finding and exporting
' rows of tblutiuser, with every write going through the stored procedure
' ZENSATRO.sp_uticreateuser. The toolbar handlers (add, edit, delete) set the mode flag mcUact to
' "I", "U" or "D" and unlock the controls. Save validates the input and calls Onsave, which sends
' every field to the procedure. Refreshform then reloads the user list into DNFillDisplay,
' redisplays a record and clears the mode. The form can only be closed through the exit handler,
' which sets IsExiting first. Option Compare Text makes = and <> on strings case-insensitive, so
' checks such as "Leave", "Y" or "Refresh" also match "leave", "y" or "REFRESH".
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Xpo
Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs leGroup_HandleCreated again every time the form becomes active, not only when the
    ''' lookup's handle is first created.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        leGroup_HandleCreated(sender, e)
    End Sub

    ''' <summary>
    ''' Cancels every close request until IsExiting is True, so the window's own close button does
    ''' nothing and only the confirmed exit handler can close the form.
    ''' </summary>
    Private Sub frmutiuserlevel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Opens a blank record for a new user. It needs the "createuser" right from Checkrole, and the
    ''' logged-in account must also appear with the DBA role in Oracle's Dba_Role_Privs view. If
    ''' that query returns zero rows, nothing is cleared or unlocked.
    ''' </summary>
    Private Sub frmutiuserlevel_frmAdd() Handles Me.frmAdd
        Dim lcChkRole As String = "createuser"
        Dim lcChkRights As String = ""
        If Checkrole(lcChkRole, lcChkRights) = False Then
            Exit Sub
        End If
        Dim lcQry As String = ""
        Try
            Dim lcChkdbarole As String = String.Empty
            mCUserName = gcUserId.Trim
            lcQry = ""
            lcQry = lcQry & " Select Granted_Role as CROLECODE from Dba_Role_Privs Where Trim(Grantee) = '" & mCUserName.Trim.Replace("'", "''") & "' and granted_role='DBA' "
            moChkDBARole = GetDataTable(lcQry)
            If moChkDBARole.Rows.Count = 0 Then
                XtraMessageBox.Show("Only DBA can Delete the record", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            moLdcommFunc.LD_ClearControls(Me)
            mcUact = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            ' Refresh and Exit are disabled while a new record is pending, so the user must save
            ' or press Escape to leave insert mode.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            For Each lobjmenu As Object In brMainMenu.Items
                If lobjmenu.name = "Refresh" Or lobjmenu.name = "Exit" Then
                    lobjmenu.enabled = False
                End If
            Next
            DNFillDisplay.Enabled = False
            Dim lnRowcnt As Long
            ' Clears the NSELECTED mark on every row of the role lookup, so a new user starts with
            ' no roles selected.
            For lnRowcnt = 0 To moRolesLookUp.Rows.Count - 1
                moRolesLookUp.Rows(lnRowcnt)("NSELECTED") = 0
            Next
            ' Fixed defaults for a new account. It is unlocked, not logged in, Active, with no
            ' inactive period and password expiry on. These controls are locked, so Onsave sends
            ' exactly these values, for example "N" for the lock because it is not "Lock".
            ccboUserLock.Text = "N"
            ccboLoginStatus.Text = "N"
            ccbouseridstatus.Text = "Active"
            ccboUserLock.Enabled = False
            ccboLoginStatus.Enabled = False
            ccbouseridstatus.Enabled = False
            ddpinactivefrom.Text = ""
            ddpinactiveto.Text = ""
            ddpinactivefrom.Enabled = False
            ddpinactiveto.Enabled = False
            chkPswdExpire.Checked = True
            ctxtUserID.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the user-ID list that drives the DNFillDisplay navigator, leaving out the listed
    ''' built-in Oracle account names. moDataTable is always replaced, but the navigator is only
    ''' rebound when rows come back. Edit and refreshform read moDataTable afterwards.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcQryTick As String = ""
            Dim lcQuery As String = ""
            lcQuery = lcQuery & " Select tblutiuser.cuserid as cuserid from tblutiuser "
            lcQuery = lcQuery & " Where tblutiuser.cuserid not in ('MGMT_VIEW', 'SYSMAN', 'WMSYS', 'DBSNMP', 'TSMSYS','DIP', 'OUTLN', 'SYSTEM', 'SYS', 'ORACLE_OCM') "
            lcQuery = lcQuery & " Order by tblutiuser.cuserid "
            moDataTable = GetDataTable(lcQuery)
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Leaves edit or insert mode and shows a record again. After a delete (mcUact "D") the current
    ''' ID is dropped, because that user no longer exists, and the first user in the reloaded list
    ''' is shown instead. For example, after deleting "ABC" the form shows row 0 of moDataTable. If
    ''' the list is empty, no record is displayed.
    ''' </summary>
    Private Sub refreshform()
        Try
            mcuserid = ""
            If mcUact <> "D" Then
                mcuserid = ctxtUserID.Text
            End If
            mcUact = ""
            FillDNFillDisplay()
            If mcuserid = "" Then
                If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            Else
                DisplayRecords(mcuserid)
            End If
            ' Restores the toolbar to its post-save state, locks the controls and re-enables the
            ' navigator that add and edit disabled.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Lets the user pick a user from a full-table browse grid. An empty return string means the
    ''' dialog was closed without a choice. Otherwise, the chosen cuserid is displayed and the
    ''' navigator is moved to the position the browse form reports.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lobjForm As New FrmCommonBrowse
            Dim lcqry As String
            lcqry = ""
            lcqry = lcqry & " Select tblutiuser.cuserid as ""UserID"",tblutiuser.cusername as ""UserName"", "
            lcqry = lcqry & " tblutiuser.cdepartment as ""Department"",tblutiuser.cgroupid as ""GroupID"",tblutiuser.cuserlock as ""Locked"",tblutiuser.cuserbranch as ""Branch"", "
            lcqry = lcqry & " tblutiuser.cuserbankid as ""BankID"", tblutiuser.cuseremailid as ""EmailID"", tblutiuser.cloginstatus as ""LoginStatus"", tblutiuser.cuseridstatus as ""UserIDStatus"""
            lcqry = lcqry & " from tblutiuser tblutiuser Order by cuserid"
            lobjForm.pcBrowFormCap = "Browse : " & MyBase.Text
            lobjForm.pcColWidth = "100,200,100,100,100,100,100,100"
            lobjForm.pcBrowQuery = lcqry
            lobjForm.pcBrowseInputString = "cuserid"
            lobjForm.grvwBrowse.BestFitColumns()
            lobjForm.ShowDialog(Me)
            If lobjForm.pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            DisplayRecords(lobjForm.pcBrowRetString)
            DNFillDisplay.Position = lobjForm.pnNetPosition
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the displayed user after the "deleteuser" right check and a confirmation. It calls
    ''' Onsave directly with mode "D", so none of the save validations run for a delete.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_frmDelete() Handles Me.frmDelete
        Dim lcChkRole As String = "deleteuser"
        Dim lcChkRights As String = ""
        If Checkrole(lcChkRole, lcChkRights) = False Then
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete User " & ctxtUserID.Text, "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mcUact = "D"
            Onsave()
        End If
    End Sub
    ''' <summary>
    ''' Editing needs at least one loaded user in moDataTable. The user ID stays locked because it
    ''' identifies the row sent to the procedure. Login status and the inactive dates also stay
    ''' locked while the other fields are opened.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_frmEdit() Handles Me.frmEdit

        Try

            Dim lcChkRole As String = "modifyuser"
            Dim lcChkRights As String = ""
            If Checkrole(lcChkRole, lcChkRights) = False Then
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each lobjmenu As Object In brMainMenu.Items
                    If lobjmenu.name = "Refresh" Or lobjmenu.name = "Exit" Then
                        lobjmenu.enabled = False
                    End If
                Next
                DNFillDisplay.Enabled = False
                ctxtUserID.Enabled = False
                ccboLoginStatus.Enabled = False
                ddpinactivefrom.Enabled = False
                ddpinactiveto.Enabled = False
                ctxtUserName.Focus()
            Else
                XtraMessageBox.Show("No User Details Exist", "ZENSATRO -" & MyBase.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the same columns as the browse query to a spreadsheet viewer. The viewer opens only
    ''' when the query returns a non-null table with at least one row.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_frmExcel() Handles Me.frmExcel
        Dim lcCaption As String = "UserLevel_" & Now.ToString("ddMMyyHHmmss") & ".Xls"
        Try
            Dim lcQuery As String = ""
            Dim lcQryTick As String = ""

            lcQuery = ""
            lcQuery = lcQuery & " Select tblutiuser.cuserid as ""UserID"",tblutiuser.cusername as ""UserName"", "
            lcQuery = lcQuery & " tblutiuser.cdepartment as ""Department"",tblutiuser.cgroupid as ""UserGroupID"",tblutiuser.cuserlock as ""Locked"",tblutiuser.cuserbranch as ""Branch"", "
            lcQuery = lcQuery & " tblutiuser.cuserbankid as ""BankID"", tblutiuser.cuseremailid as ""EmailID"", tblutiuser.cloginstatus as ""LoginStatus"", tblutiuser.cuseridstatus as ""UserIDStatus"""
            lcQuery = lcQuery & " from tblutiuser tblutiuser Order by cuserid"
            Dim lodt As DataTable = GetDataTable(lcQuery)
            If Not (lodt Is Nothing) Then
                If lodt.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(lodt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' IsExiting must be set before Me.Close, otherwise the FormClosing handler would cancel the
    ''' close. The listed main-menu entries and the quick-launch user button are enabled again
    ''' before the form goes away.
    ''' </summary>
    Private Sub frmutiuserlevel_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuUtiuserlevel.Enabled = True
                frmQuickLaunch.BtnUser.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Searches users by ID or name. SearchFiledsList pairs each caption with its column using "§"
    ''' and separates the pairs with "¥".
    ''' </summary>
    Private Sub frmUtiUserMenuRole_frmFind() Handles Me.frmFind
        Try

            Dim lobjForm As New frmCommonSearch
            Dim lcQry As String = ""
            Dim lcLocnCode() As String

            lcQry = ""
            lcQry = lcQry & " Select tblutiuser.cuserid as ""User ID"",tblutiuser.cusername as ""User Name"" from tblutiuser "

            pHelpon = ""
            With lobjForm
                .pcSearchFormCap = "Find : " & MyBase.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcQry
                .OrderBy = " Order by tblutiuser.cuserid  "
                .SearchFiledsList = "User ID§tblutiuser.cuserid" & _
                                    "¥User Name§tblutiuser.cusername"
            End With
            lobjForm.grvwSearch.OptionsView.ShowAutoFilterRow = True
            lobjForm.ShowDialog(Me)
            If lobjForm.pcSearchRetString = "" Then
                Exit Sub
            End If
            ' The search form returns the selected row's values joined by "¥". Element 0 is the
            ' user ID, because cuserid is the first selected column.
            lcLocnCode = Split(lobjForm.pcSearchRetString, "¥")
            DisplayRecords(lcLocnCode(0).Trim)
            DNFillDisplay.Position = lobjForm.pnNetPosition

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Validates before saving. For an insert, the ID must not already exist (GetRecord returns a
    ''' non-empty value) and both password fields must be filled. For any save, the chosen group's
    ''' capproved must read "Y". A user on "Leave" needs a from-date no later than today and a
    ''' to-date no earlier than the from-date.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_frmSave() Handles Me.frmSave
        Try
            Dim loValidate As New clsValidate
            Dim lcresult As String
            Dim lcQuery As String = ""
            Dim lcQryTick As String = ""
            If mcUact = "I" Then
                lcQuery = "Select cuserid from tblutiuser where trim(cuserid)='" & ctxtUserID.Text.Trim.Replace("'", "''") & "'"
                lcQryTick = loValidate.GetRecord(lcQuery)
                If lcQryTick <> "" Then
                    XtraMessageBox.Show("User Id Already Exits ", Me.Text)
                    ctxtUserID.Focus()
                    Exit Sub
                End If
                If ctxtPassword.Text.Trim = "" Then
                    XtraMessageBox.Show("Please Enter Password", Me.Text)
                    ctxtPassword.Focus()
                    Exit Sub
                End If
                If ctxtReEnterPassword.Text.Trim = "" Then
                    XtraMessageBox.Show("Please Enter Reconfirm Password", Me.Text)
                    ctxtReEnterPassword.Focus()
                    Exit Sub
                End If
            End If
            lcQryTick = ""
            lcQuery = "select tblutigroup.capproved from tblutigroup where cgroupid = '" & leGroup.Text.Trim.Replace("'", "''") & "' "
            lcQryTick = loValidate.GetRecord(lcQuery)
            If lcQryTick <> "Y" Then
                XtraMessageBox.Show("Selected Group Is not approved", Me.Text)
                leGroup.Focus()
                Exit Sub
            End If
            If ccbouseridstatus.Text = "Leave" Then
                If ddpinactivefrom.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("From Date cannot be left Blank.", "ZENSATRO : User Menu Role")
                    Exit Sub
                End If
                If CDate(ddpinactivefrom.Text) > Now.Date Then
                    XtraMessageBox.Show("IPV Date can not greater than Current date", "ZENSATRO -   Error")
                    Exit Sub
                End If
                If ddpinactiveto.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("To Date cannot be left Blank.", "ZENSATRO : User Menu Role")
                    Exit Sub
                End If
                If CDate(ddpinactiveto.Text) < CDate(ddpinactivefrom.Text) Then
                    XtraMessageBox.Show("From Date can not greater than To date", "ZENSATRO -   Error")
                    Exit Sub
                End If
            End If
            ' Also treats a to-date whose text equals the minimum-date string as blank, not only
            ' an empty field.
            If ccbouseridstatus.Text = "Leave" And (ddpinactiveto.Text = "" Or ddpinactiveto.Text = "01/01/0001 12:00:00 AM") Then
                XtraMessageBox.Show("Date cannot be left Blank.", "ZENSATRO : User Menu Role")
                Exit Sub
            End If
            ' DialogResult and the vbYes/vbNo/vbCancel constants share numeric values (Yes 6, No
            ' 7, Cancel 2), so the comparisons match. No keeps the form in edit mode, and Cancel
            ' discards the edits through refreshform.
            lcresult = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcresult = vbYes Then
                Onsave()
            ElseIf lcresult = vbNo Then
                Exit Sub
            ElseIf lcresult = vbCancel Then
                refreshform()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Packs every field into "name¥flag¥flag¥value" strings for ZENSATRO.sp_uticreateuser, using
    ''' the current mcUact as the action. icUserlevel is always a single space. The lock combo
    ''' becomes "Y" only for "Lock", and the expiry checkbox becomes Y or N. Both inactive dates are
    ''' sent as raw control text.
    ''' </summary>
    Private Sub Onsave()
        Try
            Dim [loOp] As ArrayList
            Dim lcResult As String
            [loOp] = New ArrayList
            [loOp].Add("oresult¥O¥C¥")
            [loOp].Add("icuact¥I¥C¥" & mcUact)
            [loOp].Add("icuserid¥I¥C¥" & ctxtUserID.Text.Trim)
            [loOp].Add("icpassword¥I¥C¥" & ctxtPassword.Text.Trim)
            [loOp].Add("icusername¥I¥C¥" & ctxtUserName.Text.Trim)
            [loOp].Add("icdepartment¥I¥C¥" & ctxtDepartment.Text.Trim)
            [loOp].Add("icUserlevel¥I¥C¥ ")
            [loOp].Add("icgroupid¥I¥C¥" & leGroup.Text)
            [loOp].Add("icuserlock¥I¥C¥" & IIf(ccboUserLock.Text.Trim = "Lock", "Y", "N"))
            [loOp].Add("icuserbranch¥I¥C¥" & ctxtBranch.Text.Trim)
            [loOp].Add("icuserbankid¥I¥C¥" & ctxtBankID.Text.Trim)
            [loOp].Add("icuseremailid¥I¥C¥" & ctxtEmailID.Text.Trim)
            [loOp].Add("icloginstatus¥I¥C¥" & ccboLoginStatus.Text.Trim)
            [loOp].Add("icuseridstatus¥I¥C¥" & ccbouseridstatus.Text.Trim)
            [loOp].Add("icpwdexpire¥I¥C¥" & IIf(chkPswdExpire.Checked = True, "Y", "N"))
            [loOp].Add("idinactivefrom¥I¥C¥" & ddpinactivefrom.Text)
            [loOp].Add("idinactiveto¥I¥C¥" & ddpinactiveto.Text)
            lcResult = LD_ExecProcedure("ZENSATRO.sp_uticreateuser", [loOp], gcUserId, gcUserPass, gcDataString(0), 1)
            ' The first two characters of the result are a status code and the rest is the message
            ' shown. Only "99" leads to refreshform. Any other code shows the message and keeps
            ' the form in its current mode so the input can be corrected. A result shorter than
            ' two characters makes Substring throw, and the exception goes to CatchOperations.
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Else
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                refreshform()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Escape, once confirmed, drops any unsaved add or edit through refreshform, which clears
    ''' mcUact and relocks the controls.
    ''' </summary>
    Private Sub frmUtiUserMenuRole_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    refreshform()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

End Class
