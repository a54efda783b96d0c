' Handles saving, searching and record-to-record navigation for this master-record form. Saving
' confirms with Yes/No/Cancel, validates the code, name, e-mail and PAN fields, then passes
' column/value pairs to LDM_Insert. On success it reloads the record table through
' LDM_Fill_DataSet and redisplays the saved code. Search and navigation both end in LDM_Fill_Data,
' keyed by a code from the search result or from column 0 of ldtPeriod. Option Compare Text makes
' every = and <> string test in this file case-insensitive, including the "**" result check.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim lcToolBar As LDToolBar
    ''' <summary>
    ''' Loaded records; the navigator and the Cancel path read column 0 of each row as the code
    ''' handed to LDM_Fill_Data, and row indexes match navigator positions.
    ''' </summary>
    Dim ldtPeriod As DataTable
    Dim ObjCommon As LDcommonFunctions
    ''' <summary>
    ''' Current edit mode; the No branch uses it to decide whether the code box stays editable, and
    ''' both No and Cancel clear it.
    ''' </summary>
    Dim pcAction As String

    Private Sub frmidbiicmsdstmast_SaveRequested() Handles Me.SaveRequested
        ' The user's choice selects one of three branches: validate and save, keep editing, or
        ' discard and reload.
        Dim pcRecordUpdatedStatus As String = XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNoCancel)

        Select Case pcRecordUpdatedStatus
            Case Is = DialogResult.Yes
                If LD_IsBlank(ctxtICMSDSTCode.Text) Then
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtICMSDSTCode.Focus()
                    Exit Select
                End If
                ' Comparing to Nothing treats an empty string as equal, so the digit check runs
                ' only when the trimmed name has at least one character, which keeps Substring(0,
                ' 1) in range.
                If Not ctxtICMSDSTName.Text.Trim = Nothing Then
                    If IsNumeric(ctxtICMSDSTName.Text.Trim.Substring(0, 1)) Then
                        XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtICMSDSTName.Focus()
                        ' Exit Sub has the same effect as Exit Select here, because no code
                        ' follows the Select block.
                        Exit Sub
                    End If
                End If

                If LD_IsBlank(ctxtICMSDSTName.Text) Then
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtICMSDSTName.Focus()
                    Exit Select
                End If

                ' And does not short-circuit, so LD_EmailCheck also runs on a blank field; only a
                ' non-blank address that fails the check blocks the save.
                If Not ctxtEmailID.Text.Trim = "" And Not ObjCommon.LD_EmailCheck(ctxtEmailID.Text, False) Then
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                    ctxtEmailID.Focus()
                    Exit Select
                End If

                If Not ctxtPANNumber.Text.Trim = "" And Not LDcommonFunctions.LD_PANCheck(ctxtPANNumber.Text) Then
                    XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
                    ctxtPANNumber.Focus()
                    Exit Select
                End If

                WaitForm.Instance("Saving...", Me) = True
                Dim pcCols As ArrayList
                pcCols = New ArrayList
                ' The first two entries are the key column and the action; every later entry joins
                ' a column label to the trimmed text of its control.
                With pcCols
                    .Add("DSTCode")
                    .Add("" & pcAction)
                    .Add("ICMSDSTCode" & ctxtICMSDSTCode.Text.Trim)
                    .Add("ICMSDSTName" & ctxtICMSDSTName.Text.Trim)
                    .Add("BranchCode" & leBranchCode.Text.Trim)
                    .Add("RegionCode" & leRegionCode.Text.Trim)
                    .Add("LeaderDSTCode" & leTeamLeaderDSTCode.Text.Trim)
                    .Add("Address1" & ctxtAddress1.Text.Trim)
                    .Add("Address2" & ctxtAddress2.Text.Trim)
                    .Add("Address3" & ctxtAddress3.Text.Trim)
                    .Add("CityMast" & leCityMast.Text.Trim)
                    .Add("StateMast" & leStateMast.Text.Trim)
                    .Add("PinCode" & ctxtPinCode.Text.Trim)
                    .Add("Country" & ctxtCountry.Text.Trim)
                    .Add("Phone" & ctxtPhonenumber.Text.Trim)
                    .Add("Fax" & ctxtFaxnumber.Text.Trim)
                    .Add("MobileNumber" & ctxtMobileNumber.Text.Trim)
                    .Add("SendSms" & IIf(chkSendSMS.Checked, "", ""))
                    .Add("EmailID" & ctxtEmailID.Text.Trim)
                    .Add("ContactPerson" & ctxtContactPerson.Text.Trim)
                    .Add("CityCode" & leCityCode.Text.Trim)
                    .Add("AgentCategoryCode" & leAgentCategoryCode.Text.Trim)
                    .Add("PanNumber" & ctxtPANNumber.Text.Trim)
                    .Add("BankName" & ctxtBankName.Text.Trim)
                    .Add("BranchName" & ctxtBranchName.Text.Trim)
                    .Add("AccountNumber" & ctxtAccountNumber.Text.Trim)
                    .Add("MicrNumber" & ctxtMICRCode.Text.Trim)
                    .Add("IsEmployee" & IIf(chkEmployee.Checked, "", ""))
                End With
                WaitForm.Instance("", Nothing) = False
                ' The returned string carries a status prefix: "**" marks success and any other
                ' two leading characters mark a failure message.
                Dim pcNewCode As String = LDM_Insert("ICMSDSTMAST", pcCols, gcUserCode, gcBranchCode, gcYearCodes(0), 1)

                Dim pcstr() As String
                pcstr = Split(pcNewCode, "~")
                ' pcNewCode needs at least two characters, or Substring throws. For example,
                ' "XXfailed~detail" splits at "~" and shows "failed", then leaves the form as it
                ' is without reloading.
                If pcNewCode.Substring(0, 2) <> "**" Then
                    XtraMessageBox.Show(pcstr(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                    Exit Select
                Else
                    XtraMessageBox.Show(pcNewCode.Substring(2), "" & Text, MessageBoxButtons.OK)
                End If
                ' Success path: reload the table, show the saved code, restore the toolbar, lock
                ' the controls and re-enable the navigator.
                pcCols.Clear()
                LDM_Fill_DataSet()

                LDM_Fill_Data(ctxtICMSDSTCode.Text)
                lcToolBar.LD_EnableDisableToolBar(brMainMenu, "")
                ObjCommon.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True

            Case Is = DialogResult.No
                ObjCommon.LD_EnableChange(Me, True)
                ' The code box is enabled only when pcAction matches the compared value, so the
                ' key cannot be edited in other modes.
                ctxtICMSDSTCode.Enabled = IIf(pcAction = "", True, False)
                pcAction = ""
            Case Is = DialogResult.Cancel
                pcAction = ""
                ObjCommon.LD_ClearControls(Me)
                ObjCommon.LD_EnableChange(Me, False)
                ' Caption and Enabled are late-bound on Object, so each toolbar item must expose
                ' both members at run time.
                For Each pcToolbarItem As Object In brMainMenu.Items
                    If pcToolbarItem.Caption = "" Then
                        pcToolbarItem.Enabled = False
                    Else
                        pcToolbarItem.Enabled = True
                    End If
                Next
                LDM_Fill_DataSet()
                ' An empty table leaves the cleared form blank and does not read row 0.
                If ldtPeriod.Rows.Count > 0 Then
                    LDM_Fill_Data(ldtPeriod.Rows(0)(0).ToString)
                End If
                DNFillDisplay.Enabled = True
        End Select
    End Sub

    Private Sub frmidbiicmsdstmast_SearchRequested() Handles Me.SearchRequested
        Using pobjSearch As New frmCommonSearch
        pobjSearch.pcSearchFormCap = ""
        Dim pcSQL As String = ""
        pcSQL += ""
        pcSQL += ""
        ' When encryption applies, a random token is appended before encrypting, and the SQL is
        ' logged both before and after encryption.
        If gcSqlEncryption = "" Then
            gcSearchToken = CStr(Rnd())
            pcSQL = pcSQL & "" & gcSearchToken
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcSQL)
            pcSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSQL, "")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcSQL)
        End If
        gcSearchCondition = ""
        With pobjSearch
            .pcColWidth = ""
            .Height = 348
            .SearchSQL = pcSQL
            .OrderBy = ""
            .SearchFiledsList = ""
            ' ShowDialog blocks, so the return string is read only after the search form closes.
            .ShowDialog(Me)
            Dim pcRetValues() As String = Split(pobjSearch.pcSearchRetString, "")
            LDM_Fill_Data(pcRetValues(0))
            ' The navigator is moved to the position the search form reports, so later Next/Prev
            ' steps continue from the chosen record.
            DNFillDisplay.Position = .pnNetPosition
        End With
        End Using
    End Sub

    Private Sub frmidbiicmsdstmast_ButtonClick(ByVal sender As System.Object, _
    ByVal pobjToolBarButton As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim pnPosition As Integer = DNFillDisplay.Position


            ' Any other button type leaves pnPosition unchanged, which reloads the current row.
            Select Case pobjToolBarButton.Button.ButtonType.ToString
                Case Is = "First"
                    pnPosition = 0
                Case Is = "Last"
                    pnPosition = ldtPeriod.Rows.Count - 1
                Case Is = "Next"
                    pnPosition = pnPosition + 1
                Case Is = "Prev"
                    pnPosition = pnPosition - 1
            End Select


            ' Moves past either end are ignored. With 5 rows, Next from position 4 gives 5, which
            ' is above 4, so nothing loads; Prev from 0 gives -1 and is also skipped.
            If pnPosition >= 0 And pnPosition <= ldtPeriod.Rows.Count - 1 Then
                LDM_Fill_Data(ldtPeriod.Rows(pnPosition)(0).ToString)
            End If


        Catch ex As Exception
            ' Errors are passed to CallException instead of propagating out of the event handler.
            CallException(ex, Me)
        End Try
    End Sub
End Class
