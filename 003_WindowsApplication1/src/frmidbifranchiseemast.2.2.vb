' Maintains franchisee master records through a stored procedure, driven by toolbar actions
' (delete, edit, exit, refresh, save, find), a record navigator, F1 help and a leave-check on the
' code field. The shared field mCucat carries the pending mode ("I", "U", "D", "R", "X") from the
' action that starts an edit to the save that sends it as the iuact parameter. Delete and save
' pack every form field into one parameter list, call SP_IDBIFRANCHISEEMAST and treat a reply
' starting "99" as success. Each successful change or reset reloads moDataTable through
' FillDNFillDisplay and shows its first row, or the saved code, through DisplayRecords. With text
' comparison, every string test here, such as mode letters and control names, ignores case.
Option Compare Text

Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm


#Region " Event - frmidbifranchiseemast_frmDelete"

    ''' <summary>
    ''' Stops with a message when moDataTable has no rows, so the form always has a displayed record
    ''' to delete. After confirmation it sends the same full field list that save uses, with mode
    ''' "D", so the procedure gets the current record's key and values.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmDelete()

        '+++ Delete Records From Master Table 

        Dim laFNames() As String '+++ Strore Return String Fields Name Into array 
        Dim lcRetStr As String '+++ Return String for Procedure

        Dim larrInputParam As System.Collections.ArrayList '+++ Parameter Pass to Procedure 

        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Franchisee Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub '+++ Exit If No Records
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then '+++ Confirm Delete
            ' The mode is set before the list is built because it travels as the iuact value and
            ' is tested again after the call.
            mCucat = "D"
            WaitForm.Instance("Deleting...", Me) = True ' Display Wait Form 
            larrInputParam = New System.Collections.ArrayList '+++ Parameter Pass to Procedure 
            With larrInputParam '+++ Add Parameter To Collection Array List
                .Add("oresult¥O¥C¥") '+++ Output Variable Should Pass as O type 
                .Add("iuact¥I¥C¥" + mCucat) '+++ Input Parameter
                .Add("icfranchiseecode¥I¥C¥" + Me.ctxtFranchiseeCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icfranchiseename¥I¥C¥" + Me.ctxtFranchiseeName.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icbranchcode¥I¥C¥" + Me.leBranchCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icregioncode¥I¥C¥" + Me.leRegionCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icaddress1¥I¥C¥" + Me.ctxtAddress1.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icaddress2¥I¥C¥" + Me.ctxtAddress2.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icaddress3¥I¥C¥" + Me.ctxtAddress3.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("iccity¥I¥C¥" + Me.leCityMast.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icstate¥I¥C¥" + Me.leStateMast.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icpin¥I¥C¥" + Me.ctxtPinCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("iccountry¥I¥C¥" + Me.ctxtCountry.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icphonenumber¥I¥C¥" + Me.ctxtPhonenumber.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icfaxnumber¥I¥C¥" + Me.ctxtFaxnumber.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icmobilenumber¥I¥C¥" + Me.ctxtMobileNumber.Text.Trim()) '+++ Pass Values to Procedure 
                ' The check box becomes a single "Y" or "N" character, since every parameter is
                ' sent as character data.
                .Add("icsendsms¥I¥C¥" & IIf(Me.chkSendSMS.Checked = True, "Y", "N")) '+++ Pass Values to Procedure 
                .Add("icemailaddress¥I¥C¥" + Me.ctxtEmailID.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("iccontactperson¥I¥C¥" + Me.ctxtContactPerson.Text.Trim()) '+++ Pass Values to Procedure 

            End With
            WaitForm.Instance("Loading...", Nothing) = False ' Remove Wait Form
            ' The reply holds a status code in its first two characters. For example, "99..."
            ' passes the check below, while "01Record in use~x" shows "Record in use", which is
            ' the first "~" segment with the two code characters removed.
            lcRetStr = CStr(LD_ExecProcedure("ZENSATRO.SP_IDBIFRANCHISEEMAST", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1))
            laFNames = Split(lcRetStr, "~")
            ' Any reply not starting with "99" shows the message and leaves the form as it is, so
            ' the record stays on screen.
            If Not (lcRetStr.Substring(0, 2) = "99") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(laFNames(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The table is reloaded before it is read below, so the deleted row is gone from the
            ' navigator's source.
            Call FillDNFillDisplay()
            If (mCucat = "D") Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Franchisee Master Details Deleted Successfully", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            ' Clears the fields and locks them, then shows the first remaining row if any exist.
            ' With an empty table the form stays cleared and the navigator keeps its current
            ' enabled state.
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            If (moDataTable.Rows.Count > 0) Then
                DisplayRecords(CStr(moDataTable.Rows(0).Item(0).ToString()))
                Me.DNFillDisplay.Enabled = True
            End If
        End If
    End Sub

#End Region

#Region " Event - frmidbifranchiseemast_frmEdit"

    ''' <summary>
    ''' Starts an update of the record on screen by setting mode "U" and unlocking the fields.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmEdit()

        '+++ Edit Records In Master Table 

        Dim larrColInfo As Object

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
            ' Items are read late-bound as Object, so name and enabled are looked up at run time.
            ' Refresh and Exit are turned off so the pending edit can only end through Save.
            For Each larrColInfo In Me.brMainMenu.Items
                If larrColInfo.name = "Refresh" Or larrColInfo.name = "Exit" Then
                    larrColInfo.enabled = False
                End If
            Next
            Me.ctxtRegionName.Enabled = False
            Me.ctxtRegionName.Enabled = False
            Me.ctxtBranchName.Enabled = False
            ' The franchisee code is the record key and stays read-only during an update. The
            ' navigator is also disabled, so the user cannot move to another row while edited
            ' values are on screen.
            Me.ctxtFranchiseeCode.Enabled = False
            Me.DNFillDisplay.Enabled = False
            Me.ctxtFranchiseeName.Focus()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Franchisee Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
        End If

    End Sub

#End Region

#Region " Event - frmidbifranchiseemast_frmExit"

    ''' <summary>
    ''' Closes the form after confirmation and hands control back to the main menu.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmExit()

        '+++ Exit Form

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before Close so ctxtFranchiseeCode_Leave skips its insert checks when focus
            ' leaves the code field as the form shuts.
            IsExiting = True
            ' Turns the listed frmMenu entries back on so they can be used again once this form
            ' closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoFranchisee.Enabled = True
            End With
            ' The helper objects and table are released before Close. No code that runs after this
            ' point may use them.
            moLdcommFunc = Nothing '+++ Remove Main Object 
            moLDToolBar = Nothing '+++ Remove Toolbar Object    
            moDataTable = Nothing '+++ Remove Data Table 
            Me.Close() '+++ Close Form
        End If
    End Sub

#End Region

#Region " Event - frmidbifranchiseemast_frmRefresh"

    ''' <summary>
    ''' Throws away any unsaved entry after confirmation and returns to browse mode on the first
    ''' stored record.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmRefresh()

        '+++ Reload Record Against Form 

        Dim larrColInfo As Object

        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then '+++ Confirm Refresh 
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Every toolbar item is enabled except Save, because nothing is being edited after the
            ' clear.
            For Each larrColInfo In Me.brMainMenu.Items
                If larrColInfo.name = "Save" Then
                    larrColInfo.enabled = False
                Else
                    larrColInfo.enabled = True
                End If
            Next
            ' Reloads the table first, so the row count and first row reflect the current stored
            ' data.
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then '+++ Enable Navigator 
                Me.DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
            End If
        End If
    End Sub

#End Region

#Region " Event - frmidbifranchiseemast_frmSave"

    ''' <summary>
    ''' Asks Yes/No/Cancel. Yes validates and sends the record, No returns to editing, and Cancel
    ''' drops the entry the same way refresh does.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmSave()

        '+++ Saving Records jn Master Table 

        Dim lcSaveResp As String '+++ Check User Response Save OR Not  
        Dim laFNames() As String '+++ Strore Return String Fields Name Into array 
        Dim lcRetStr As String '+++ Return String for Procedure
        Dim larrColInfo As Object
        Dim larrInputParam As System.Collections.ArrayList '+++ Parameter Pass to Procedure 

        ' CStr turns the DialogResult into its number. The comparisons below work because
        ' DialogResult and MsgBoxResult use the same values for Yes (6), No (7) and Cancel (2).
        lcSaveResp = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)) '+++ Confirm For Saving 
        If lcSaveResp = vbYes Then '+++ Value Assign After Getting User Confirmation 
            If Code_NoJunk(Me.ctxtFranchiseeCode.Text) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtFranchiseeCode.Focus()
                Exit Sub
            End If
            ' Comparing with Nothing acts as a test for an empty string, so Substring(0, 1) below
            ' only runs on a name with at least one character. For example, " 7Star" trims to
            ' "7Star" and is rejected.
            If Me.ctxtFranchiseeName.Text.Trim() <> Nothing Then
                If IsNumeric(Me.ctxtFranchiseeName.Text.Trim().Substring(0, 1)) = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtFranchiseeName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(Me.ctxtFranchiseeName.Text) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtFranchiseeName.Focus()
                Exit Sub
            End If


            ' The e-mail field is optional. Only a non-blank entry is passed to LD_EmailCheck.
            If Me.ctxtEmailID.Text.Trim() <> "" And moLdcommFunc.LD_EmailCheck(Me.ctxtEmailID.Text, False) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Enter Correct Email-Id Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Me.ctxtEmailID.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True ' Display Wait Form 
            larrInputParam = New System.Collections.ArrayList '+++ Parameter Pass to Procedure 
            With larrInputParam '+++ Add Parameter To Collection Array List
                .Add("oresult¥O¥C¥") '+++ Output Variable Should Pass as O type 
                ' mCucat still holds the mode set by the action that started the edit, so one
                ' procedure call serves both inserts and updates.
                .Add("iuact¥I¥C¥" + mCucat) '+++ Input Parameter
                .Add("icfranchiseecode¥I¥C¥" + Me.ctxtFranchiseeCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icfranchiseename¥I¥C¥" + Me.ctxtFranchiseeName.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icbranchcode¥I¥C¥" + Me.leBranchCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icregioncode¥I¥C¥" + Me.leRegionCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icaddress1¥I¥C¥" + Me.ctxtAddress1.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icaddress2¥I¥C¥" + Me.ctxtAddress2.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icaddress3¥I¥C¥" + Me.ctxtAddress3.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("iccity¥I¥C¥" + Me.leCityMast.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icstate¥I¥C¥" + Me.leStateMast.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icpin¥I¥C¥" + Me.ctxtPinCode.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("iccountry¥I¥C¥" + Me.ctxtCountry.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icphonenumber¥I¥C¥" + Me.ctxtPhonenumber.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icfaxnumber¥I¥C¥" + Me.ctxtFaxnumber.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icmobilenumber¥I¥C¥" + Me.ctxtMobileNumber.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("icsendsms¥I¥C¥" & IIf(Me.chkSendSMS.Checked = True, "Y", "N")) '+++ Pass Values to Procedure 
                .Add("icemailaddress¥I¥C¥" + Me.ctxtEmailID.Text.Trim()) '+++ Pass Values to Procedure 
                .Add("iccontactperson¥I¥C¥" + Me.ctxtContactPerson.Text.Trim()) '+++ Pass Values to Procedure 

            End With
            WaitForm.Instance("Loading...", Nothing) = False ' Remove Wait Form
            lcRetStr = CStr(LD_ExecProcedure("ZENSATRO.SP_IDBIFRANCHISEEMAST", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1))
            laFNames = Split(lcRetStr, "~")
            ' On failure the method returns with the fields still unlocked and the mode unchanged,
            ' so the user can correct the entry and save again.
            If Not (lcRetStr.Substring(0, 2) = "99") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(laFNames(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the whole reply after the two-character code is shown, including any "~"
            ' segments.
            DevExpress.XtraEditors.XtraMessageBox.Show(lcRetStr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Call FillDNFillDisplay()
            ' Redisplays the record by the code just saved instead of jumping to the first row.
            DisplayRecords(CStr(Me.ctxtFranchiseeCode.Text))
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            Me.DNFillDisplay.Enabled = True
        ElseIf lcSaveResp = vbNo Then '+++ Value Assign After Getting User Confirmation 
            moLdcommFunc.LD_EnableChange(Me, True)
            ' mCucat keeps the pending mode. The code field stays editable only when the record being
            ' entered is new.
            Me.ctxtFranchiseeCode.Enabled = CType(IIf(mCucat = "I", True, False), Boolean)
        ElseIf lcSaveResp = vbCancel Then '+++ Value Assign After Getting User Confirmation 
            ' Cancel runs the same reset as refresh without asking again. The navigator is enabled
            ' even when the reloaded table is empty.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each larrColInfo In Me.brMainMenu.Items
                If larrColInfo.name = "Save" Then
                    larrColInfo.enabled = False
                Else
                    larrColInfo.enabled = True
                End If
            Next
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then '+++ Enable Navigator 
                DisplayRecords(CStr(moDataTable.Rows(0).Item(0).ToString()))
            End If
            Me.DNFillDisplay.Enabled = True
        End If

    End Sub

#End Region

#Region " Event - frmidbifranchiseemast_frmFind"

    ''' <summary>
    ''' Opens the shared search dialog over franchisees joined to their region and source branch,
    ''' then shows the chosen record.
    ''' </summary>
    Private Sub frmidbifranchiseemast_frmFind()

        '+++ Displaying Selected Records Into Form Current Fields Forms

        Dim larrResult() As String '+++ Get Result From Find 
        Dim lFindFrm As frmCommonSearch
        Dim lcSearchStr As String '+++ Fire Condition On Store Procedure 

        lFindFrm = New frmCommonSearch
        lFindFrm.pcSearchFormCap = "Find : Franchisee Master Details "
        lcSearchStr = "" '+++ Create Seraching Condition
        ' The query returns code then name, matching the two widths in pcColWidth. The inner joins
        ' leave out any franchisee whose region or branch code has no matching row.
        lcSearchStr = lcSearchStr + " Select tblidbifranchisee.cFranchiseecode as ""Franchisee Code"", tblidbifranchisee.cFranchiseename as ""Franchisee Name"" "
        lcSearchStr = lcSearchStr + " From tblidbifranchisee  tblidbifranchisee, "
        lcSearchStr = lcSearchStr + " tblIdbiregion tblIdbiregion,tblidbisourcebr tblidbisourcebr "
        lcSearchStr = lcSearchStr + " Where tblidbifranchisee.cRegioncode = tblIdbiregion.cRegioncode "
        lcSearchStr = lcSearchStr + " and tblidbifranchisee.cbranchcode=tblidbisourcebr.csbrcode "

        ' Cleared before the search dialog opens.
        pHelpon = "" '+++ Pass Values Into Common Searching 
        With lFindFrm
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSearchStr
            .OrderBy = "Order by tblidbifranchisee.cFranchiseecode"
            ' Search fields are separated by "¥", and each one pairs a caption with its column
            ' through "§".
            .SearchFiledsList = "Franchisee Code§tblidbifranchisee.cFranchiseecode¥Franchisee-Name Name§tblidbifranchisee.cFranchiseename"
            .ShowDialog(Me)
            ' The first "¥" field of the returned string is the franchisee code, which
            ' DisplayRecords loads. The navigator is then moved to the position the dialog
            ' reports, so later Next or Prev moves start from the found row.
            larrResult = Split(lFindFrm.pcSearchRetString, "¥")
            DisplayRecords(CStr(larrResult(0))) '+++ Display Records
            Me.DNFillDisplay.Position = .pnNetPosition
            .Dispose()
        End With
    End Sub

#End Region

#Region " Event - DNFillDisplay_ButtonClick"

    ''' <summary>
    ''' Works out the target row index from the button pressed and shows that row by its
    ''' first-column key.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)


        '+++ Navigator Used for Shifting Between Diffrent Available Records 

        Dim lnPosn As Integer

        Try
            lnPosn = Me.DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosn = 0
                Case "Last"
                    ' On an empty table Last gives -1, which the range check below rejects.
                    lnPosn = moDataTable.Rows.Count - 1
                Case "Next"
                    lnPosn = lnPosn + 1
                Case "Prev"
                    lnPosn = lnPosn - 1
            End Select
            ' Moves past either end are ignored. For example, Prev at position 0 gives -1 and Next
            ' on the last of 5 rows gives 5, so neither one changes the display.
            If lnPosn >= 0 And lnPosn <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(CStr(moDataTable.Rows(lnPosn).Item(0).ToString()))
            End If
        Catch loErr As Exception
            ' Any error is passed to CatchOperations with this form, so a failed move does not
            ' escape the handler.
            CatchOperations(loErr, Me)
        End Try
    End Sub

#End Region

#Region " Event - ctxtFranchiseeCode_KeyDown"

    ''' <summary>
    ''' Opens the compiled help file at a topic chosen by the name of the control that raised the
    ''' key event. Because it tests sender.name, the one handler can serve every listed field.
    ''' </summary>
    Private Sub ctxtFranchiseeCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        '+++ Used To Give Help Inside System 

        Dim lcFieldName As Object '+++ Get Cuurent Control Name

        Try
            If e.KeyCode = Keys.F1 Then '+++ If Press F1
                ' sender is used late-bound, so any control with a name property works. A name not
                ' listed below opens no help.
                lcFieldName = sender.name
                If lcFieldName = "ctxtFranchiseeCode" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2488")
                ElseIf lcFieldName = "ctxtFranchiseeName" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2489")
                ElseIf lcFieldName = "leRegionCode" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2490")
                ElseIf lcFieldName = "leBranchCode" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2491")
                ElseIf lcFieldName = "ctxtAddress1" OrElse lcFieldName = "ctxtAddress2" OrElse lcFieldName = "ctxtAddress3" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2492")
                ElseIf lcFieldName = "leCityMast" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2493")
                ElseIf lcFieldName = "ctxtPinCode" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2494")
                ElseIf lcFieldName = "leStateMast" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2495")
                ElseIf lcFieldName = "ctxtCountry" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2496")
                ElseIf lcFieldName = "ctxtPhonenumber" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2497")
                ElseIf lcFieldName = "ctxtFaxnumber" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2498")
                ElseIf lcFieldName = "ctxtMobileNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2499")
                ElseIf lcFieldName = "ctxtEmailID" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2500")
                ElseIf lcFieldName = "chkSendSMS" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2501")
                ElseIf lcFieldName = "ctxtContactPerson" Then
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2502")
                End If
            End If
        Catch loErr As Exception
            CatchOperations(loErr, Me)
        End Try
    End Sub

#End Region

#Region " Event - ctxtFranchiseeCode_Leave"

    ''' <summary>
    ''' Checks the franchisee code only while a new record is being entered (mode "I") and the form
    ''' is not closing.
    ''' </summary>
    Private Sub ctxtFranchiseeCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)


        '+++ Change Event Of this control when leave. 

        If Not IsExiting Then
            If mCucat = "I" Then
                ' Each failed check returns focus to the code field, so the user cannot move on
                ' with a blank, junk-filled or rejected code.
                If Me.ctxtFranchiseeCode.Text.Trim() = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtFranchiseeCode.Focus()
                    Exit Sub
                ElseIf Code_NoJunk(Me.ctxtFranchiseeCode.Text) = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtFranchiseeCode.Focus()
                    Exit Sub
                ElseIf FranchiseeCodeExist(Me.ctxtFranchiseeCode.Text) = False Then
                    Me.ctxtFranchiseeCode.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

#End Region

End Class
