' Handles the toolbar events of a dealer master screen: edit, exit, refresh, save, find, record
' navigation, and a check on the dealer name when the user leaves it. The handlers share the
' action code in mCucat, the row table moDataTable and the DNFillDisplay navigator position. Every
' handler that shows a record passes a dealer code to DisplayRecords. Save checks the fields,
' sends them with mCucat to a stored procedure, and reads a "99" prefix on the reply as success.
' It then reloads the rows and shows the saved record again. With Option Compare Text, the string
' tests below, such as toolbar item names, navigator button types and mCucat, ignore case.
Option Compare Text
Imports CCMService.Entity
Imports System.Windows.Forms
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmidbidealermast_frmEdit() Handles Me.frmEdit
        ' Edit mode is only entered when at least one dealer row is loaded, because there is a
        ' displayed record to update.
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            ' LD_EnableDisableToolBar sets the edit state, and this loop also turns off Refresh
            ' and Exit. Only Save can then end edit mode, and its Cancel branch turns these items
            ' back on.
            For Each lcToolItem In brMainMenu.Items
                If lcToolItem.name = "Refresh" Or lcToolItem.name = "Exit" Then
                    lcToolItem.enabled = False
                End If
            Next
            ' The dealer code, the lookup-name fields and the navigator are locked, so the record
            ' being updated keeps its code and cannot be swapped for another one during the edit.
            ctxtDealerCode.Enabled = False
            ctxtNORBENORegionName.Enabled = False
            ctxtNORBENOBranchName.Enabled = False
            ctxtNORBENOTeamLeaderName.Enabled = False
            ctxtFranchiseeName.Enabled = False
            ctxtNORBENOAgentname.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtDealerName.Focus()

        Else
            XtraMessageBox.Show("No Dealer Master Details Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub frmidbidealermast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' IsExiting is set before the form closes, so that ctxtDealerName_Leave skips its
            ' checks when focus leaves the name box during shutdown.
            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoDealer.Enabled = True
            End With
            ' The helpers and the row table are released just before Close, so no later line in
            ' this handler may use them.
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub frmidbidealermast_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Refresh clears and locks every control and enables each toolbar item except Save. It
            ' then reloads the list and, if any rows exist, shows the first one, whose column 0
            ' value is passed as the dealer code.
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lcToolItem In brMainMenu.Items
                If lcToolItem.name = "Save" Then
                    lcToolItem.enabled = False
                Else
                    lcToolItem.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub
    Private Sub frmidbidealermast_frmSave() Handles Me.frmSave
        ' The dialog result is kept as a string and compared with the DialogResult values in the
        ' branches below.
        Dim lsMessage As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
        If lsMessage = Windows.Forms.DialogResult.Yes Then
            ' Each check shows a message, moves focus to the field at fault and leaves the handler
            ' before the procedure is called. The mode and the control states stay as they were,
            ' so the user can fix the field and save again.
            If generalmodule.Code_NoJunk(ctxtDealerCode.Text) Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDealerCode.Focus()
                Exit Sub
            End If

            ' Substring(0, 1) is only reached when the trimmed name is not empty. For example,
            ' "9Stars" is rejected here.
            If ctxtDealerName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtDealerName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDealerName.Focus()
                    Exit Sub
                End If
            End If
            If generalmodule.Code_NoJunk(ctxtDealerName.Text) Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDealerName.Focus()
                Exit Sub
            End If
            ' Email and PAN are optional: a blank value skips the check, and only a filled value
            ' must pass it.
            If (Not ctxtEmailID.Text.Trim = "") And (Not moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False)) Then
                XtraMessageBox.Show("Enter Correct Email-Id Number", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            If (Not ctxtPanNumber.Text.Trim = "") And (Not LDcommonFunctions.LD_PANCheck(ctxtPanNumber.Text)) Then
                XtraMessageBox.Show("Enter Correct PAN Number", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                ctxtPanNumber.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True

            Dim lcArrList As New ArrayList
            With lcArrList
                .Add("oresult¥O¥C¥")
                ' Sends whatever action code mCucat holds at save time: "U" after Edit, "R" after
                ' Refresh, "X" after a cancelled save, "I" for a new entry.
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icdealercode¥I¥C¥" & ctxtDealerCode.Text.Trim)
                .Add("icdealername¥I¥C¥" & ctxtDealerName.Text.Trim)
                .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim)
                .Add("icterminalid¥I¥C¥" & leTeamLeaderId.Text.Trim)
                .Add("icfranchiseeid¥I¥C¥" & leFranchiseeID.Text.Trim)
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim)
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim)
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim)
                .Add("iiccity¥I¥C¥" & leCityMast.Text.Trim)
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim)
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim)
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim)
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim)
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim)
                .Add("icmobilenumber¥I¥C¥" & ctxtMobileNumber.Text.Trim)
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)
                .Add("icagentcatg¥I¥C¥" & leAgentCode.Text.Trim)
                .Add("icpan¥I¥C¥" & ctxtPanNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" & ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" & ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" & ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" & ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked, "Y", "N"))

            End With


            ' The call uses the current user's id and password and the first entry of
            ' gcDataString.
            Dim lcStringReturned As String = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_IDBIDEALERMAST", lcArrList, gcUserId, gcUserPass, gcDataString(0), 1)

            WaitForm.Instance("Loading...", Nothing) = False

            ' A reply that starts with "99" is a success. For any other reply, the text before the
            ' first "~" is shown without its two-character prefix. For example, "01Code exists~x"
            ' shows "Code exists". On success, everything after the prefix is shown.
            Dim lcreturnmess() As String = Split(lcStringReturned, "~", , CompareMethod.Text)
            If lcStringReturned.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcreturnmess(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            XtraMessageBox.Show(lcStringReturned.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
            ' After a successful save, the list is reloaded and the saved dealer is found again by
            ' its code. The form then goes back to a locked, browsable state, but mCucat is not
            ' reset here.
            FillDNFillDisplay()
            DisplayRecords(ctxtDealerCode.Text)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True

        ElseIf lsMessage = Windows.Forms.DialogResult.No Then
            ' No keeps the entered values and leaves the form editable.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The dealer code stays editable only when the declined save was for a new entry. The
            ' mode is kept so the next save still adds or edits.
            ctxtDealerCode.Enabled = IIf(mCucat = "I", True, False)

        ElseIf lsMessage = Windows.Forms.DialogResult.Cancel Then
            ' Cancel drops the changes without asking again. It does the same as Refresh and also
            ' sets the mode to "X".
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each lcToolItem In brMainMenu.Items
                If lcToolItem.name = "Save" Then
                    lcToolItem.enabled = False
                Else
                    lcToolItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If

            DNFillDisplay.Enabled = True
        End If


    End Sub

    Private Sub frmidbidealermast_frmFind() Handles Me.frmFind
        Dim lsSQL As String
        ' The common search form lists the dealer codes and names. In SearchFiledsList, each label
        ' § column pair is separated by ¥.
        Dim lfrmFindDealer As New frmCommonSearch
        lfrmFindDealer.pcSearchFormCap = "Find : NORBENO-Dealer Master Details "
        lsSQL = ""
        lsSQL &= " Select tblidbidealer.cDealercode as ""Dealer Code"",tblidbidealer.cDealername as ""Dealer Name"" "
        lsSQL &= " From tblidbidealer tblidbidealer "
        pHelpon = ""

        With lfrmFindDealer
            .pcColWidth = "100,200"
            .Height = 348

            .SearchSQL = lsSQL
            .OrderBy = "Order by tblidbidealer.cDealercode"
            .SearchFiledsList = "NORBENO-Dealer Code§tblidbidealer.cDealercode¥NORBENO-Dealer Name§tblidbidealer.cDealername"
            .ShowDialog(Me)

            ' The search result is split on ¥, and its first part is used as the dealer code. The
            ' navigator is then moved to the position reported by the search form.
            Dim lcStrArr() As String = Split(lfrmFindDealer.pcSearchRetString, "¥", , CompareMethod.Text)
            DisplayRecords(lcStrArr(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub


    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' The target index starts at the current position. First sets it to 0, Last to Count -
            ' 1, Next adds 1 and Prev subtracts 1. Any other button keeps the current index and
            ' shows the same record again.
            Dim i As Integer = DNFillDisplay.Position
            Dim ButtonType As String = e.Button.ButtonType.ToString
            If ButtonType = "First" Then
                i = 0
            ElseIf ButtonType = "Last" Then
                i = moDataTable.Rows.Count - 1
            ElseIf ButtonType = "Next" Then
                i = i + 1
            ElseIf ButtonType = "Prev" Then
                i = i - 1
            End If

            ' An index outside the table is ignored. For example, with 5 rows, Next on row 4 gives
            ' 5, which is above 4, so nothing is shown.
            If i >= 0 And i <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(i).Item(0).ToString)
            End If
        Catch exp As Exception
            ' Any error while showing a record is passed to CatchOperations with this form.
            CatchOperations(exp, Me)
        End Try
    End Sub

    Private Sub ctxtDealerName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtDealerName.Leave
        ' The name is only checked for a new entry (mode "I") and never while the form is exiting.
        ' Unlike Save, this check also rejects a blank name. Each failure moves focus back to the
        ' name box.
        If Not IsExiting Then
            If mCucat = "I" Then
                If ctxtDealerName.Text.Trim = "" Then
                    XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDealerName.Focus()
                    Exit Sub
                Else
                    If IsNumeric(ctxtDealerName.Text.Trim.Substring(0, 1)) Then
                        XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtDealerName.Focus()
                        Exit Sub
                    End If
                    If generalmodule.Code_NoJunk(ctxtDealerName.Text) Then
                        XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtDealerName.Focus()
                    End If

                End If
            End If
        End If
    End Sub


End Class
