' Agent master entry form logic. It covers F1 help for each control, checks on leaving each field,
' filling lookups, exporting to a spreadsheet and moving between records. Leave handlers validate
' only while mCucat is "I" or "U", and each failure returns focus to the field. FillComboBox loads
' every lookup with upper-case column aliases, and the LostFocus handlers read those aliases back
' to show the matching name in a disabled textbox. Option Compare Text makes string "=" and Select
' Case comparisons case-insensitive, including the sender.name and mCucat tests.
Option Compare Text

Imports DevExpress.LookAndFeel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    'NORBENO Agent Master

    Private Sub ctxtAgentCode_KeyDown(sender As Object, e As KeyEventArgs)
        ' Any exception from resolving the control name or opening the help file goes to
        ' CatchOperations instead of escaping the key handler.
        Try
            If (e.KeyCode = Keys.F1) Then
                ' sender is typed Object, so .name is resolved late-bound at run time. Dispatch
                ' depends on the control's Name string, so renaming a control silently removes its
                ' help topic, and a name with no Case does nothing.
                Select Case sender.name 'TextBox control which has focus.
                    ' The help file is looked up in the application's startup folder, and each
                    ' topic id is passed as a string through HelpNavigator.TopicId.
                    Case "ctxtAgentCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2420")
                    Case "leRegionCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2421")
                    Case "leCityCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2422")
                    Case "leBranchCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2423")
                    Case "leTeamLeaderDSTCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2424")
                    Case "leAgentCategoryCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2425")
                    Case "ctxtPANNumber" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2426")
                    ' All three address lines share one help topic.
                    Case "ctxtAddress1", "ctxtAddress2", "ctxtAddress3" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2427")
                    Case "leCityMast" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2428")
                    Case "ctxtPinCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2429")
                    Case "leStateMast" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2430")
                    Case "ctxtCountry" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2431")
                    Case "ctxtPhonenumber" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2432")
                    Case "ctxtFaxnumber" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2433")
                    Case "ctxtMobileNumber" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2434")
                    Case "chkSendSMS" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2435")
                    Case "ctxtEmailID" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2436")
                    Case "ctxtContactPerson" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2437")
                    Case "ctxtBankName" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2438")
                    Case "ctxtAccountNumber" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2439")
                    Case "ctxtBranchName" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2440")
                    Case "ctxtMICRCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2441")
                    Case "chkEmployee" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2442")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
    '/// For Validation at the time of Entry
    Private Sub ctxtAgentCode_Leave(sender As Object, e As EventArgs)
        ' While the form is exiting, validation is skipped so a blank or invalid field cannot pull
        ' focus back and block the close.
        If IsExiting = True Then Exit Sub
        'if Add mode Then Check for Duplicate Code
        If mCucat = "I" Then
            ' The checks run in a fixed order: blank, then junk characters, then duplicate. Each
            ' failure refocuses the box and stops, so later checks only see non-blank input.
            If ctxtAgentCode.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentCode.Focus()
                Exit Sub
            End If

            ' A True result from Code_NoJunk is treated as a rejection here.
            If Code_NoJunk(ctxtAgentCode.Text) = True Then
                XtraMessageBox.Show("Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentCode.Focus()
                Exit Sub
            End If
            ' AgentCodeExist returns False when the code is already stored and has already shown
            ' its own message, so only the refocus and exit happen here.
            If AgentCodeExist(ctxtAgentCode.Text) = False Then
                ctxtAgentCode.Focus()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when no stored agent code matches, meaning the code is free to use. Returns
    ''' False after showing an error and refocusing when a match exists. The stored value is trimmed
    ''' in SQL and the input is trimmed in .NET, so "A01 " matches a stored " A01". Single quotes
    ''' are doubled so the literal stays intact; for example, O'Neil becomes 'O''Neil'.
    ''' </summary>
    Public Function AgentCodeExist(ByVal cAgentCode As String) As Boolean
        Dim sSql As String = ""
        Dim Ors As DataTable
        Dim cErrormsg As String = ""

        sSql = sSql & " Select tblNORBENOAgent.cAgentcode as cAgentcode from tblNORBENOAgent tblNORBENOAgent "
        sSql = sSql & " Where Trim(tblNORBENOAgent.cAgentcode) = '" & cAgentCode.Trim().Replace("'", "''") & "' "
        ' The query runs with the global user id, password and first connection string, and any
        ' row at all counts as a duplicate.
        Ors = LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
        If Ors.Rows.Count > 0 Then
            XtraMessageBox.Show("NORBENO-Agent Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtAgentCode.Focus()
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Each lookup query aliases its code and name columns in upper case. Those aliases are the
    ''' exact names the LostFocus handlers pass to GetColumnValue, so changing an alias breaks the
    ''' name display for that field.
    ''' </summary>
    Private Sub FillComboBox()

        Dim sSql As String
        Dim cErrormsg As String

        sSql = ""
        sSql = sSql & " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        sSql = sSql & " from tblidbiregion tblidbiregion "
        cErrormsg = LD_FillLookUpCombo(leRegionCode, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        sSql = ""
        sSql = sSql & " Select tblidbiCity.cCityCode as CCITYCODE, tblidbiCity.cCityname as CCITYNAME "
        sSql = sSql & " from tblidbiCity tblidbiCity "
        cErrormsg = LD_FillLookUpCombo(leCityCode, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        sSql = ""
        sSql = sSql & " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME "
        sSql = sSql & " from tblidbisourceBr tblidbisourceBr "
        cErrormsg = LD_FillLookUpCombo(leBranchCode, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        sSql = ""
        sSql = sSql & " Select tblidbiteamleaderagent.cTeamleaderagentcode as CTEAMLEADERAGENTCODE, tblidbiteamleaderagent.cTeamleaderagentname as CTEAMLEADERAGENTNAME "
        sSql = sSql & " from tblidbiteamleaderagent tblidbiteamleaderagent "
        cErrormsg = LD_FillLookUpCombo(leTeamLeaderDSTCode, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        sSql = ""
        sSql = sSql & " Select tblidbiagentcatg.cAgentcatgcode as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME "
        sSql = sSql & " from tblidbiagentcatg tblidbiagentcatg "
        cErrormsg = LD_FillLookUpCombo(leAgentCategoryCode, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

        '******City
        sSql = ""
        ' This second city lookup reads the same city table as leCityCode but aliases the name
        ' column as CCITY instead of CCITYNAME.
        sSql = sSql & " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY "
        sSql = sSql & " from tblIdbicity tblIdbicity"
        cErrormsg = LD_FillLookUpCombo(leCityMast, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)
        '******State
        sSql = ""
        sSql = sSql & " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE "
        sSql = sSql & " from tblidbistate tblidbistate"
        cErrormsg = LD_FillLookUpCombo(leStateMast, sSql, gcUserId, gcUserPass, gcDataString(0), Nothing)

    End Sub

    ''' <summary>
    ''' A blank region code is rejected in both "I" and "U" modes. Focus is returned but the user is
    ''' not otherwise blocked.
    ''' </summary>
    Private Sub leRegionCode_Leave(sender As Object, e As EventArgs)
        If IsExiting = True Then Exit Sub

        If mCucat = "I" Or mCucat = "U" Then
            If leRegionCode.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leRegionCode.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The region name is copied from the CREGIONNAME column of the selected lookup row. This runs
    ''' in every mode. The textbox is disabled afterwards, so the name stays display-only.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs)
        ctxtNORBENORegionName.Text = leRegionCode.GetColumnValue("CREGIONNAME")
        ctxtNORBENORegionName.Enabled = False
    End Sub
    '-----------------------CityCode-----------------------------
    Private Sub leCityCode_Leave(sender As Object, e As EventArgs)
        ' Same blank check as the region code, applied to the city lookup.
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If leCityCode.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("City Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leCityCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the city name using the CCITYNAME alias from FillComboBox.
    ''' </summary>
    Private Sub leCityCode_LostFocus(sender As Object, e As EventArgs)
        ctxtNORBENOCityName.Text = leCityCode.GetColumnValue("CCITYNAME")
        ctxtNORBENOCityName.Enabled = False
    End Sub
    '------------------------Branch Code------------------------------
    Private Sub leBranchCode_Leave(sender As Object, e As EventArgs)
        ' Same blank check, applied to the source branch lookup.
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If leBranchCode.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("Branch Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leBranchCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads CSBRNAME, the alias given to the source branch name column in FillComboBox.
    ''' </summary>
    Private Sub leBranchCode_LostFocus(sender As Object, e As EventArgs)
        ctxtNORBENOBarnchName.Text = leBranchCode.GetColumnValue("CSBRNAME")
        ctxtNORBENOBarnchName.Enabled = False
    End Sub
    '----------------------------TeamLeader DST Code--------------------------------
    Private Sub leTeamLeaderDSTCode_Leave(sender As Object, e As EventArgs)
        ' Same blank check, applied to the team leader lookup.
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If leTeamLeaderDSTCode.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("TeamLeader DST Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leTeamLeaderDSTCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads CTEAMLEADERAGENTNAME from the selected team leader row.
    ''' </summary>
    Private Sub leTeamLeaderDSTCode_LostFocus(sender As Object, e As EventArgs)
        ctxtTeamLeaderDSTName.Text = leTeamLeaderDSTCode.GetColumnValue("CTEAMLEADERAGENTNAME")
        ctxtTeamLeaderDSTName.Enabled = False
    End Sub
    '---------------------Agent Category Code------------------
    Private Sub leAgentCategoryCode_Leave(sender As Object, e As EventArgs)
        ' Same blank check, applied to the agent category lookup.
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If leAgentCategoryCode.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("Agent Category Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leAgentCategoryCode.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads CAGENTCATGNAME from the selected category row and locks the name box.
    ''' </summary>
    Private Sub leAgentCategoryCode_LostFocus(sender As Object, e As EventArgs)
        ctxtAgentCategoryName.Text = leAgentCategoryCode.GetColumnValue("CAGENTCATGNAME")
        ctxtAgentCategoryName.Enabled = False
    End Sub

    ''' <summary>
    ''' The pin code goes through the same Code_NoJunk test used for the agent code. A True result
    ''' is rejected with this message and focus returns.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As Object, e As EventArgs)
        If IsExiting = True Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Code_NoJunk(ctxtPinCode.Text) = True Then
                XtraMessageBox.Show("PinCode Cannot Contains Zero or Negative Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds a 26-column select over tblidbiagent in a fixed column order, loads it into a
    ''' DataTable and passes it to FrmSpreadSheet.ShowDocument with this form as the owner. The
    ''' column order in the query decides the column order of the sheet.
    ''' </summary>
    Private Sub frmidbiagentmast_frmExcel()
        Dim sSql As String = ""
        Dim cErrormsg As String = ""
        Dim dtExcel As New DataTable
        sSql = sSql & " select cagentcode, cagentname, cregioncode, ccitycode, cbranchcode, cteamleaderid, cagentcatg, cpan, caddress1,"
        sSql = sSql & " caddress2, caddress3, ccity, cstate, cpin, ccountry, cphonenumber, cfaxnumber, cmobilenumber, csendsms,"
        sSql = sSql & " cemailaddress, ccontactperson, cbankname, cbankbranchname, cbankaccountno, cbankmicrcode, cemployee"
        sSql = sSql & " from tblidbiagent"
        dtExcel = LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), cErrormsg)
        FrmSpreadSheet.ShowDocument(dtExcel, Me, True, Nothing, Nothing, False, True, False)
    End Sub

    ''' <summary>
    ''' When this form is maximized, the logo and motto controls on frmMenu are sent to the back so
    ''' they do not draw over it. The other window states change nothing on frmMenu.
    ''' </summary>
    Private Sub frmidbiagentmast_SizeChanged(sender As Object, e As EventArgs)
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        Else
            If WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu

                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Record navigation and form-level help are active only when mCucat is neither "I" nor "U".
    ''' </summary>
    Private Sub frmidbiagentmast_KeyDown(sender As Object, e As KeyEventArgs)
        If mCucat <> "I" And mCucat <> "U" Then
            ' The shortcuts are plain letter keys. The mode guard stops typing P or N into a field
            ' during entry from moving to another record. DoClick simulates pressing the
            ' navigator's own buttons, so its usual record-change handling runs.
            If e.KeyCode = Keys.P Then '**** For Pevious Record
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            End If
            If e.KeyCode = Keys.N Then '**** For Next Record
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
            ' Form-level help topic, separate from the per-control topics in
            ' ctxtAgentCode_KeyDown.
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2997")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parameterless delegate types, one per form command. Each has the same Sub() signature as
    ''' argument-less methods such as frmidbiagentmast_frmExcel.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()

End Class
