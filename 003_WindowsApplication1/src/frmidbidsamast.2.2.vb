' Maintains DSA master records on a form: the toolbar actions edit, save, delete, refresh, exit
' and find each run one of these routines, and a data navigator steps through the rows of
' moDataTable. Save and delete pack the form's control values into a list and send it to the
' ZENSATRO.SP_IDBIDSA procedure, with mCucat as the action code. A reply starting with "99" counts
' as success, and the routines then reload the navigator data and show a record. mCucat and
' IsExiting are shared form state read by the save, delete and leave handlers. Option Compare Text
' makes every string comparison here ignore case, including the "99" check, the toolbar item names
' and the help-field Select Case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

''' <summary>
''' Deletes the shown record after the user confirms. It sends the full set of field values with
''' action "D", and on success it reloads the list, clears the form and shows the first remaining
''' row if there is one.
''' </summary>
Private Sub frmidbidsamast_frmDelete()
    If moDataTable.Rows.Count = 0 Then
        XtraMessageBox.Show("No DSA Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
        Exit Sub
    End If
    If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
        mCucat = "D"
        WaitForm.Instance("Deleting...", Me) = True
        Dim loItem As ArrayList
        loItem = New ArrayList
        ' Each entry joins a parameter name, two marker letters and the trimmed control value with
        ' ¥; the leading oresult entry has no value.
        With loItem
            .Add("oresult¥O¥C¥")
            .Add("iuact¥I¥C¥" & mCucat)
            .Add("icdsacode¥I¥C¥" & ctxtDSACode.Text.Trim)
            .Add("icdsaname¥I¥C¥" & ctxtDSAName.Text.Trim)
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
            .Add("iicemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
            .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)

        End With
        WaitForm.Instance("Loading...") = False
        Dim lcGetValue As String
        lcGetValue = CType(LD_ExecProcedure("ZENSATRO.SP_IDBIDSA", loItem, gcUserId, gcUserPass, gcDataString(0), 1), String)

        Dim lnpoint As Long
        Dim lcarrValues() As String = Split(lcGetValue, "~")

        ' lnpoint is True (stored as -1) when the reply does not begin with "99". For example, the
        ' reply "01Code in use~x" shows "Code in use": the text before the first "~", from its
        ' third character on.
        lnpoint = (lcGetValue.Substring(0, 2) <> "99")
        If lnpoint Then
            XtraMessageBox.Show(lcarrValues(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        FillDNFillDisplay()
        If mCucat = "D" Then
            XtraMessageBox.Show("DSA Master Details Deleted Successfully", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
        End If
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)

        ' The form can be left empty after the last row is deleted; this check avoids reading row
        ' 0 in that case.
        If moDataTable.Rows.Count > 0 Then
            DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            DNFillDisplay.Enabled = True
        End If
    End If
End Sub
''' <summary>
''' Puts the form into update mode ("U") for the record on show. The key field and the navigator are
''' locked, so the code sent on save stays the one that was loaded.
''' </summary>
Private Sub frmidbidsamast_frmEdit()
    If moDataTable.Rows.Count <= 0 Then
        XtraMessageBox.Show("No DSA Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
        Exit Sub
    End If
    mCucat = "U"
    moLdcommFunc.LD_EnableChange(Me, True)
    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
    Dim loitems As Object
    ' Refresh and Exit are turned off, so the user leaves edit mode only through Save.
    For Each loitems In brMainMenu.Items
        If loitems.name = "Refresh" Or loitems.name = "Exit" Then
            loitems.enabled = False
        End If
    Next
    ctxtRegionName.Enabled = False
    ctxtBranchName.Enabled = False
    ctxtDSACode.Enabled = False
    DNFillDisplay.Enabled = False
    ctxtDSACode.Focus()
End Sub
''' <summary>
''' IsExiting is set before Close so that ntxtOccupationCode_Leave skips its code checks when focus
''' leaves the code box during closing. The menu entries on frmMenu are turned back on as the form
''' goes.
''' </summary>
Private Sub frmidbidsamast_frmExit()
    If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
        IsExiting = True
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuNorbenoDSA.Enabled = True
        End With

        moLdcommFunc = Nothing
        moLDToolBar = Nothing
        moDataTable = Nothing
        Me.Close()
    End If
