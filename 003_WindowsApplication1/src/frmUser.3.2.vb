' Manages user accounts through the form's toolbar events, where mCucat holds the current mode
' ("I", "U", "D", "R" or "C") and decides what later handlers do. Save and Delete follow the same
' path: they write the role lookup grid to a local CSV, upload it with Ftptransfer, and call
' ZENSATRO.SP_CREATEUSER with mCucat as the action. The reply starts with a two-character status,
' and "99" means success. After a successful call they reload the navigator list with
' FillDNFillDisplay and show a record through DisplayRecords. IsExiting, set on exit, stops the
' user-name Leave check from firing while the form closes.
Option Compare Text

Imports DevExpress.XtraEditors

Imports System.Windows.Forms
Imports CCMService.Common
Imports System.IO
Imports CCMService.Entity
Imports system.data

Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Deletes through the same stored procedure as Save, sending action "D" along with every
    ''' current field value and a fresh role CSV.
    ''' </summary>
    Private Sub frmUser_frmDelete() Handles Me.frmDelete
        Dim lccmsql As String = ""
        Dim lcHostSql As String = ""
        Try

            ' Sets mCUserName before Checkrole runs, so the privilege check below works against
            ' the signed-in user.
            mCUserName = gcUserId.Trim

            Dim lcPrivilege As String = "DELETEUSER"
            Dim lcReturn As String = ""
            ' If the DELETEUSER privilege is missing, the handler stops before asking for
            ' confirmation or writing any file.
            If Checkrole(lcPrivilege, lcReturn) = False Then
                Return

            End If

            If XtraMessageBox.Show("Do You Want To Delete User " & ctxtUserName.Text, "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                WaitForm.Instance("Deleting...", Me) = True

                mCucat = "D"


                Dim lcFilename As String
                ' Builds the file name from a formatted time plus the last two characters of
                ' Rnd()*10, so separate deletes tend to upload to different names.
                lcFilename = "ccmrole" & Format(Now(), "HHMMSS") & Microsoft.VisualBasic.Right(Rnd() * 10, 2) & ".csv"
                Dim lcLocalFile As String = "\" & lcFilename


                Dim writer As New StreamWriter(gcLocalOutPutFolder & lcLocalFile, False, System.Text.Encoding.Default)
                Dim lcstring As String = ""
                ' AcceptChanges commits pending grid edits on the lookup table before its rows are
                ' read. The CSV is therefore built from committed row values.
                moRolesLookUp.AcceptChanges()
                For I As Integer = 0 To moRolesLookUp.Rows.Count - 1

                    ' Each role is written as "code,description,Y|N," with a trailing comma. Here
                    ' NSELECTED is taken as a Boolean by IIf, whereas Save compares it with 1.
                    lcstring = lcstring & moRolesLookUp.Rows(I).Item("CROLECODE").ToString.Trim & "," & moRolesLookUp.Rows(I).Item("CROLEDESCRIPTION").ToString.Trim & "," & IIf(moRolesLookUp.Rows(I).Item("NSELECTED"), "Y", "N") & ","
                    writer.WriteLine(lcstring)
                    lcstring = ""
                Next
                ' The ",,," line is written after all role rows, which closes the file body.
                writer.WriteLine(",,,")
                writer.Close()

                ' When the upload fails, the wait form is hidden and the procedure is never
                ' called, so nothing changes on the server.
                If Ftptransfer(gcLocalOutPutFolder, lcLocalFile) = False Then
                    WaitForm.Instance("Loading...") = False
                    Exit Sub
                End If


                Dim larrInputParameters As New System.Collections.ArrayList()
                ' Each parameter is one string joined by ¥: name, a direction marker, a type
                ' marker, then the value. oresult is marked O and carries no value; every other
                ' entry is marked I.
                larrInputParameters.Add("oresult¥O¥C¥")
                larrInputParameters.Add("icuact¥I¥C¥" & mCucat)
                larrInputParameters.Add("icoperator¥I¥C¥" & ctxtUserName.Text.Trim)
                larrInputParameters.Add("iclevel¥I¥C¥" & CType(ccboUserLevel, DevExpress.XtraEditors.TextEdit).Text.Trim)
                larrInputParameters.Add("icadmin¥I¥C¥" & IIf(chkCCMAdminRole.CheckState = System.Windows.Forms.CheckState.Checked, "Y", "N"))
                larrInputParameters.Add("icpwdchange¥I¥C¥" & IIf(chkResetPassword.CheckState = System.Windows.Forms.CheckState.Checked, "Y", "N"))
                larrInputParameters.Add("icpassword¥I¥C¥" & ctxtPassword.Text)
                larrInputParameters.Add("icimportfile¥I¥C¥" & lcFilename)
                larrInputParameters.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                larrInputParameters.Add("icuserlock¥I¥C¥" & IIf(chkLockUnlock.Checked, "Y", "N"))

                larrInputParameters.Add("icuseremail¥I¥C¥" & ctxtuseremail.Text.Trim)
                larrInputParameters.Add("icdesignation¥I¥C¥" & ctxtDesignation.Text.Trim)
                larrInputParameters.Add("icunmaskdata¥I¥C¥" & IIf(chkunmaskeddata.Checked, "Y", "N"))
                larrInputParameters.Add("icbranchloginasHO¥I¥C¥" & IIf(chkBranchLoginAsHO.Checked, "Y", "N"))
                larrInputParameters.Add("icmobileno¥I¥C¥" & Me.ctxtMobileNo.Text.Trim)

                Dim lcValue As String = ""

                ' The connection details come from gcUserId, gcUserPass and the first gcDataString
                ' entry. The returned string starts with a two-character status code.
                lcValue = LD_ExecProcedure("ZENSATRO.SP_CREATEUSER", larrInputParameters, gcUserId, gcUserPass, gcDataString(0), 1)

                WaitForm.Instance("Loading...") = False

                Dim arrValues() As String = Split(lcValue, "~")
                ' On failure, only the text before the first "~" is shown, with its two status
                ' characters removed. For example, "01User in use~x" shows "User in use".
                If lcValue.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(arrValues(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                XtraMessageBox.Show(lcValue.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                ' After a successful delete, the list is reloaded and the form is cleared and
                ' locked. The first remaining user is shown only if any rows are left.
                FillDNFillDisplay()
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)

                If moDataTable.Rows.Count > 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    DNFillDisplay.Enabled = True
                End If


            End If


        Catch ex As Exception

            CatchOperations(ex, Me)
            Return

        End Try
    End Sub

    ''' <summary>
    ''' Edit mode keeps the user name and password boxes locked, so a password can change only when
    ''' Reset Password is ticked and the new one is entered.
    ''' </summary>
    Private Sub frmUser_frmEdit() Handles Me.frmEdit
        Try

            mCucat = "U"
            Dim lccmsql As String = ""
            Dim lcHostSql As String = ""

            mCUserName = gcUserId.Trim

            Dim lcPrivilege As String = "MODIFYUSER"
            Dim lcReturn As String = ""
            If Checkrole(lcPrivilege, lcReturn) = False Then
                Return

            End If

            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")

            ' Refresh and Exit are disabled while editing, which forces the user to finish with
            ' Save.
            For Each lvar In brMainMenu.Items
                If lvar.name = "Refresh" Or lvar.name = "Exit" Then
                    lvar.enabled = False
                End If
            Next
            ' The navigator is disabled so the edited record cannot be swapped out mid-edit.
            DNFillDisplay.Enabled = False
            chkResetPassword.Enabled = True
            ctxtUserName.Enabled = False
            ctxtPassword.Enabled = False
            ctxtReEnterPassword.Enabled = False
            grVwUser.OptionsBehavior.Editable = True
            ccboUserLevel.Focus()


        Catch ex As Exception
            CatchOperations(ex, Me)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then re-enables the menu and quick-launch entries for user and
    ''' company screens before closing.
    ''' </summary>
    Private Sub frmUser_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' IsExiting is set before Close so that ctxtUserName_Leave, which fires as focus
                ' moves, skips its blank-name prompt.
                IsExiting = True
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnUser.Enabled = True
                frmQuickLaunch.BtnUser.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return
        End Try
    End Sub

    Private Sub frmUser_frmRefresh() Handles Me.frmRefresh
        Try
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' After confirmation, mode "R" clears and locks the form, enables every toolbar
                ' button except Save, reloads the list and shows the first user.
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                Me.moLdcommFunc.LD_EnableChange(Me, False)
                For Each lvar In brMainMenu.Items
                    If lvar.name = "Save" Then
                        lvar.enabled = False
                    Else
                        lvar.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)

            Else
                ' When the user declines, the form goes back into whichever edit state was active.
                ' Insert and update each restore their toolbar layout, and update keeps the user
                ' name locked.
                If mCucat = "I" Then
                    mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
                    ctxtUserName.Focus()

                ElseIf mCucat = "U" Then
                    mCucat = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
                    ctxtUserName.Enabled = False
                End If


            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return
        End Try
    End Sub

    Private Sub frmUser_frmSave() Handles Me.frmSave
        ' The navigator position is captured before saving so that it can be restored after the
        ' list is reloaded.
        Dim lnOldPos As Integer = Me.DNFillDisplay.Position

        Dim lccmsql As String = ""
        Dim lnRow As Integer = 0
        Try


            If ctxtUserName.Text.Trim = "" Then
                XtraMessageBox.Show("User Name cannot be Empty ", " ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A password is required for a new user ("I") or when Reset Password is ticked. It
            ' must match the re-entry after trimming; an empty password gets its own message.
            If (mCucat = "I" Or chkResetPassword.CheckState = System.Windows.Forms.CheckState.Checked) And (ctxtPassword.Text.Trim = "" Or ctxtPassword.Text.Trim <> ctxtReEnterPassword.Text.Trim) Then
                If ctxtPassword.Text.Trim = "" Then
                    XtraMessageBox.Show("Please Enter Password ", " ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show("Password & Re-Enter Password does not Match ", " ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                Exit Sub
            End If

            Dim lovalidation As New clsValidate
            If Not lovalidation.EmailCheck(ctxtuseremail.Text.Trim) Then
                XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtuseremail.Focus()
                Exit Sub
            End If

            ' The dialog result is held as a string and compared with vbYes, vbNo and vbCancel,
            ' whose numeric values match DialogResult Yes, No and Cancel.
            Dim lcValue As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)


            If lcValue = vbYes Then

                WaitForm.Instance("Saving...", Me) = True

                Dim lcFilename As String
                ' Save always reuses this fixed file name, so each save overwrites the previous
                ' local role file before it is uploaded.
                lcFilename = "ccmroleole.csv"
                Dim lcLocalFile As String = "\" & lcFilename


                Dim writer As New StreamWriter(gcLocalOutPutFolder & lcLocalFile, False, System.Text.Encoding.Default)
                Dim lcstring As String = ""
                moRolesLookUp.AcceptChanges()
                For I As Integer = 0 To moRolesLookUp.Rows.Count - 1
                    ' The format matches Delete: "code,description,Y|N,". A role is marked Y only
                    ' when NSELECTED equals 1.
                    lcstring = lcstring & moRolesLookUp.Rows(I).Item("CROLECODE").ToString.Trim & "," & moRolesLookUp.Rows(I).Item("CROLEDESCRIPTION").ToString.Trim & "," & IIf(moRolesLookUp.Rows(I).Item("NSELECTED") = 1, "Y", "N") & ","
                    writer.WriteLine(lcstring)
                    lcstring = ""
                Next
                writer.WriteLine(",,,")
                writer.Close()

                If Ftptransfer(gcLocalOutPutFolder, lcLocalFile) = False Then
                    WaitForm.Instance("Loading...") = False
                    Exit Sub
                End If


                Dim larrInputParameters As New System.Collections.ArrayList()
                larrInputParameters.Add("oresult¥O¥C¥")
                larrInputParameters.Add("icuact¥I¥C¥" & mCucat)
                larrInputParameters.Add("icoperator¥I¥C¥" & ctxtUserName.Text.Trim)
                larrInputParameters.Add("iclevel¥I¥C¥" & CType(ccboUserLevel, DevExpress.XtraEditors.TextEdit).Text.Trim)
                larrInputParameters.Add("icadmin¥I¥C¥" & IIf(chkCCMAdminRole.Checked, "Y", "N"))
                larrInputParameters.Add("icpwdchange¥I¥C¥" & IIf(chkResetPassword.Checked, "Y", "N"))
                ' The password is sent exactly as typed and is not trimmed, although the checks
                ' above compare trimmed text.
                larrInputParameters.Add("icpassword¥I¥C¥" & ctxtPassword.Text)
                larrInputParameters.Add("icimportfile¥I¥C¥" & lcFilename)
                larrInputParameters.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                larrInputParameters.Add("icuserlock¥I¥C¥" & IIf(chkLockUnlock.Checked, "Y", "N"))
                larrInputParameters.Add("icuseremail¥I¥C¥" & ctxtuseremail.Text.Trim)
                larrInputParameters.Add("icdesignation¥I¥C¥" & ctxtDesignation.Text.Trim)
                larrInputParameters.Add("icunmaskdata¥I¥C¥" & IIf(chkunmaskeddata.Checked, "Y", "N"))
                larrInputParameters.Add("icbranchloginasHO¥I¥C¥" & IIf(chkBranchLoginAsHO.Checked, "Y", "N"))
                larrInputParameters.Add("icmobileno¥I¥C¥" & Me.ctxtMobileNo.Text.Trim)

                Dim lcValue1 As String = ""

                lcValue1 = LD_ExecProcedure("ZENSATRO.SP_CREATEUSER", larrInputParameters, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...") = False

                ' Unlike Delete, the whole reply after the two status characters is shown, without
                ' splitting on "~". This applies to both failure and success.
                If lcValue1.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcValue1.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcValue1.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                ' The list is reloaded first, then the saved user is displayed by name, and the
                ' earlier navigator position is restored.
                FillDNFillDisplay()
                DisplayRecords(ctxtUserName.Text)

                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                Me.DNFillDisplay.Enabled = True
                Me.DNFillDisplay.Position = lnOldPos

            ElseIf lcValue = vbNo Then
                ' Choosing No keeps the form editable and sets the mode to "U", even when a new
                ' user was being entered.
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)

            ElseIf lcValue = vbCancel Then

                ' Cancel drops the edit: it locks the form, disables Save, reloads the list and
                ' shows the first record.
                mCucat = "C"
                moLdcommFunc.LD_EnableChange(Me, False)

                For Each lvar In brMainMenu.Items
                    If lvar.name = "Save" Then
                        lvar.enabled = False
                    Else
                        lvar.enabled = True
                    End If
                Next

                FillDNFillDisplay()
                If moDataTable.HasErrors Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                DNFillDisplay.Enabled = True

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog in "User" mode. If a match comes back, it shows that user and
    ''' moves the navigator and grid to the returned position.
    ''' </summary>
    Private Sub frmUser_frmFind() Handles Me.frmFind
        Dim lofrmcmnserch As New frmCommonSearch
        Dim larrfields1() As String

        ' pHelpon is set only while the dialog is open and is cleared afterwards, so other
        ' searches do not inherit the "User" mode.
        pHelpon = "User"
        lofrmcmnserch.ShowDialog(Me)
        pHelpon = ""

        If lofrmcmnserch.pcSearchRetString <> "" Then
            ' The search result is ¥-separated, and its first field is the key passed to
            ' DisplayRecords.
            larrfields1 = Split(lofrmcmnserch.pcSearchRetString, "¥")
            DisplayRecords(larrfields1(0))
            DNFillDisplay.Position = lofrmcmnserch.pnNetPosition
            grVwUser.FocusedRowHandle = lofrmcmnserch.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator button type and shows that row from moDataTable.
    ''' Any button other than First, Last, Next or Prev leaves the position unchanged.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnposition As Integer = DNFillDisplay.Position
            Dim lcVal As String = CType(e.Button.ButtonType, System.Enum).ToString

            If lcVal = "First" Then
                lnposition = 0
            ElseIf lcVal = "Last" Then
                lnposition = moDataTable.Rows.Count - 1
            ElseIf lcVal = "Next" Then
                lnposition = lnposition + 1
            ElseIf lcVal = "Prev" Then
                lnposition = lnposition - 1
            End If

            ' A target outside the table is ignored. For example, with 5 rows at position 4, Next
            ' gives 5, which fails the check, so the current record stays.
            If lnposition >= 0 And lnposition < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(lnposition).Item(0).ToString)
                grVwUser.FocusedRowHandle = lnposition


            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Checks for a blank user name only while inserting or updating, and returns focus to the box
    ''' when it is empty.
    ''' </summary>
    Private Sub ctxtUserName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtUserName.Leave
        Try
            ' This check is skipped during exit, so closing the form does not trigger the
            ' blank-name prompt.
            If Not IsExiting Then
                If mCucat = "I" Or mCucat = "U" Then
                    If ctxtUserName.Text.Trim = "" Then
                        XtraMessageBox.Show("User Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtUserName.Focus()
                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
            Return
        End Try

    End Sub

End Class
