' Handles the user-maintenance form's field-level behaviour: F1 help, user-name and password
' checks, password reset, role selection and the export and keyboard shortcuts. Most handlers act
' only when the shared mode field mCucat is "I" or "U", so callers must set that field before
' these events fire. Database lookups go through ModDataCall.LD_DataTable, which returns a table
' and fills a status string whose first two characters are "99" on success. Role ticks live in the
' NSELECTED column of moRolesLookUp, which cmdSetRoles_Click fills from the grants table and binds
' to the grid that the checkbox handlers then change. Option Compare Text makes every plain string
' comparison in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.ServiceModel
Imports CCMService.Common
Imports System.Linq

Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    ' The toolbar's event delegates stand in frmUser.2.2.vb.

    Private Sub ctxtUserName_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtUserName.KeyDown, ccboUserLevel.KeyDown, ctxtSetRolesUserID.KeyDown, chkCCMAdminRole.KeyDown, ctxtReEnterPassword.KeyDown, ctxtPassword.KeyDown, chkResetPassword.KeyDown
        ' Only F1 is handled; each listed control maps to its own topic ID in the help file in the
        ' application's startup folder, and a sender not named below does nothing.
        If (e.KeyCode = Keys.F1) Then
            ' sender is typed Object, so .name is resolved at run time, and Option Compare Text
            ' lets a name such as "CTXTUSERNAME" still match these cases.
            Select Case sender.name
                Case "ctxtUserName"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1055")
                Case "ctxtPassword"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1056")
                Case "ctxtReEnterPassword"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1057")
                Case "ccboUserLevel"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1058")
                Case "chkResetPassword"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1059")
                Case "ctxtSetRolesUserID"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1060")
                Case "chkCCMAdminRole"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1061")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, returns True only when the name is free in both tables and has no junk
    ''' characters; each failed check shows its own message and returns False, and an exception also
    ''' leaves the default False.
    ''' </summary>
    Public Function UserNameExist(ByVal cUserName As String) As Boolean
        Dim cstring As Object
        Dim ErrStat As String = ""
        Try
            cstring = ""
            cstring = cstring & " Select tbluserlevel.coperator as coperator from tbluserlevel "
            ' The name is trimmed on both sides and single quotes are doubled so a name like
            ' O'Neil stays one SQL literal.
            cstring = cstring & " Where Trim(coperator) = '" & cUserName.Trim.Replace("'", "''") & "' "
            Dim References As DataTable = ModDataCall.LD_DataTable(cstring, gcUserId, gcUserPass, gcDataString(0), ErrStat)
            If References.Rows.Count > 0 Then
                XtraMessageBox.Show("User Name Already Exist in Tbluserlevel", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                UserNameExist = False
                Exit Function
            End If

            ' The second check looks at the database's own user list, so a name can be rejected
            ' even when tbluserlevel has no row for it.
            cstring = ""
            cstring = cstring & " Select All_Users.Username as cUsername from All_Users "
            cstring = cstring & " Where Trim(Username) = '" & cUserName.Trim.Replace("'", "''") & "' "
            References = ModDataCall.LD_DataTable(cstring, gcUserId, gcUserPass, gcDataString(0), ErrStat)
            If References.Rows.Count > 0 Then
                XtraMessageBox.Show("User Name Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                UserNameExist = False
                Exit Function
            End If
            ' The junk check runs last, so a name that is both taken and junk reports only the
            ' first failure found.
            If ChkJunk(cUserName.Trim) = True Then
                XtraMessageBox.Show("User Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                UserNameExist = False
                Exit Function
            Else
                UserNameExist = True
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Function

    Private Sub ctxtReEnterPassword_Leave(sender As Object, e As EventArgs) Handles ctxtReEnterPassword.Leave
        Try
            ' With Option Compare Text this inequality ignores case, so "Secret" and "SECRET"
            ' count as matching; when mCucat is "C" no comparison is made at all.
            If (ctxtReEnterPassword.Text.Trim <> ctxtPassword.Text.Trim And mCucat <> "C") Then
                XtraMessageBox.Show("Re-Enter Password does not Match Password Entered", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ' Both boxes are cleared and focus goes back to the first one so the pair is typed
                ' again from the start.
                ctxtPassword.Enabled = True
                ctxtPassword.Text = ""
                ctxtReEnterPassword.Text = ""
                ctxtPassword.Focus()
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds the three user levels in a fixed order; calling it again would add them a second time.
    ''' </summary>
    Private Sub FillComboBox()
        ccboUserLevel.Properties.Items.Add("MAKER")
        ccboUserLevel.Properties.Items.Add("CHECKER")
        ccboUserLevel.Properties.Items.Add("VIEWER")
    End Sub

    Private Sub chkResetPassword_CheckStateChanged(sender As Object, e As EventArgs) Handles chkResetPassword.CheckStateChanged
        Dim RsUsers As DataTable
        Dim cField As String
        Dim cString As String
        Try
            ' Ticking reset clears and unlocks both password boxes for a new entry; unticking
            ' reloads the stored password for the user in ctxtUserName.
            If chkResetPassword.CheckState = CheckState.Checked Then
                ctxtPassword.Text = ""
                ctxtReEnterPassword.Text = ""
                ctxtPassword.Enabled = True
                ctxtReEnterPassword.Enabled = True
            Else
                cString = ""
                cField = ""
                cString = ""
                ' The name is upper-cased and trimmed on both sides so the match does not depend
                ' on how it was typed or padded.
                cString = cString & " Select Dba_Users.Password as cPassword from dba_users where Trim(Upper(Username))= '" & ctxtUserName.Text.ToUpper.Trim.Replace("'", "''") & "'"

                RsUsers = ModDataCall.LD_DataTable(cString, gcUserId, gcUserPass, gcDataString(0), cField)
                ' cField is the status text from LD_DataTable: anything not starting with "99" is
                ' an error, and the text after those two characters is shown.
                If (Not cField.Trim.Substring(0, 2) = "99") Then
                    XtraMessageBox.Show(cField.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                If RsUsers.Rows.Count > 0 Then
                    ' Both branches of IIf give the trimmed stored value, so each box receives
                    ' that value, or "" when it is blank.
                    ctxtPassword.Text = CStr(IIf(RsUsers.AsEnumerable.ElementAtOrDefault(0)("cPassword").ToString.Trim = "", "", RsUsers.AsEnumerable.ElementAtOrDefault(0)("cPassword").ToString.Trim))
                    ctxtReEnterPassword.Text = CStr(IIf(RsUsers.AsEnumerable.ElementAtOrDefault(0)("cPassword").ToString.Trim = "", "", RsUsers.AsEnumerable.ElementAtOrDefault(0)("cPassword").ToString.Trim))
                End If
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    Private Sub chkCCMAdminRole_CheckedChanged(sender As Object, e As EventArgs) Handles chkCCMAdminRole.CheckedChanged
        Try
            If mCucat = "I" Or mCucat = "U" Then
                ' With an empty grid the box is forced back to unchecked; that assignment raises
                ' this event again, and because the box is then unchecked no second message
                ' appears.
                If grVwUser.RowCount = 0 Then
                    If chkCCMAdminRole.Checked Then XtraMessageBox.Show("No Roles Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    chkCCMAdminRole.Checked = False
                    Exit Sub
                End If

                ' Checked marks every role row as selected and unchecked clears every row; only
                ' the clearing branch also turns on grid editing.
                If chkCCMAdminRole.CheckState = CheckState.Checked Then
                    For lnRow As Long = 0 To (moRolesLookUp.Rows.Count - 1)
                        moRolesLookUp.Rows(lnRow)("NSELECTED") = 1
                    Next
                Else
                    For lnRow As Long = 0 To (moRolesLookUp.Rows.Count - 1)
                        moRolesLookUp.Rows(lnRow)("NSELECTED") = 0
                    Next
                    grVwUser.OptionsBehavior.Editable = True
                End If
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    Private Sub cmdSetRoles_Click(sender As Object, e As EventArgs) Handles cmdSetRoles.Click
        Dim cRef As String
        Dim ErrStat As String
        Dim lnRow As Long

        Try
            cRef = ""
            If ctxtSetRolesUserID.Text.Trim <> "" And (mCucat = "I" Or mCucat = "U") Then
                Dim objUserDetailProp As New clsValidate

                cRef = "select tbluserlevel.coperator from tbluserlevel where upper(trim(coperator))='" & UCase(ctxtSetRolesUserID.Text.Trim).Replace("'", "''") & "'"
                ' GetRecord is treated as returning an empty string when tbluserlevel has no such
                ' operator, which stops the lookup with an error message.
                ErrStat = objUserDetailProp.GetRecord(cRef)

                If ErrStat = "" Then
                    XtraMessageBox.Show("Invalid User ID", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim RsRolesGranted As DataRow
                Dim cErrmsg As String = ""
                Dim cRole As String
                ' mCUserName is a form-level field, so the chosen user stays available to other
                ' handlers after this click.
                mCUserName = ctxtSetRolesUserID.Text


                cRef = ""
                cRef = cRef & " Select Granted_Role as CROLECODE from dba_role_privs Where Trim(Upper(Grantee)) = '" & mCUserName.Trim.ToUpper.Replace("'", "''") & "' "
                moRolesGranted = ModDataCall.LD_DataTable(cRef, gcUserId, gcUserPass, gcDataString(0), cErrmsg)
                ' Same "99" status rule as in the reset handler: on any other prefix the text
                ' after it is shown and the roles are left as they were.
                If cErrmsg.Trim.Substring(0, 2) = "99" = False Then
                    XtraMessageBox.Show(cErrmsg.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If


                ''''******* Select Already Provided Roles For This User*******'
                moRolesGranted.PrimaryKey = New DataColumn() {moRolesGranted.Columns(0)}
                ' Roles the user holds are set to 1, but rows already at 1 are not cleared, so
                ' ticks from an earlier lookup stay in place.
                For lnRow = 0 To moRolesLookUp.Rows.Count - 1
                    cRole = moRolesLookUp.Rows(lnRow)("CROLECODE")
                    RsRolesGranted = moRolesGranted.Rows.Find(cRole)
                    If (Not RsRolesGranted Is Nothing) Then
                        moRolesLookUp.Rows(lnRow)("NSELECTED") = 1
                    End If
                Next
                ' Binding the default view shows the updated NSELECTED values in the role grid.
                grConUser.DataSource = moRolesLookUp.DefaultView

            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    'Junking means Checking of % ! @ # $ & and other special characters
    Public Function ChkJunk(ByVal cString As String) As Boolean
        Try
            ChkJunk = False

            ' The loop runs over whichever string is shorter, e.g. a 3-character name against a
            ' longer invalid set checks only its 3 characters; either order gives the same answer.
            If Len(cString) > Len(sInvalidChars) Then
                For Counter As Integer = 1 To Len(sInvalidChars)
                    If InStr(cString, Mid(sInvalidChars, Counter, 1), CompareMethod.Text) > 0 Then
                        ChkJunk = True
                        Exit Function
                    End If
                Next
            Else
                For Counter As Integer = 1 To Len(cString)
                    If InStr(sInvalidChars, Mid(cString, Counter, 1), CompareMethod.Text) > 0 Then
                        ChkJunk = True
                        Exit Function
                    End If
                Next
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Function

    ' Raise the Event 
    Private Sub frmUser_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim CPosit As Integer
            CPosit = DNFillDisplay.Position
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent frmRefresh()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    Private Sub Repochkuserrole_CheckStateChanged(sender As Object, e As EventArgs) Handles Repochkuserrole.CheckStateChanged
        Try
            ' An empty mode means no edit is in progress, so the click leaves the row unchanged.
            If mCucat = "" Then
                Exit Sub
            End If
            ' Flips NSELECTED on the focused row between 0 and 1 so the stored value follows the
            ' checkbox.
            If grVwUser.GetRowCellValue(grVwUser.FocusedRowHandle, "NSELECTED") = 0 Then
                grVwUser.SetRowCellValue(grVwUser.FocusedRowHandle, "NSELECTED", 1)
            Else
                grVwUser.SetRowCellValue(grVwUser.FocusedRowHandle, "NSELECTED", 0)
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    Private Sub frmUser_frmExcel() Handles Me.frmExcel
        Try
            Dim sSelect As String = ""
            Dim sTable As String = ""

            sSelect = ""
            ' The doubled quotes give quoted column aliases, so the export shows the headers
            ' Operator, Userlevel and Useremail.
            sSelect = sSelect & " Select tblUserLevel.cOperator as ""Operator"",tblUserLevel.cUserlevel as ""Userlevel"",tblUserLevel.cUseremail as ""Useremail"" "

            ' Only the listed account names are left out; every other operator in tblUserLevel is
            ' exported, sorted by operator.
            sSelect = sSelect & " from tblUserLevel tblUserLevel Where cOperator not in ('MGMT_VIEW', 'SYSMAN', 'WMSYS', 'DBSNMP', 'TSMSYS','DIP', 'OUTLN', 'SYSTEM', 'SYS', 'ORACLE_OCM') "
            sSelect = sSelect & " Order by tblUserLevel.cOperator "


            Dim sourceTable As DataTable = GetDataTable(sSelect)
            ' The spreadsheet opens only when the query returned at least one row, so a null or
            ' empty result shows nothing.
            If Not sourceTable Is Nothing Then
                If sourceTable.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(sourceTable, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    Private Sub frmUser_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When this form is maximised, the main menu's logo and motto controls are sent behind
            ' other controls.
            If Me.WindowState = FormWindowState.Maximized Then
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
                frmMenu.PnlApexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub

    Private Sub ctxtPassword_Leave(sender As Object, e As EventArgs) Handles ctxtPassword.Leave
        If mCucat <> "I" And mCucat <> "U" Then Exit Sub
    End Sub

    Private Sub ctxtPassword_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPassword.Validating
        Try
            If mCucat <> "I" And mCucat <> "U" Then Exit Sub
            Dim ovalidate As New clsValidate
            ' Setting e.Cancel keeps focus in the password box until validatepassword accepts the
            ' trimmed text.
            If Not ovalidate.validatepassword(gcUserId, ctxtPassword.Text.Trim, "N", Nothing) Then
                ctxtPassword.Focus()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            Dim ErrMsg As Object = ex
            CatchOperations(ErrMsg, Me)
            ex = ErrMsg
        End Try
    End Sub
End Class