End Sub
''' <summary>
''' Discards unsaved input after confirmation. Save is disabled and every other toolbar item is
''' enabled, and the form then shows the first row of the reloaded list.
''' </summary>
Private Sub frmidbidsamast_frmRefresh()
    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

        mCucat = "R"
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        Dim loitems As Object
        For Each loitems In brMainMenu.Items
            If loitems.name = "Save" Then
                loitems.enabled = False
            Else
                loitems.enabled = True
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
''' Asks whether to save. Yes validates the input and sends the record with the current mCucat
''' action, No returns to editing, and Cancel drops the changes.
''' </summary>
Private Sub frmidbidsamast_frmSave()
    Dim lcvalue As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
    ' lcvalue holds the dialog result as text, and the Case values match because DialogResult and
    ' the vb constants share numbers (Yes 6, No 7, Cancel 2).
    Select Case lcvalue
        Case vbYes
            ' Code_NoJunk returns True when the text holds characters it rejects, so True stops
            ' the save.
            If generalmodule.Code_NoJunk(ctxtDSACode.Text) Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSACode.Focus()
                Exit Sub
            End If
            ' Comparing with Nothing treats a blank name as empty, so only a non-blank name has
            ' its first character tested; "7Star" is rejected, while "Star7" passes.
            If ctxtDSAName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtDSAName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSAName.Focus()
                    Exit Sub
                End If
            End If
            If generalmodule.Code_NoJunk(ctxtDSAName.Text) Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSAName.Focus()
                Exit Sub
            End If
            ' An email address is optional; it is validated only when something was typed.
            If ctxtEmailID.Text.Trim <> "" And Not moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False) Then
                XtraMessageBox.Show("Enter Correct Email-Id Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            Dim loItem As ArrayList
            loItem = New ArrayList
            With loItem
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icdsacode¥I¥C¥" & ctxtDSACode.Text.Trim)
                .Add("icdsaname¥I¥C¥" & ctxtDSAName.Text.Trim)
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
                .Add("iicemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)

            End With
            WaitForm.Instance("Loading...") = False
            Dim lcGetValue As String
            lcGetValue = CType(LD_ExecProcedure("ZENSATRO.SP_IDBIDSA", loItem, gcUserId, gcUserPass, gcDataString(0), 1), String)

            Dim lnpoint As Long
            Dim lcarrValues() As String = Split(lcGetValue, "~")

            lnpoint = (lcGetValue.Substring(0, 2) <> "99")
            If lnpoint Then
                XtraMessageBox.Show(lcarrValues(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the whole reply is shown from its third character, without splitting on
            ' "~". The form then reloads the list and shows the saved code.
            XtraMessageBox.Show(lcGetValue.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            DisplayRecords(ctxtDSACode.Text)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True


        Case vbNo
            moLdcommFunc.LD_EnableChange(Me, True)
            ' mCucat is kept as it was, so the code box reopens only when a new record was being
            ' added and the next save sends the same action.
            ctxtDSACode.Enabled = IIf(mCucat = "I", True, False)
        Case vbCancel
            ' "X" marks the pending add or update as abandoned before the form is cleared and the
            ' first row is shown again.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            Dim loitems As Object
            For Each loitems In brMainMenu.Items
                If loitems.name = "Save" Then
                    loitems.enabled = False
                Else
                    loitems.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
            ' The navigator is enabled here even when the reloaded table has no rows.
            DNFillDisplay.Enabled = True
    End Select
End Sub
''' <summary>
''' Opens the shared search dialog over tblidbiDSA code and name columns. It then shows the record
''' whose code comes first in the returned string and moves the navigator to the position the dialog
''' reports.
''' </summary>
Private Sub frmidbidsamast_frmFind()
    Dim lc_searchstring As String
    Dim lcSearchSQl As String
    Dim loSearch As New frmCommonSearch
    With loSearch
        .pcSearchFormCap = "Find : NORBENO-DSA Master Details "
    End With
    lcSearchSQl = ""
    lcSearchSQl = lcSearchSQl & " Select tblidbiDSA.cDsacode as ""DSA Code"",tblidbiDSA.cDsaname as ""DSA Name"" "
    lcSearchSQl = lcSearchSQl & " From tblidbiDSA tblidbiDSA "
    pHelpon = ""
    With loSearch
        .pcColWidth = "100,200"
        .Height = 348
        .SearchSQL = lcSearchSQl
        .OrderBy = "Order by tblidbiDSA.cDsacode "
        ' Each searchable field is given as caption§column, and the fields are separated by ¥.
        .SearchFiledsList = "NORBENO-DSA Code§tblidbiDSA.cDsacode¥NORBENO-DSA Name§tblidbiDSA.cDsaname"
        .ShowDialog(Me)
        lc_searchstring = .pcSearchRetString
        Dim lcarrValues() As String = Split(lc_searchstring, "¥")
        DisplayRecords(lcarrValues(0))
        DNFillDisplay.Position = .pnNetPosition
    End With
