' Runs the toolbar actions of a DST master maintenance form (delete, edit, exit, refresh, save,
' find), plus record navigation, F1 help and checking of the code box. The handlers share the mode
' flag mCucat and the record list moDataTable, which drives the DNFillDisplay navigator. Save and
' delete build the same parameter list for ZENSATRO.SP_IDBIDST through LD_ExecProcedure, differing
' only in the action code, and treat a reply starting with "99" as success. After a write,
' FillDNFillDisplay reloads the list and DisplayRecords shows a record. Option Compare Text makes
' the string comparisons and Select Case matches on control and button names case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Deletes the shown record by sending action "D" with every field value to the stored
    ''' procedure. An empty moDataTable means nothing can be shown, so it only warns. The user must
    ''' confirm before anything is sent.
    ''' </summary>
    Private Sub frmidbidstmast_frmDelete() Handles Me.frmDelete

        Dim lcErrStr As String
        Dim lcSplitStr() As String
        Dim loInsData As ArrayList
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No DST Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' mCucat travels to the procedure as the iuact parameter, so it must be set before
                ' the list is built.
                mCucat = "D"
                WaitForm.Instance("Deleting...", Me) = True
                loInsData = New ArrayList
                With loInsData
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥" & mCucat)
                    .Add("icdstcode¥I¥C¥" & ctxtDSTCode.Text.Trim)
                    .Add("icdstname¥I¥C¥" & ctxtDSTName.Text.Trim)
                    .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim)
                    .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim)
                    .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim)
                    .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim)
                    .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim)
                    .Add("iccity¥I¥C¥" & leCityMast.Text.Trim)
                    .Add("icstate¥I¥C¥" & leStateMast.Text.Trim)
                    .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim)
                    .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim)
                    .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim)
                    .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim)
                    .Add("icmobilenumber¥I¥C¥" & ctxtMobileNumber.Text.Trim)
                    ' The check box is sent as "Y" or "N" rather than as a Boolean.
                    .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked, "Y", "N"))
                    .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                    .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)
                    .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim)
                End With
                WaitForm.Instance("Loading...", Nothing) = False
                ' The returned string holds a two-character status prefix, then message text, with
                ' further parts split by "~".
                lcErrStr = LD_ExecProcedure("ZENSATRO.SP_IDBIDST", loInsData, gcUserId, gcUserPass, gcDataString(0), 1)
                lcSplitStr = Split(lcErrStr, "~")
                ' Any prefix other than "99" is a failure. For a reply "01Code in use~x",
                ' lcSplitStr(0) is "01Code in use" and the user sees "Code in use". The form is
                ' then left as it was.
                If Strings.Left(lcErrStr, 2) <> "99" Then
                    XtraMessageBox.Show(lcSplitStr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' Reloads the list so the deleted row is gone before the first remaining row is
                ' shown below.
                FillDNFillDisplay()
                If mCucat = "D" Then
                    XtraMessageBox.Show("DST Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                ' Resets the toolbar to its after-save state, then empties and locks the controls.
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                ' If the last record was deleted, the form stays blank and the navigator keeps its
                ' previous enabled state.
                If moDataTable.Rows.Count > 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    DNFillDisplay.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches to update mode ("U") only when a record is loaded, and unlocks the controls for
    ''' editing.
    ''' </summary>
    Private Sub frmidbidstmast_frmEdit() Handles Me.frmEdit
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            ' With Refresh and Exit disabled, the edit can only be left through Save.
            For Each loItem In brMainMenu.Items
                If loItem.name = "Refresh" Or loItem.name = "Exit" Then
                    loItem.enabled = False
                End If
            Next
            ' The DST code is sent as the key to the procedure, so it stays locked during an
            ' update. The name boxes next to the lookups are also locked.
            ctxtRegionName.Enabled = False
            ctxtCityDescription.Enabled = False
            ctxtBranchName.Enabled = False
            ctxtDSTCode.Enabled = False
            ' The navigator is disabled so the shown record cannot change in the middle of an
            ' edit.
            DNFillDisplay.Enabled = False
            ctxtDSTName.Focus()
        Else
            XtraMessageBox.Show("No DST Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Closes the form after confirmation and re-enables the menu entries on frmMenu.
    ''' </summary>
    Private Sub frmidbidstmast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' IsExiting is set before Close so that ctxtDSTCode_Leave skips its checks while focus
            ' leaves during closing.
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoDST.Enabled = True
            End With
            ' The helper objects and the table are cleared, so no handler that uses them may run
            ' after this point.
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Discards what is on screen, locks the controls and enables every toolbar item except Save.
    ''' It then reloads the list and shows the first record, if there is one.
    ''' </summary>
    Private Sub frmidbidstmast_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem In brMainMenu.Items
                If loItem.name = "Save" Then
                    loItem.enabled = False
                Else
                    loItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' MessageBox results are DialogResult values: Yes is 6, No is 7 and Cancel is 2. They are held
    ''' here in a String and compared numerically by VB conversion.
    ''' </summary>
    Private Sub frmidbidstmast_frmSave() Handles Me.frmSave
        Dim lcAnswer As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcAnswer = 6 Then
            ' A True result from Code_NoJunk is treated as the presence of junk characters, which
            ' blocks the save.
            If Code_NoJunk(ctxtDSTCode.Text) Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTCode.Focus()
                Exit Sub
            End If
            ' A String compared with Nothing equals "", so this guard keeps Substring(0, 1) from
            ' running on an empty name. For example, "1ABC" is rejected by the next check.
            If ctxtDSTName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtDSTName.Text.Trim().Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSTName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtDSTName.Text) Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTName.Focus()
                Exit Sub
            End If
            ' The e-mail address is optional and is validated only when it is not blank.
            If Not ctxtEmailID.Text.Trim = "" And Not moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False) Then
                XtraMessageBox.Show("Enter Correct Email-Id Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            Dim lcErrStr As String
            Dim lcSplitStr() As String
            WaitForm.Instance("Saving...", Me) = True
            Dim loInsData As ArrayList
            loInsData = New ArrayList
            With loInsData
                .Add("oresult¥O¥C¥")
                ' The action sent is the current mode, for example "U" after Edit, so the same
                ' call serves both adding and updating.
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icdstcode¥I¥C¥" & ctxtDSTCode.Text.Trim)
                .Add("icdstname¥I¥C¥" & ctxtDSTName.Text.Trim)
                .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim)
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim)
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim)
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim)
                .Add("iccity¥I¥C¥" & leCityMast.Text.Trim)
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim)
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim)
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim)
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim)
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim)
                .Add("icmobilenumber¥I¥C¥" & ctxtMobileNumber.Text.Trim)
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim)
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            lcErrStr = LD_ExecProcedure("ZENSATRO.SP_IDBIDST", loInsData, gcUserId, gcUserPass, gcDataString(0), 1)
            lcSplitStr = Split(lcErrStr, "~")
            ' Same status handling as delete: on failure the form stays in edit mode so the user
            ' can correct the input.
            If Strings.Left(lcErrStr, 2) <> "99" Then
                XtraMessageBox.Show(lcSplitStr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the server's own message, minus its two-character prefix, is shown.
            XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' Redisplays the record by the code just saved, after the list is reloaded so the new
            ' or changed row is present.
            DisplayRecords(ctxtDSTCode.Text)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            ' The neutral mode "X" stops the insert-only checks in ctxtDSTCode_Leave from firing.
            mCucat = "X"
            DNFillDisplay.Enabled = True
        ElseIf lcAnswer = 7 Then
            ' No returns the user to editing without saving or changing the mode.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The code box is reopened only when the pending action is "I". The mode is kept so
            ' the next save still adds or edits.
            ctxtDSTCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcAnswer = 2 Then
            ' Cancel drops the edit: it clears and locks the controls, resets the toolbar as
            ' Refresh does and shows the first record again.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem In brMainMenu.Items
                If loItem.name = "Save" Then
                    loItem.enabled = False
                Else
                    loItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the shared search dialog on the DST table with two columns, code and name, whose
    ''' widths are given in pcColWidth.
    ''' </summary>
    Private Sub frmidbidstmast_frmFind() Handles Me.frmFind
        Dim lcSearchStr As String
        Dim loCommonSearch As New frmCommonSearch
        loCommonSearch.pcSearchFormCap = "Find : NORBENO-DST Master Details "
        lcSearchStr = ""
        lcSearchStr = ""
        lcSearchStr = lcSearchStr & " Select tblidbiDST.cDstcode as ""DST-Code"",tblidbiDST.cDstname as ""DST-Name"" "
        lcSearchStr = lcSearchStr & " From tblidbiDST tblidbiDST"
        pHelpon = ""
        With loCommonSearch
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSearchStr
            .OrderBy = "Order by tblidbiDST.cDstcode"
            ' Each search field is a label and a column joined by §, and the fields are separated
            ' by ¥.
            .SearchFiledsList = "NORBENO-DST Code§tblidbiDST.cDstcode¥NORBENO-DST Name§tblidbiDST.cDstname"
            .ShowDialog(Me)
            Dim lcRetValue() As String
            ' The first ¥-separated part of the dialog's return string is the code passed to
            ' DisplayRecords. The navigator is then moved to the position the dialog reports.
            lcRetValue = Split(loCommonSearch.pcSearchRetString, "¥", , CompareMethod.Text)
            DisplayRecords(lcRetValue(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
    ''' <summary>
    ''' Works out the target row from the navigator button type and shows that row's code from
    ''' column 0.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnPosition As Integer
            Dim lcButtonText As String
            lnPosition = DNFillDisplay.Position
            lcButtonText = e.Button.ButtonType.ToString()
            If lcButtonText = "First" Then
                lnPosition = 0
            ElseIf lcButtonText = "Last" Then
                lnPosition = moDataTable.Rows.Count - 1
            ElseIf lcButtonText = "Next" Then
                lnPosition = lnPosition + 1
            ElseIf lcButtonText = "Prev" Then
                lnPosition = lnPosition - 1
            End If
            ' Out-of-range targets are ignored, so Prev on row 0 (target -1) or Next on the last
            ' row does nothing. For example, with 5 rows, Last gives index 4.
            If lnPosition >= 0 And lnPosition <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lnPosition).Item(0).ToString)
            End If
        Catch loExce As Exception
            CatchOperations(loExce, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Pressing F1 in any listed control opens its topic in ZENSATRO.chm from the application
    ''' folder. The three address boxes share one topic.
    ''' </summary>
    Private Sub ctxtDSTCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtDSTCode.KeyDown, leBranchCode.KeyDown, leRegionCode.KeyDown, ctxtDSTName.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, leStateMast.KeyDown, leCityMast.KeyDown, ctxtPhonenumber.KeyDown, ctxtPinCode.KeyDown, chkSendSMS.KeyDown, ctxtMobileNumber.KeyDown, ctxtFaxnumber.KeyDown, ctxtEmailID.KeyDown, ctxtCountry.KeyDown, ctxtContactPerson.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' sender is late-bound here, and its name is matched case-insensitively because of
                ' Option Compare Text.
                Select Case sender.name
                    Case "ctxtDSTCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2389")
                    Case "ctxtDSTName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2390")
                    Case "leRegionCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2391")
                    Case "leBranchCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2392")
                    Case "ctxtAddress1", "ctxtAddress2", "ctxtAddress3"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2393")
                    Case "leCityMast"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2394")
                    Case "ctxtPinCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2395")
                    Case "leStateMast"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2396")
                    Case "ctxtCountry"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2397")
                    Case "ctxtPhonenumber"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2398")
                    Case "ctxtFaxnumber"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2399")
                    Case "ctxtMobileNumber"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2400")
                    Case "chkSendSMS"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2401")
                    Case "ctxtEmailID"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2402")
                    Case "ctxtContactPerson"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2403")
                End Select
            End If
        Catch loExce As Exception
            CatchOperations(loExce, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Validates the code only in insert mode and not while the form is closing. Each failure puts
    ''' focus back, so the user cannot leave the box until the code is valid.
    ''' </summary>
    Private Sub ctxtDSTCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtDSTCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then
                If ctxtDSTCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("DST Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSTCode.Focus()
                ElseIf Code_NoJunk(ctxtDSTCode.Text) Then
                    XtraMessageBox.Show("DST Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSTCode.Focus()
                ElseIf Not DSTCodeExist(ctxtDSTCode.Text) Then
                    ctxtDSTCode.Focus()
                End If
            End If
        End If
    End Sub
End Class
