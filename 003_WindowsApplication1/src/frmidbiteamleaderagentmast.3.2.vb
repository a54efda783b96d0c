' Maintains team leader agent master records on a DevExpress form. The Refresh, Save and Find
' events clear, validate-and-store, and look up records. The navigator and the field Leave and F1
' handlers step through records, check input and show help. All of them share the mode flag mCucat
' and the record list moDataTable. FillDNFillDisplay reloads moDataTable, and DisplayRecords shows
' one record by the code held in its first column, so the list must be reloaded before rows are
' read. Option Compare Text makes every string comparison here case-insensitive, including the
' menu-name test and the Select Case on control names.
Option Compare Text
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only acts if the user confirms. It sets the mode to "R", clears and locks every control, and
    ''' enables every toolbar item except Save. It then reloads the list and shows its first record.
    ''' </summary>
    Private Sub frmidbiteamleaderagentmast_frmRefresh() Handles Me.frmRefresh
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loToolstripMenuItem As Object In brMainMenu.Items
                If loToolstripMenuItem.name = "Save" Then
                    loToolstripMenuItem.enabled = False
                Else
                    loToolstripMenuItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            ' Rows(0) is read only when the reload returned rows, so an empty master table leaves
            ' the form blank and the navigator unchanged.
            If moDataTable.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog result is kept as its numeric text, and each branch compares it as a number: 6 is
    ''' Yes (validate and store), 7 is No (go back to editing) and 2 is Cancel (drop the edit and
    ''' reload). Each failed check shows a message, puts focus on the bad field and returns before
    ''' anything is sent.
    ''' </summary>
    Private Sub frmidbiteamleaderagentmast_frmSave() Handles Me.frmSave
        Dim lcSQLString As String
        Dim lcReturn As String
        Dim laReturn() As String
        Dim lcResult As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcResult = 6 Then
            ' A True result from Code_NoJunk is treated as a rejection, both here and for the name
            ' below.
            If generalmodule.Code_NoJunk(ctxtTeamleaderagentcode.Text) Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentcode.Focus()
                Exit Sub
            End If
            ' In Visual Basic, comparing a string to Nothing treats Nothing as an empty string.
            ' This test therefore means the trimmed name is not empty, which makes Substring(0, 1)
            ' on the next line valid.
            If ctxtTeamleaderagentname.Text.Trim <> Nothing Then
                If IsNumeric(ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                    Exit Sub
                End If
            End If
            If generalmodule.Code_NoJunk(ctxtTeamleaderagentname.Text) Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentname.Focus()
                Exit Sub
            End If
            ' A blank email or PAN is allowed. Only non-blank values must pass LD_EmailCheck or
            ' LD_PANCheck.
            If ctxtEmailID.Text.Trim <> "" And moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            If ctxtPanNumber.Text.Trim <> "" And moLdcommFunc.LD_PANCheck(ctxtPanNumber.Text) = False Then
                XtraMessageBox.Show("Enter Correct PAN Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtPanNumber.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            ' Each entry packs one procedure argument as fields joined by ¥, with the argument
            ' name first and the value last. The first entry has no value, and the remaining
            ' entries carry the current mode and the trimmed field values in a fixed order.
            Dim laValues As New ArrayList
            With laValues
                .Add("oresult¥O¥C¥")
                ' The mode sent here is the one the form is in when Save runs, so the same
                ' procedure call serves both insert ("I") and update ("U").
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icteamleaderagentcode¥I¥C¥" & ctxtTeamleaderagentcode.Text.Trim)
                .Add("icteamleaderagentname¥I¥C¥" & ctxtTeamleaderagentname.Text.Trim)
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
                ' The two check boxes are stored as "Y" or "N" rather than as Boolean values.
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim)
                .Add("icagentcatg¥I¥C¥" & leAgentCode.Text.Trim)
                .Add("icpan¥I¥C¥" & ctxtPanNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" & ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" & ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" & ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" & ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked, "Y", "N"))
            End With
            WaitForm.Instance("Loading...") = False
            ' The reply string starts with a two-character status. "99" means success, and any
            ' other status shows the message that follows it.
            lcReturn = LD_ExecProcedure("ZENSATRO.SP_IDBITEAMLEADERAGENTMAST", laValues, generalmodule.gcUserId, generalmodule.gcUserPass, gcDataString(0), 1)
            ' Splitting on "~" lets the failure branch show only the text before the first "~".
            ' For example, a reply of "01Code exists~x" shows "Code exists". The success branch
            ' shows everything after the status.
            laReturn = Split(lcReturn, "~")
            If lcReturn.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(laReturn(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' After a successful store the list is reloaded so the new or changed code is in
                ' moDataTable before DisplayRecords looks it up. The form then goes back to
                ' read-only browsing.
                FillDNFillDisplay()
                DisplayRecords(ctxtTeamleaderagentcode.Text)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                Me.DNFillDisplay.Enabled = True
            End If
        ElseIf lcResult = 7 Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' mCucat keeps the pending mode. In edit mode the code box stays locked so the record
            ' key cannot change. This is why the code's Leave validation only runs in insert mode.
            ctxtTeamleaderagentcode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcResult = 2 Then
            ' Cancel leaves edit mode with the same toolbar reset as Refresh, reloads the list and
            ' shows its first record.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loToolstripMenuItem As Object In brMainMenu.Items
                If loToolstripMenuItem.name = "Save" Then
                    loToolstripMenuItem.enabled = False
                Else
                    loToolstripMenuItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.HasErrors = True Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
            DisplayRecords(moDataTable.Rows(0)(0).ToString)
            Me.DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog over the agent table. After the dialog closes, it shows the
    ''' chosen record and moves the navigator to the position the dialog reports.
    ''' </summary>
    Private Sub frmidbiteamleaderagentmast_frmFind() Handles Me.frmFind
        Dim poCommonSearch As New frmCommonSearch
        Dim lcSearhString As String
        Dim laSearchOrder() As String
        poCommonSearch.pcSearchFormCap = "Find : TeamLeader Agent Master Details "
        lcSearhString = ""
        lcSearhString = " "
        ' The quoted aliases become the dialog's column captions. pcColWidth "100,200" gives one
        ' width per selected column, so adding a column means adding a width.
        lcSearhString = lcSearhString + " Select tblidbiteamleaderagent.cTeamleaderagentcode As ""TeamLeader Agent Code"", tblidbiteamleaderagent.cTeamleaderagentname as ""TeamLeader Agent Name"" "
        lcSearhString = lcSearhString + " From tblidbiteamleaderagent tblidbiteamleaderagent "
        pHelpon = ""
        With poCommonSearch
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSearhString
            .OrderBy = "Order by tblidbiteamleaderagent.cTeamleaderagentcode"
            ' Each searchable field is written as caption§column, and fields are separated by ¥.
            .SearchFiledsList = "TeamLeader Agent Code§tblidbiteamleaderagent.cTeamleaderagentcode¥TeamLeader Agent Name§tblidbiteamleaderagent.cTeamleaderagentname"
            .ShowDialog(Me)
            ' The dialog returns the selected row's values joined by ¥. Element 0 is the agent
            ' code, because the code is the first column selected.
            laSearchOrder = Split(poCommonSearch.pcSearchRetString, "¥")
            DisplayRecords(laSearchOrder(0))
            DNFillDisplay.Position = .pnNetPosition
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Works out the target row index from the navigator button type. First goes to 0, Last to
    ''' count minus 1, and Next and Prev add or subtract 1 from the current position. Any other
    ''' button leaves the index unchanged.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnPos As Integer
            Dim lcButtonName As String
            lnPos = DNFillDisplay.Position
            lcButtonName = e.Button.ButtonType.ToString
            If lcButtonName = "First" Then
                lnPos = 0
            ElseIf lcButtonName = "Last" Then
                lnPos = CInt(moDataTable.Rows.Count() - 1)
            ElseIf lcButtonName = "Next" Then
                lnPos = lnPos + 1
            ElseIf lcButtonName = "Prev" Then
                lnPos = lnPos - 1
            End If
            ' Out-of-range targets are ignored. With 5 rows at position 4, Next gives 5, which
            ' fails the test, so the current record stays on screen. Prev at 0 gives -1 and is
            ' also ignored.
            If lnPos >= 0 And lnPos <= moDataTable.Rows.Count() - 1 Then
                DisplayRecords(moDataTable.Rows(lnPos)(0).ToString)
            End If
            Exit Sub
        Catch ex As Exception
            Dim lcErrline As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lcErrline = Val(ex.StackTrace.Substring(CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) + 6))
                End If
            End If
            ' GetCurrentMethod is called inside the handler itself, so the message names this
            ' event handler.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf &
                                                                "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf &
                                                                "Line No : " & lcErrline, "PELTALIA Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Checks the name as soon as focus leaves it, but only in insert or update mode and not while
    ''' IsExiting is set. A blank name, a leading digit or a Code_NoJunk rejection puts focus back
    ''' on the box. The blank test comes first so that Substring(0, 1) always has a character to
    ''' read.
    ''' </summary>
    Private Sub ctxtTeamleaderagentname_Leave(sender As Object, e As EventArgs) Handles ctxtTeamleaderagentname.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If ctxtTeamleaderagentname.Text.Trim = "" Then
                XtraMessageBox.Show("TeamLeader Agent Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentname.Focus()
            Else
                If IsNumeric(ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("TeamLeader Agent  Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                    Exit Sub
                End If
                If generalmodule.Code_NoJunk(ctxtTeamleaderagentname.Text) Then
                    XtraMessageBox.Show("TeamLeader Agent Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                    Exit Sub
                Else
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One shared F1 handler for all the listed editors. It picks a help topic in the .chm file in
    ''' the application's startup folder by the sender's control name. The three address lines share
    ''' one topic, and a name with no Case does nothing.
    ''' </summary>
    Private Sub ctxtTeamleaderagentcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtPinCode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, leBranchCode.KeyDown, leCityCode.KeyDown, ctxtTeamleaderagentcode.KeyDown, leAgentCode.KeyDown, ctxtPanNumber.KeyDown, leRegionCode.KeyDown, ctxtBranchName.KeyDown, ctxtAccountNumber.KeyDown, ctxtBankName.KeyDown, ctxtMICRCode.KeyDown, chkEmployee.KeyDown, chkSendSMS.KeyDown, ctxtEmailID.KeyDown, ctxtMobileNumber.KeyDown, ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown, leCityMast.KeyDown, leStateMast.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtTeamleaderagentcode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2526")
                    Case "leRegionCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2527")
                    Case "leCityCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2528")
                    Case "leBranchCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2529")
                    Case "leAgentCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2530")
                    ' This matches the ctxtPanNumber control even though the letter case differs,
                    ' because Option Compare Text makes Select Case comparisons case-insensitive.
                    Case "ctxtPANNumber"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2531")
                    Case "ctxtAddress1", "ctxtAddress2", "ctxtAddress3"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2532")
                    Case "leCityMast"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2533")
                    Case "ctxtPinCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2534")
                    Case "leStateMast"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2535")
                    Case "ctxtCountry"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2536")
                    Case "ctxtPhonenumber"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2537")
                    Case "ctxtFaxnumber"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2538")
                    Case "ctxtMobileNumber"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2539")
                    Case "chkSendSMS"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2540")
                    Case "ctxtEmailID"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2541")
                    Case "ctxtContactPerson"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2542")
                    Case "ctxtBankName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2543")
                    Case "ctxtAccountNumber"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2544")
                    Case "ctxtBranchName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2545")
                    Case "ctxtMICRCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2546")
                    Case "chkEmployee"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2547")
                End Select
            End If
            Exit Sub
        Catch ex As Exception
            Dim lcErrline As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lcErrline = Val(ex.StackTrace.Substring(CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) + 6))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf &
                                                               "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf &
                                                               "Line No : " & lcErrline, "ZENSATRO Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Validates the code only in insert mode, since in edit mode the box is locked. A blank code,
    ''' a Code_NoJunk rejection or a False result from TeamLeaderAgentCodeExist puts focus back on
    ''' the box, so the user cannot leave it until the code passes all three checks.
    ''' </summary>
    Private Sub ctxtTeamleaderagentcode_Leave(sender As Object, e As EventArgs) Handles ctxtTeamleaderagentcode.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Then
            If ctxtTeamleaderagentcode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentcode.Focus()
            Else
                If generalmodule.Code_NoJunk(ctxtTeamleaderagentcode.Text) Then
                    XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentcode.Focus()
                Else
                    If TeamLeaderAgentCodeExist(ctxtTeamleaderagentcode.Text) = False Then
                        ctxtTeamleaderagentcode.Focus()
                    End If
                End If
            End If
        End If
    End Sub
End Class