End Sub
''' <summary>
''' Works out the target row from the button type, and shows it only when it falls inside the table.
''' With 5 rows, Next on row 4 gives 5, which is out of range, so nothing changes. Other button
''' types keep the current position and show that row again.
''' </summary>
Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
    Try
        Dim lnpos As Integer = DNFillDisplay.Position
        Select Case e.Button.ButtonType.ToString
            Case "First"
                lnpos = 0
            Case "Last"
                lnpos = moDataTable.Rows.Count - 1
            Case "Next"
                lnpos = lnpos + 1
            Case "Prev"
                lnpos = lnpos - 1
        End Select
        If lnpos >= 0 And lnpos <= moDataTable.Rows.Count - 1 Then
            DisplayRecords(moDataTable.Rows(lnpos).Item(0).ToString)
        End If
    Catch ex As Exception
        generalmodule.CatchOperations(ex, Me)
    End Try
End Sub
Private Sub ctxtDSACode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Try
        ' One handler serves many controls: F1 opens the help topic chosen by the sender's name,
        ' and names not listed do nothing.
        If e.KeyCode = Keys.F1 Then
            Dim lcfieldName As Object
            lcfieldName = sender.name
            Select Case lcfieldName
                Case "ctxtDSACode"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2389")
                Case "ctxtDSAName"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2390")
                Case "leRegionCode"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2391")
                Case "leBranchCode"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2392")
                ' The three address lines share one help topic.
                Case "ctxtAddress1", "ctxtAddress2", "ctxtAddress3"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2393")
                Case "leCityMast"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2394")
                Case "ctxtPinCode"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2395")
                Case "leStateMast"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2396")
                Case "ctxtCountry"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2397")
                Case "ctxtPhonenumber"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2398")
                Case "ctxtFaxnumber"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2399")
                Case "ctxtMobileNumber"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2400")
                Case "chkSendSMS"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2401")
                Case "ctxtEmailID"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2402")
                Case "ctxtContactPerson"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2403")
            End Select
        End If
    Catch ex As Exception
        generalmodule.CatchOperations(ex, Me)
    End Try
End Sub
''' <summary>
''' Validates the code only while adding ("I") and not closing. A blank code, a code with rejected
''' characters, or a code for which DSACodeExist returns False sends focus back to the code box.
''' </summary>
Private Sub ntxtOccupationCode_Leave(ByVal sender As Object, ByVal e As EventArgs)
    If IsExiting = False Then
        If mCucat = "I" Then
            If ctxtDSACode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("DSA Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSACode.Focus()
            ElseIf generalmodule.Code_NoJunk(ctxtDSACode.Text) Then
                XtraMessageBox.Show("DSA Code Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSACode.Focus()
            Else
                If Not DSACodeExist(ctxtDSACode.Text) Then
                    ctxtDSACode.Focus()
                    Exit Sub
                End If
            End If
        End If
    End If

End Sub

End Class
