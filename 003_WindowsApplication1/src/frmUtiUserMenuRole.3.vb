' Maintains user records for the menu-role screen, with a separate handler for each of loading,
' editing, searching, saving and exiting. moUtilityQueries builds each SQL string from a numeric
' selector: 3 for the record list, 4 for search, 5 for the duplicate-user check and 6 for group
' validation. mcScreenMode is shared between EditRecord, which sets it, and SaveRecord and
' SaveOrEdit, which read it. SaveRecord must pass every validation and get a Yes before SaveOrEdit
' sends the record to InsertUpdate. Option Compare Text makes every string comparison here
' case-insensitive, so "lock" matches "Lock".
Option Compare Text

Imports DevExpress.XtraBars
Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR.clsUtility.modUtility
Imports TORVEDOR

Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Menu items are enabled and disabled through this toolbar, which operates on brMainMenu.
    ''' </summary>
    Private moLdFormToolBar As LDToolBar
    ''' <summary>
    ''' EditRecord reads the row count here and refuses to enter edit mode when it is empty.
    ''' </summary>
    Private mdtRecordList As DataTable

    Private moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Holds "Edit" once EditRecord succeeds. SaveRecord runs its Add-only checks only when this
    ''' equals "Add", and SaveOrEdit sends the value with the record.
    ''' </summary>
    Private mcScreenMode As String
    ''' <summary>
    ''' Only ExitUserMenuRole sets this, and only after the user confirms exit.
    ''' </summary>
    Private mbExitRequested As Boolean
    Private moUtilityQueries As TORVEDOR.clsUtility


    Private Sub EditRecord() Handles Me.cd4517a72573d2860fcd0b1fa92f1d3de

        Try

            Dim KeyID As String = "utiUserMenuRole"
            Dim RecordRight As String = ""

            ' When CheckRights returns False, the edit is abandoned here without changing any
            ' controls.
            If Not CheckRights(KeyID, RecordRight) Then
                Exit Sub
            End If

            If mdtRecordList.Rows.Count > 0 Then

                mcScreenMode = "Edit"
                moLdCommonFunc.LD_EnableChange(Me, True)
                moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")

                ' brItem is typed Object, so Name and Enabled are resolved at run time. Option
                ' Compare Text lets "mnuadd" also match an item named "mnuAdd".
                For Each brItem As Object In brMainMenu.Items
                    If brItem.Name = "mnuadd" Or brItem.Name = "mnuEdit" Then
                        brItem.Enabled = False
                    End If
                Next

                ' These lines run after LD_EnableChange, so the navigator, user ID, login status
                ' and inactive dates stay disabled whatever that call enabled. This keeps the
                ' record key and lock fields fixed during an edit.
                DNFillDisplay.Enabled = False
                ctxtUserID.Enabled = False
                ccboLoginStatus.Enabled = False
                ddpinactivefrom.Enabled = False
                ddpinactiveto.Enabled = False
                ctxtUserName.Focus()
            Else
                Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("nodataEdit", "Edit" & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try

    End Sub

    Private Sub LoadRecords() Handles Me.ccba037e9dbc9c6663ba76c3da3835d59
        Dim SQLAddString As String = "utiUserMenuRole"
        Dim MsgString As String = String.Concat(SQLAddString, DateAndTime.Now.ToString("DD-MMM-YYYY HH:MM:SS"), "insertadit")

        Try

            Dim dtpopulate As DataTable
            Dim strSQLString As String = ""
            Dim strFilterCriteria As String = ""

            ' Selector 3 with an empty value returns the list query.
            strSQLString = moUtilityQueries.getutiUserMenuRole(oDBEngine, 3, "", gstrDatabaseName)

            dtpopulate = GetDataTable(strSQLString, gstrDatabaseName)

            If Not dtpopulate Is Nothing Then

                ' The form is bound only when rows come back; a null or empty table leaves the
                ' current binding untouched.
                If dtpopulate.Rows.Count > 0 Then
                    LDBindingDS(dtpopulate, Me, True, Nothing, Nothing, False, True, False)
                End If

            End If

        Catch ex As Exception
            ErrorFound(ex, Me)

        End Try
    End Sub

    Private Sub ExitUserMenuRole() Handles Me.c987335012d1b5af0fb7369fb67316f35

        Dim DialogResult_YesNo As DialogResult

        Try

            ' Only a Yes answer closes the form. A No leaves the form open and mbExitRequested
            ' unchanged.
            DialogResult_YesNo = DevExpress.XtraEditors.XtraMessageBox.Show("msgOldRecord", "Confirm" & Me.Text, MessageBoxButtons.YesNo)
            If DialogResult_YesNo = Windows.Forms.DialogResult.Yes Then

                mbExitRequested = True

                ' These main-menu items and the user-panel button are re-enabled before the form
                ' is disposed and closed.
                frmMain.mnucompparameter.Enabled = True
                frmMain.mnCompany.Enabled = True
                frmMain.mnumandatory.Enabled = True
                frmMain.mnuResetDisplay.Enabled = True
                frmMain.mnuUtiuserlevel.Enabled = True
                frmUserPanel.BtnUser.Enabled = True

                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()


            End If

        Catch ex As Exception
            ErrorFound(ex, Me)

        Finally


        End Try

    End Sub

    Private Sub SearchRecord() Handles Me.ToolbarSearchClicked

        Try

            Dim objfrmSearch As New frmCommonSearch
            Dim parr() As String
            Dim strvalue As String = ""
            ' Selector 4 returns the SQL that the common search dialog runs.
            strvalue = moUtilityQueries.getutiUserMenuRole(oDBEngine, 4, "", gstrDatabaseName)

            ' For the ALRAVIK database the search SQL is decrypted and only the part before the
            ' first comma is used.
            If gstrDatabaseName = "ALRAVIK" Then
                Dim strArr() As String
                strvalue = CCMService.Common.CommonCryptoEngine.DecryptSql(strvalue, "DECRYPT_KEY_PLACEHOLDER")
                ' Only the text before the first comma is kept, so "a,b,c" becomes "a". Text with
                ' no comma is kept whole.
                strArr = Split(strvalue, ",", -1, CompareMethod.Text)
                strvalue = String.Concat(strArr(0))
            End If

            ' The global search string is cleared before the dialog opens.
            gSearchString = ""

            With objfrmSearch
                .pcSearchFormCap = "SearchList" & Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = strvalue
                .OrderBy = "OrderBy"
                .SearchFiledsList = "utiUserMenuRoleFileds"
            End With

            objfrmSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True

            objfrmSearch.ShowDialog(Me)

            ' An empty return string means nothing was picked. Otherwise the trimmed first
            ' pipe-separated field is the record key, so "U01 | Smith" loads "U01", and the
            ' navigator then moves to the position the dialog reports.
            If objfrmSearch.pcSearchRetString <> "" Then
                parr = Split(objfrmSearch.pcSearchRetString, "|", -1, CompareMethod.Text)

                FillRecordDetails(parr(0).Trim)

                DNFillDisplay.Position = objfrmSearch.pnNetPosition


            End If

        Catch ex As Exception
            ErrorFound(ex, Me)

        End Try

    End Sub

    Private Sub SaveRecord() Handles Me.ToolbarSaveClicked
        Try

            Dim objValidate As New clsValidate
            Dim strSQLString As String = ""
            Dim ReturnValue As String = ""

            ' In Add mode, a non-empty result from selector 5 means the user ID already exists.
            ' Both password fields must also be non-blank.
            If mcScreenMode = "Add" Then


                strSQLString = moUtilityQueries.getutiUserMenuRole(oDBEngine, 5, ctxtUserID.Text.Trim(), gstrDatabaseName)

                ReturnValue = objValidate.GetRecord(strSQLString, gstrDatabaseName)

                If Not ReturnValue = "" Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("RecAlreadyExists", Me.Text)
                    ctxtUserID.Focus()
                    Exit Sub
                End If

                'pswd required
                If ctxtPassword.Text.Trim() = "" Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("passwordrequired", Me.Text)
                    ctxtPassword.Focus()
                    Exit Sub
                End If

                'pswd required
                If ctxtReEnterPassword.Text.Trim() = "" Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("pswdrequired", Me.Text)
                    ctxtReEnterPassword.Focus()
                    Exit Sub
                End If

            End If

            ReturnValue = ""
            ' The group check runs in both Add and Edit mode. Only a result equal to "True"
            ' passes, in any letter case.
            strSQLString = moUtilityQueries.getutiUserMenuRole(oDBEngine, 6, leGroup.Text.Trim(), gstrDatabaseName)
            ReturnValue = objValidate.GetRecord(strSQLString, gstrDatabaseName)

            If Not ReturnValue = "True" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("GroupValid", Me.Text)
                leGroup.Focus()
                Exit Sub
            End If

            ' A locked user needs an inactive-from date no later than today and an inactive-to
            ' date no earlier than it. For example, from 01/05/2024 with to 30/04/2024 is
            ' rejected. Non-blank text that CDate cannot parse throws and is handled by
            ' ErrorFound.
            If ccbouseridstatus.Text = "Lock" Then
                If ddpinactivefrom.Text.ToString().Trim() = "" Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("InactivefromRequired", "Inactive")
                    Exit Sub
                End If

                If CDate(ddpinactivefrom.Text) > DateAndTime.Now.Date Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("InactivefromValidate", "Warning")
                    Exit Sub
                End If

                If ddpinactiveto.Text.ToString().Trim() = "" Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("InactivetoRequired", "Inactive")
                    Exit Sub
                End If

                If CDate(ddpinactiveto.Text) < CDate(ddpinactivefrom.Text) Then
                    Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("InactivetoValidate", "Warning")
                    Exit Sub
                End If
            End If

            ' This covers an end date that is blank or shows only the empty mask pattern
            ' "__/__/____".
            If ccbouseridstatus.Text = "Lock" And (ddpinactiveto.Text = "" Or ddpinactiveto.Text = "__/__/____") Then
                Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show("InactivetoValidate", "Inactive")
                Exit Sub
            End If

            ' Yes saves through SaveOrEdit, No returns with the form unchanged, and Cancel calls
            ' ccd76dc1cdbf04e9e7c55086516919cb2.
            Dim intResponse As String = DevExpress.XtraEditors.XtraMessageBox.Show("msgWantSave", "Confirm" & Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case intResponse
                Case MsgBoxResult.Yes

                    SaveOrEdit()

                Case MsgBoxResult.No

                    Exit Sub

                Case MsgBoxResult.Cancel
                    Call ccd76dc1cdbf04e9e7c55086516919cb2()
            End Select

        Catch ex As Exception
            ErrorFound(ex, Me)

        Finally


        End Try
    End Sub


    Private Sub SaveOrEdit()
        Try

            ' Each entry joins a field name and its value with no separator, and the first entry
            ' names the operation.
            Dim objGetUtiUserMenu As New ArrayList

            objGetUtiUserMenu.Add("AddUserMenuRole")
            ' The DepartmentID entry carries the current form mode ("Add" or "Edit") held in
            ' mcScreenMode, not a department value, and GroupID is sent with
            ' no value at all.
            objGetUtiUserMenu.Add("DepartmentID" & mcScreenMode)
            objGetUtiUserMenu.Add("UserID" & ctxtUserID.Text.Trim())
            objGetUtiUserMenu.Add("Password" & ctxtPassword.Text.Trim())
            objGetUtiUserMenu.Add("UserName" & ctxtUserName.Text.Trim())
            objGetUtiUserMenu.Add("DepartmentName" & ctxtDepartment.Text.Trim())
            objGetUtiUserMenu.Add("GroupID")
            objGetUtiUserMenu.Add("GroupName" & leGroup.Text)
            ' UserLock and Passwordexpire are always sent as exactly "True" or "False". Because
            ' comparison is case-insensitive, a lock text of "TRUE" counts as True.
            objGetUtiUserMenu.Add("UserLock" & IIf(ccboUserLock.Text.Trim = "True", "True", "False"))
            objGetUtiUserMenu.Add("BranchName" & ctxtBranch.Text.Trim())
            objGetUtiUserMenu.Add("bankcode" & ctxtBankID.Text.Trim())
            objGetUtiUserMenu.Add("Emailid" & ctxtEmailID.Text.Trim())
            objGetUtiUserMenu.Add("LoginStatus" & ccboLoginStatus.Text.Trim)
            objGetUtiUserMenu.Add("UserIDStatus" & ccbouseridstatus.Text.Trim)
            objGetUtiUserMenu.Add("Passwordexpire" & IIf(chkPswdExpire.Checked = True, "True", "False"))
            objGetUtiUserMenu.Add("Inactivefrom" & ddpinactivefrom.Text)
            objGetUtiUserMenu.Add("Inactiveto" & ddpinactiveto.Text)

            Dim SearchString As String

            SearchString = "{utiUserMenuRole}"

            Dim strreturnVal As String

            ' The record goes through the transaction engine and transaction database, using the
            ' first connection string and the flag 1.
            strreturnVal = InsertUpdate(SearchString, objGetUtiUserMenu, oDBTransEngine, gstrTransDatabase, oCNString(0), 1)

            ' The reply is read as a two-character prefix plus a message from index 2 onward. A
            ' reply shorter than two characters throws and reaches ErrorFound.
            If strreturnVal.Substring(0, 2) <> "insertsuccess" Then
                Dim _ResultMsgInfo = DevExpress.XtraEditors.XtraMessageBox.Show(strreturnVal.Substring(2), "Confirm" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show(strreturnVal.Substring(2), "Confirm" & Me.Text, MessageBoxButtons.OK)

            ' The list is cleared and ccd76dc1cdbf04e9e7c55086516919cb2 is called only after the
            ' message from the reply has been shown.
            objGetUtiUserMenu.Clear()

            ccd76dc1cdbf04e9e7c55086516919cb2()

        Catch ex As Exception
            ErrorFound(ex, Me)

        End Try
    End Sub
    Private Sub frmUtiUserMenuRole_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try

            ' Escape asks for confirmation; only Yes calls ccd76dc1cdbf04e9e7c55086516919cb2, and
            ' any other key is ignored here.
            If e.KeyCode = Keys.Escape Then

                Dim _ResultMsgInfo_YesNo As DialogResult


                _ResultMsgInfo_YesNo = DevExpress.XtraEditors.XtraMessageBox.Show("msgExit", "Edit" & Me.Text, MessageBoxButtons.YesNo)
                If _ResultMsgInfo_YesNo = Windows.Forms.DialogResult.Yes Then
                    Call ccd76dc1cdbf04e9e7c55086516919cb2()
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ErrorFound(ex, Me)

        Finally


        End Try
    End Sub

End Class
