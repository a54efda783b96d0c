' Saves and searches agent master records from this form. SaveRecord runs when a save is requested
' and asks Yes, No or Cancel: Yes validates the fields, packs them into an ordered list for
' ConnectToCSharp.ConnectToMod and then reloads and locks the form; No keeps editing open; Cancel
' drops the edits and shows the first row. FindRecord builds a query, passes it to a search dialog
' and displays the row picked there. The fields pcMode, dtTable, ldLookup and clsToolBar are
' shared by these methods. Option Compare Text makes every = and <> string test in this file
' case-insensitive, including the pcMode and ENC_FLAG checks.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim clsToolBar As LDToolBar
    Private dtTable As DataTable
    Dim ldLookup As LDcommonFunctions
    Dim pcMode As String
    Dim bDisableEvents As Boolean

    Private Sub SaveRecord() Handles Me.SaveRequested
        Dim Result As String = XtraMessageBox.Show(L1000151, L1000030 & Me.Text, MessageBoxButtons.YesNoCancel)
        Select Case Result
            Case Windows.Forms.DialogResult.Yes
                If CheckNull(ctxtAgentCode.Text) Then
                    XtraMessageBox.Show(L1000162, L1000030 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentCode.Focus()
                Else

                    ' Comparing with Nothing is the same as comparing with an empty string, so
                    ' this guard stops Substring(0, 1) from running on empty text, where it would
                    ' throw.
                    If ctxtAgentName.Text.Trim <> Nothing Then
                        If IsNumeric((ctxtAgentName.Text.Trim.Substring(0, 1))) Then
                            XtraMessageBox.Show(L1000163, L1000030 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtAgentName.Focus()
                            Exit Sub
                        End If
                    End If

                    If CheckNull(ctxtAgentName.Text) Then
                        XtraMessageBox.Show(L1000164, L1000030 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtAgentName.Focus()
                        Exit Sub
                    ElseIf ctxtEmailID.Text.Trim <> "" And ldLookup.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                        XtraMessageBox.Show(L1000165, L1000030 & Me.Text, MessageBoxButtons.OK)
                        ctxtEmailID.Focus()
                    ElseIf ctxtPANNumber.Text.Trim <> "" And LDcommonFunctions.LD_PANCheck(ctxtPANNumber.Text) = False Then
                        XtraMessageBox.Show(L1000166, L1000030 & Me.Text, MessageBoxButtons.OK)
                        ctxtPANNumber.Focus()
                    Else
                        WaitForm.Instance("FormCaption", Me) = True
                        Dim pcParams As New ArrayList
                        With pcParams
                            ' No value in this list carries a name, so the receiver can only tell
                            ' them apart by position; any field added or moved must keep the same
                            ' order on both sides.
                            .Add(FAgentmast)
                            .Add(c1 & pcMode)
                            .Add(c4 & ctxtAgentCode.Text.Trim)
                            .Add(c4 & ctxtAgentName.Text.Trim)
                            .Add(c4 & leBranchCode.Text.Trim)
                            .Add(c4 & leRegionCode.Text.Trim)
                            .Add(c4 & leTeamLeaderDSTCode.Text.Trim)
                            .Add(c4 & ctxtAddress1.Text.Trim)
                            .Add(c4 & ctxtAddress2.Text.Trim)
                            .Add(c4 & ctxtAddress3.Text.Trim)
                            .Add(c4 & leCityMast.Text.Trim)
                            .Add(c4 & leStateMast.Text.Trim)
                            .Add(c4 & ctxtPinCode.Text.Trim)
                            .Add(c4 & ctxtCountry.Text.Trim)
                            .Add(c4 & ctxtPhonenumber.Text.Trim)
                            .Add(c4 & ctxtFaxnumber.Text.Trim)
                            .Add(c4 & ctxtMobileNumber.Text.Trim)
                            ' Check boxes are sent as "Y" or "N" rather than as Boolean values.
                            .Add(c4 & IIf(chkSendSMS.Checked = True, "Y", "N"))
                            .Add(c4 & ctxtEmailID.Text.Trim)
                            .Add(c4 & ctxtContactPerson.Text.Trim)
                            .Add(c4 & leCityCode.Text.Trim)
                            .Add(c4 & leAgentCategoryCode.Text.Trim)
                            .Add(c4 & ctxtPANNumber.Text.Trim)
                            .Add(c4 & ctxtBankName.Text.Trim)
                            .Add(c4 & ctxtBranchName.Text.Trim)
                            .Add(c4 & ctxtAccountNumber.Text.Trim)
                            .Add(c4 & ctxtMICRCode.Text.Trim)
                            .Add(c4 & IIf(chkEmployee.Checked = True, "Y", "N"))
                        End With
                        WaitForm.Instance("FormCaption", Nothing) = False
                        ' The returned string begins with a two-character status code and may hold
                        ' more parts divided by c2. Substring(0, 2) needs it to be at least two
                        ' characters long.
                        Dim pcResult As String = ConnectToCSharp.ConnectToMod(pcFSave, pcParams, mbLog, pcUserID, pcConnParams(0), 1)
                        Dim arr() As String
                        arr = Split(pcResult, c2)
                        ' If the prefix is not L1000167, only the first part after its
                        ' two-character prefix is shown and the method stops. Otherwise the whole
                        ' text after the prefix is shown and the form is reloaded.
                        If pcResult.Substring(0, 2) <> L1000167 Then
                            XtraMessageBox.Show(arr(0).Substring(2), L1000030 & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            XtraMessageBox.Show(pcResult.Substring(2), L1000030 & Me.Text, MessageBoxButtons.OK)
                            pcParams.Clear()
                            RefreshData()
                            ' The list is refreshed before the saved code is displayed, so
                            ' FillDisplay finds the new record.
                            FillDisplay(ctxtAgentCode.Text)
                            clsToolBar.LD_EnableDisableToolBar(brMainMenu, c6)
                            ldLookup.LD_EnableChange(Me, False)
                            DNFillDisplay.Enabled = True
                        End If

                    End If

                End If
            Case Windows.Forms.DialogResult.No
                ldLookup.LD_EnableChange(Me, True)
                ' This reads pcMode before the next line overwrites it: the code box stays
                ' editable only in mode c5. Swapping the two lines would lose that test.
                ctxtAgentCode.Enabled = IIf(pcMode = c5, True, False)
                pcMode = L1000088
            Case Windows.Forms.DialogResult.Cancel
                pcMode = L1000088
                ldLookup.LD_ClearControls(Me)
                ldLookup.LD_EnableChange(Me, False)
                ' The toolbar item named c6 is turned off and every other item is turned on.
                For Each ctrl In brMainMenu.Items
                    If ctrl.Name = c6 Then
                        ctrl.enabled = False
                    Else
                        ctrl.enabled = True
                    End If
                Next
                RefreshData()
                ' An empty table has no row 0, so nothing is displayed in that case.
                If dtTable.Rows.Count > 0 Then
                    FillDisplay(dtTable.Rows(0).Item(0).ToString)
                End If
                DNFillDisplay.Enabled = True
        End Select

    End Sub


    Private Sub FindRecord() Handles Me.FindRequested

        Dim SearchForm As New frmCommonSearch
        Dim pcSQLQuery As String = ""

        pcSQLQuery = ""
        ' The query is always built from the same two constants, with no user input added.
        pcSQLQuery &= L1000168
        pcSQLQuery &= L1000169

        ' With encryption on, a random number is added after the L1000041 separator. The query is
        ' encrypted, and both the plain and the encrypted text are logged.
        If ENC_FLAG = "Y" Then
            RNDM = Rnd()
            pcSQLQuery &= L1000041 & RNDM
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Before Encryption : " & pcSQLQuery)
            pcSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSQLQuery, L1000170)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "After Encryption : " & pcSQLQuery)
        End If

        If ENC_FLAG = "Y" Then
            ' This undoes the step above. The decrypted text is split on L1000041 and only the
            ' part before the random suffix is kept, so the search dialog gets the plain query.
            pcSQLQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSQLQuery, L1000171)
            Dim sarr() As String
            sarr = Split(pcSQLQuery, L1000041)
            pcSQLQuery = sarr(0)

        End If
        pcSearchRetString = ""
        With SearchForm
            .pcSearchFormCap = CA11
            .pcColWidth = "150,400,200"
            .Height = 348
            .SearchSQL = pcSQLQuery
            .OrderBy = CA10
            .SearchFiledsList = L1000172
            .ShowDialog(Me)
            Dim SearchArray() As String

            ' The dialog returns its choice as pipe-separated text; the first element is the key
            ' passed to FillDisplay, and the navigator then moves to the position the dialog
            ' reports.
            SearchArray = Split(SearchForm.pcSearchRetString, Pipe)
            FillDisplay(SearchArray(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    Private Sub ctxtAgentName_Validating(ByVal sender As Object, ByVal e As System.EventArgs)
        If bDisableEvents = False Then
            ' Checks run only when events are not disabled and pcMode is c5 or L1000110, so
            ' browsing a record never triggers them.
            If (pcMode = c5 Or pcMode = L1000110) Then
                ' The empty test comes first so that Substring(0, 1) below never runs on empty
                ' text.
                If ctxtAgentName.Text.Trim = "" Then
                    XtraMessageBox.Show(L1000173, L1000030 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' e is a plain EventArgs with no Cancel property, so moving focus back is the
                    ' only way this keeps the user on the field.
                    ctxtAgentName.Focus()
                    Exit Sub
                ElseIf IsNumeric((ctxtAgentName.Text.Trim.Substring(0, 1))) Then
                    XtraMessageBox.Show(L1000163, L1000030 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentName.Focus()
                    Exit Sub
                ElseIf CheckNull(ctxtAgentName.Text) Then
                    XtraMessageBox.Show(L1000164, L1000030 & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentName.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

End Class
