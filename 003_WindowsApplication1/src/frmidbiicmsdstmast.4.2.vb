' Handles the toolbar events (edit, exit, refresh, save, find), the record navigator, F1 help and
' leaving the code box for a form that keeps ICMS DST agent master records. The handlers share the
' mode letter mCucat, which is set by edit, refresh and cancel, tested on leaving the code box and
' on a No reply to save, and sent to the stored procedure as iuact. moDataTable holds the rows
' behind DNFillDisplay, and the first column of a row is what DisplayRecords is given to show it.
' Save checks the fields, sends every field to ZENSATRO.SP_IDBIICMSDSTMAST through
' LD_ExecProcedure, then reloads the table and shows the saved code again. Option Compare Text
' makes every string = and Select Case here ignore case, so "refresh" would match "Refresh".
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Windows.Forms.Keys

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Edit only starts when moDataTable has at least one row; with zero rows it shows a message
    ''' and changes nothing. Mode "U" is what save later sends as iuact and what keeps the code box
    ''' locked on a No reply.
    ''' </summary>
    Private Sub frmidbidealermast_frmEdit() Handles Me.frmEdit
        '~*****************************************************************
        '~* Description  : This will run when user clicks edit button
        '~***************************************************************** 
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"

            ' Controls are unlocked and the toolbar put into its Edit state first, and only then
            ' are Refresh and Exit switched off by item name. The user must therefore save or
            ' cancel to leave edit mode.
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            For Each loItem In brMainMenu.Items
                If loItem.name = "Refresh" Or loItem.name = "Exit" Then
                    loItem.enabled = False
                End If
            Next

            ' The code box is locked because it names the record being updated. The navigator is
            ' disabled so that no other record can be loaded over the fields while they are being
            ' edited.
            ctxtICMSDSTCode.Enabled = False : DNFillDisplay.Enabled = False

            ctxtICMSDSTName.Focus()
        Else
            XtraMessageBox.Show("No ICMS DST  Agent Master Details Exist", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens unless the user answers Yes.
    ''' </summary>
    Private Sub frmidbidealermast_frmExit() Handles Me.frmExit
        '*****************************************************************
        '* Description Don't remove this events.it will inherited from base
        '*              form when user will click exit from menubar.
        '*****************************************************************
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' IsExiting is set before Close so that the code box Leave handler returns at once if
            ' focus leaves it while the form closes.
            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoICMSDst.Enabled = True
            End With

            ' These fields are set to Nothing just before Close. Any handler that runs after this
            ' point and touches them would fail, which is why the Leave handler checks IsExiting
            ' first.
            moLdcommFunc = Nothing : moLDToolBar = Nothing : moDataTable = Nothing
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Refresh asks first. It sets mode "R", clears and locks the controls, enables every toolbar
    ''' item except Save, reloads the table and shows the first row. With an empty table the fields
    ''' stay cleared and the navigator is not enabled here.
    ''' </summary>
    Private Sub frmidbidealermast_frmRefresh() Handles Me.frmRefresh
        '~*****************************************************************
        '~* Description  : This will run when user clicks refresh button
        '~*****************************************************************   
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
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
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    Private Sub frmidbidealermast_frmSave() Handles Me.frmSave
        '~*****************************************************************
        '~* Description  : This will run when user clicks save button
        '~*****************************************************************   
        Dim lcXml As String, lcReply As String
        Dim loParaList As ArrayList

        ' The reply is compared with vbYes, vbNo and vbCancel below. Closing the box without
        ' picking any of these runs none of the branches.
        lcReply = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If lcReply = vbYes Then
            '******************Validation Start*******************
            If Code_NoJunk(ctxtICMSDSTCode.Text) = True Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtICMSDSTCode.Focus()
                Exit Sub
            End If

            ' The blank check guards Substring(0, 1), which would throw on an empty string. For
            ' example, "3Star Agency" is rejected, while " Agency" is trimmed to "Agency" and
            ' passes.
            If ctxtICMSDSTName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtICMSDSTName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtICMSDSTName.Focus()
                    Exit Sub
                End If
            End If

            If Code_NoJunk(ctxtICMSDSTName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Values", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtICMSDSTName.Focus()
                Exit Sub
            End If

            ' Email and PAN are checked only when they are not blank, so an empty value is saved
            ' as it is.
            If ctxtEmailID.Text.Trim <> "" And moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                XtraMessageBox.Show("Enter Correct Email-Id Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If

            If ctxtPANNumber.Text.Trim <> "" And LDcommonFunctions.LD_PANCheck(ctxtPANNumber.Text) = False Then
                XtraMessageBox.Show("Enter Correct PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                ctxtPANNumber.Focus()
                Exit Sub
            End If

            '******************Validation End*********************
            WaitForm.Instance("Saving...", Me) = True
            ' Each entry joins a parameter name, a letter flag, C and a value with ¥. The first
            ' entry, oresult, carries O and no value, and every other entry carries I. Text values
            ' are trimmed, and the two check boxes are sent as Y or N.
            loParaList = New ArrayList()

            With loParaList
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icicmsdstcode¥I¥C¥" & ctxtICMSDSTCode.Text.Trim)
                .Add("icicmsdstname¥I¥C¥" & ctxtICMSDSTName.Text.Trim)
                .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim)
                .Add("icteamleaderdstcode¥I¥C¥" & leTeamLeaderDSTCode.Text.Trim)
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
                .Add("icagentcatg¥I¥C¥" & leAgentCategoryCode.Text.Trim)
                .Add("icpan¥I¥C¥" & ctxtPANNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" & ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" & ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" & ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" & ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked, "Y", "N"))
            End With

            ' The wait form is switched off before the procedure call, so it is not shown while
            ' the call runs.
            WaitForm.Instance("Loading...", Nothing) = False

            ' A reply that starts with "99" counts as success, and the rest of the reply is shown.
            ' Any other reply is split on "~", and the first piece is shown without its first two
            ' characters. For example, "01Code exists~x" shows "Code exists".
            lcXml = LD_ExecProcedure("ZENSATRO.SP_IDBIICMSDSTMAST", loParaList, gcUserId, gcUserPass, gcDataString(0), 1)

            Dim lcReturnValue() As String = Split(lcXml, "~")
            If lcXml.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcReturnValue(0).Substring(2), "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
            Else
                XtraMessageBox.Show(lcXml.Substring(2), "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)

                ' On success the table is reloaded before DisplayRecords runs, so a newly inserted
                ' code can be found. The toolbar and controls then go back to view mode and the
                ' navigator is enabled.
                FillDNFillDisplay()
                DisplayRecords(ctxtICMSDSTCode.Text)

                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)

                DNFillDisplay.Enabled = True
            End If

        ElseIf lcReply = vbNo Then
            ' On No the form stays in edit mode and nothing is sent.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' mCucat keeps the pending mode, so the code box stays editable only when an insert
            ' was in progress.
            ctxtICMSDSTCode.Enabled = IIf(mCucat = "I", True, False)

        ElseIf lcReply = vbCancel Then
            ' Cancel does the same as refresh but without asking, using mode "X". It enables the
            ' navigator even when the table is empty.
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
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If

            DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Find opens the shared search form over code and name, ordered by code, with column widths
    ''' 100 and 200. The returned string is split on ¥ and its first piece is passed to
    ''' DisplayRecords. The navigator is then moved to the position the search form reports, so
    ''' later Next and Prev start from the record that was found.
    ''' </summary>
    Private Sub frmidbidealermast_frmFind() Handles Me.frmFind
        '~*****************************************************************
        '~* Description  : This will run when user clicks find button
        '~*****************************************************************
        Dim loSearchForm As New frmCommonSearch
        Dim lcSqlStatement, lcCode() As String

        loSearchForm.pcSearchFormCap = "Find : NORBENO-TeamLeader Agent Master Details "

        lcSqlStatement = ""
        lcSqlStatement = lcSqlStatement + " Select tblidbiicmsdst.cIcmsdstcode as ""ICMS-DST Code"",tblidbiicmsdst.cIcmsdstname as ""ICMS-DST Name"" "
        lcSqlStatement = lcSqlStatement + " from tblidbiicmsdst tblidbiicmsdst "

        ' pHelpon is cleared before the search form is shown.
        pHelpon = ""

        With loSearchForm
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSqlStatement
            .OrderBy = "Order by tblidbiicmsdst.cIcmsdstcode"
            .SearchFiledsList = "NORBENO ICMS DST Code§tblidbiicmsdst.cIcmsdstcode¥NORBENO ICMS DST Name§tblidbiicmsdst.cIcmsdstname"
            .ShowDialog(Me)

            lcCode = Split(.pcSearchRetString, "¥")
            DisplayRecords(lcCode(0))

            DNFillDisplay.Position = .pnNetPosition
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The handler works out a target index from the button type and shows that row only if the
    ''' index is within 0 to Count-1. Prev on the first row or Next on the last row therefore does
    ''' nothing. For example, with Count 5 and position 4, Next gives 5 and nothing is shown. Any
    ''' other button type leaves the index unchanged and shows the current row again.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        '~*****************************************************************
        '~* Description  : This will run when user clicks navigation button
        '~*****************************************************************
        Dim lnPosition As Integer

        Try
            lnPosition = DNFillDisplay.Position

            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = moDataTable.Rows.Count - 1
                Case "Next"
                    lnPosition = lnPosition + 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select

            If lnPosition >= 0 And lnPosition <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lnPosition)(0).ToString)
            End If

        Catch ex As Exception
            ' Any exception here goes to CatchOperations instead of escaping the click event.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every field. F1 opens ZENSATRO.chm from the start-up folder at the topic
    ''' for the control that has focus.
    ''' </summary>
    Private Sub ctxtICMSDSTCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtICMSDSTCode.KeyDown, leRegionCode.KeyDown, leCityCode.KeyDown, leBranchCode.KeyDown, leTeamLeaderDSTCode.KeyDown, leAgentCategoryCode.KeyDown, ctxtPANNumber.KeyDown, ctxtAddress1.KeyDown, ctxtAddress2.KeyDown, ctxtAddress3.KeyDown, leCityMast.KeyDown, ctxtPinCode.KeyDown, leStateMast.KeyDown, ctxtCountry.KeyDown, ctxtPhonenumber.KeyDown, ctxtFaxnumber.KeyDown, ctxtMobileNumber.KeyDown, chkSendSMS.KeyDown, ctxtEmailID.KeyDown, ctxtContactPerson.KeyDown, ctxtBankName.KeyDown, ctxtAccountNumber.KeyDown, ctxtBranchName.KeyDown, ctxtMICRCode.KeyDown, chkEmployee.KeyDown
        '~*****************************************************************
        '~* Description  : This will run when user press F1 key for help
        '~*****************************************************************
        Dim lcControlName As Object

        ' Only F1 is acted on. sender is an Object, so its name is read late-bound. The three
        ' address boxes share topic 2510, and a control whose name matches no branch opens no
        ' help.
        Try
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                lcControlName = sender.name

                If lcControlName = "ctxtICMSDSTCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2503")
                ElseIf lcControlName = "leRegionCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2504")
                ElseIf lcControlName = "leCityCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2505")
                ElseIf lcControlName = "leBranchCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2506")
                ElseIf lcControlName = "leTeamLeaderDSTCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2507")
                ElseIf lcControlName = "leAgentCategoryCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2508")
                ElseIf lcControlName = "ctxtPANNumber" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2509")
                ElseIf lcControlName = "ctxtAddress1" OrElse lcControlName = "ctxtAddress2" OrElse lcControlName = "ctxtAddress3" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2510")
                ElseIf lcControlName = "leCityMast" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2511")
                ElseIf lcControlName = "ctxtPinCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2512")
                ElseIf lcControlName = "leStateMast" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2513")
                ElseIf lcControlName = "ctxtCountry" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2514")
                ElseIf lcControlName = "ctxtPhonenumber" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2515")
                ElseIf lcControlName = "ctxtFaxnumber" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2516")
                ElseIf lcControlName = "ctxtMobileNumber" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2517")
                ElseIf lcControlName = "chkSendSMS" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2518")
                ElseIf lcControlName = "ctxtEmailID" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2519")
                ElseIf lcControlName = "ctxtContactPerson" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2520")
                ElseIf lcControlName = "ctxtBankName" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2521")
                ElseIf lcControlName = "ctxtAccountNumber" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2522")
                ElseIf lcControlName = "ctxtBranchName" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2523")
                ElseIf lcControlName = "ctxtMICRCode" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2524")
                ElseIf lcControlName = "chkEmployee" Then
                    Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2525")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtICMSDSTCode_Leave(sender As Object, e As EventArgs) Handles ctxtICMSDSTCode.Leave
        ' Checking is done only in insert mode ("I"). A blank code, a code that Code_NoJunk flags,
        ' or a False result from ICMSDSTCodeExist sends focus back to the code box. Only the first
        ' two cases show a message here, so the user stays on the field until the code passes.
        If IsExiting = True Then Exit Sub 'while exiting there is a problem.so this code return sub
        If mCucat = "I" Then
            If ctxtICMSDSTCode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtICMSDSTCode.Focus()
            ElseIf Code_NoJunk(ctxtICMSDSTCode.Text) = True Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtICMSDSTCode.Focus()
            ElseIf ICMSDSTCodeExist(ctxtICMSDSTCode.Text) = False Then
                ctxtICMSDSTCode.Focus()
            End If
        End If
    End Sub
End Class
