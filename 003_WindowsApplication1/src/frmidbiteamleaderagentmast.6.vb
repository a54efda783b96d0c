' Saves, searches, steps through and checks the team leader agent record shown on this form. Save
' asks Yes/No/Cancel. Yes checks the code, name, email and PAN, then packs the field values in a
' fixed order for the sp_b_teamleaderagent_create stored procedure, and on a "00" status it
' reloads and redisplays the saved record. The navigator and search both end in
' LD_FillAllControls, keyed by column 0 of DsAgentMaster or by the first piece of the search
' result. AddMode decides whether the code field is editable, and LoadFlag set to True turns off
' the name check on Leave.
Option Compare Text

Imports System.Text
Imports CCMService.Common
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ToolBar As LDToolBar
    ''' <summary>
    ''' Holds the rows the navigator walks through; column 0 of each row is the key passed to
    ''' LD_FillAllControls.
    ''' </summary>
    Dim DsAgentMaster As DataTable
    Dim LDComFun As LDcommonFunctions
    ''' <summary>
    ''' Compared against "Add" and "Modify"; it decides whether the code field is enabled and
    ''' whether the name is checked on Leave.
    ''' </summary>
    Private AddMode As String
    ''' <summary>
    ''' When True, ctxtTeamleaderagentname_Leave skips all of its checks.
    ''' </summary>
    Private LoadFlag As Boolean

    ''' <summary>
    ''' The message box result is compared with the DialogResult numbers: 6 is Yes (validate and
    ''' save), 7 is No (go back to editing) and 2 is Cancel (discard and reload).
    ''' </summary>
    Private Sub LD_SaveData() Handles Me.SaveRequested
        Dim MsgResult As String = DevExpress.XtraEditors.XtraMessageBox.Show("", "Customer Language Creation-" + Me.Text, MessageBoxButtons.YesNoCancel)
        If MsgResult = 6 Then
            ' The code is checked before the name, so only the first failing field takes focus on
            ' each attempt.
            If CheckSqlSpecialCharacters(ctxtTeamleaderagentcode.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentcode.Focus()
            Else
                ' AndAlso, together with the Nothing comparison, keeps Substring(0, 1) from
                ' running on a blank name, where it would throw.
                If ctxtTeamleaderagentname.Text.Trim <> Nothing AndAlso IsNumeric(ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                    Exit Sub
                End If
                If CheckSqlSpecialCharacters(ctxtTeamleaderagentname.Text) Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                ElseIf (ctxtEmailID.Text.Trim <> "" And LDComFun.LD_EmailCheck(ctxtEmailID.Text, False) = False) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid Email", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK)
                    ctxtEmailID.Focus()
                ElseIf (ctxtPanNumber.Text.Trim <> "" And LDcommonFunctions.LD_PANCheck(ctxtPanNumber.Text) = False) Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid PAN Number", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK)
                    ctxtPanNumber.Focus()
                Else
                    WaitForm.Instance("", Me) = True
                    ' The order of the Add calls fixes the position of each value handed to RunSP,
                    ' so inserting or moving a field shifts every value after it.
                    Dim lsParameter As New ArrayList
                    With lsParameter
                        .Add("pcTeamleaderagentcode")
                        .Add("" & AddMode)
                        .Add("" & ctxtTeamleaderagentcode.Text.Trim)
                        .Add("" & ctxtTeamleaderagentname.Text.Trim)
                        .Add("" & leBranchCode.Text.Trim)
                        .Add("" & leRegionCode.Text.Trim)
                        .Add("" & ctxtAddress1.Text.Trim)
                        .Add("" & ctxtAddress2.Text.Trim)
                        .Add("" & ctxtAddress3.Text.Trim)
                        .Add("" & leCityMast.Text.Trim)
                        .Add("" & leStateMast.Text.Trim)
                        .Add("" & ctxtPinCode.Text.Trim)
                        .Add("" & ctxtCountry.Text.Trim)

                        .Add("" & ctxtPhonenumber.Text.Trim)
                        .Add("" & ctxtFaxnumber.Text.Trim)
                        .Add("" & ctxtMobileNumber.Text.Trim)
                        .Add("pcSendSMS" & IIf(chkSendSMS.Checked = True, "1", "2"))
                        .Add("" & ctxtEmailID.Text.Trim)
                        .Add("" & ctxtContactPerson.Text.Trim)

                        .Add("" & leCityCode.Text.Trim)
                        .Add("" & leAgentCode.Text.Trim)
                        .Add("" & ctxtPanNumber.Text.Trim)

                        .Add("" & ctxtBankName.Text.Trim)
                        .Add("" & ctxtBranchName.Text.Trim)
                        .Add("" & ctxtAccountNumber.Text.Trim)
                        .Add("" & ctxtMICRCode.Text.Trim)

                        .Add("pcEmployeeStatus" & IIf(chkEmployee.Checked = True, "1", "2"))
                    End With
                    WaitForm.Instance("", Nothing) = False
                    Dim Msgarr() As String
                    ' The first two characters of the returned string are a status code: "00"
                    ' means success and the rest is the message to show.
                    Dim res As String = CCMDataAccess.RunSP("sp_b_teamleaderagent_create", lsParameter, pcLoginUserID, pcLoginSessionID, pcCompanyCodes(0), 1)
                    Msgarr = Split(res, "")
                    If res.Substring(0, 2) <> "00" Then
                        ' On failure the message shown is the first split element with its
                        ' two-character status removed.
                        DevExpress.XtraEditors.XtraMessageBox.Show(Msgarr(0).Substring(2), "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK)
                    Else
                        Dim MsgRes As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(res.Substring(2), "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK)
                        lsParameter.Clear()

                        ' The form is reloaded before it is refilled, so the saved record appears
                        ' with fresh data from the list.
                        Call LD_FormLoad()
                        Call LD_FillAllControls(ctxtTeamleaderagentcode.Text)

                        ToolBar.LD_EnableDisableToolBar(brMainMenu, "Process")
                        ' Locks the inputs and restores the "Process" toolbar state, leaving the
                        ' form read-only until the next edit.
                        LDComFun.LD_EnableChange(Me, False)
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If
        ElseIf MsgResult = 7 Then
            ' The code field stays locked in Modify mode because it identifies the record being
            ' changed. A new record stays in Add mode.
            If AddMode <> "Add" Then AddMode = "Modify"
            ' Reopens the inputs so the user can correct the record without losing what was typed.
            LDComFun.LD_EnableChange(Me, True)
            ctxtTeamleaderagentcode.Enabled = IIf(AddMode = "Add", True, False)
        ElseIf MsgResult = 2 Then
            LDComFun.LD_EnableChange(Me, False)
            ' Late-bound access to Tag and Enabled on each item: items tagged "Process" are
            ' switched off and all others on, restoring the browse state.
            For Each MenuItem As Object In brMainMenu.Items
                If MenuItem.Tag = "Process" Then
                    MenuItem.Enabled = False
                Else
                    MenuItem.Enabled = True
                End If
            Next
            Call LD_FormLoad()
            ' The first row is shown only when the reload returned rows, which keeps Rows(0) from
            ' throwing on an empty table.
            If DsAgentMaster.Rows.Count > 0 Then
                Call LD_FillAllControls(DsAgentMaster.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub LD_SearchData() Handles Me.SearchRequested
        Dim frmSearch As New frmCommonSearch
        frmSearch.pcSearchFormCap = ""
        Dim SearchSql As String = ""
        SearchSql = ""
        SearchSql += ""
        SearchSql += ""
        ' In this branch a random salt from Rnd is appended before encryption, and the statement
        ' is logged both before and after it is encrypted.
        If pcEncryptSqlFlag = "" Then
            pcSqlSalt = CStr(Rnd())
            SearchSql = SearchSql + "" + pcSqlSalt
            Logger.WriteLog(LogCategory.Debug, "" + SearchSql)
            SearchSql = CommonCryptoEngine.EncryptSql(SearchSql, "")
            Logger.WriteLog(LogCategory.Debug, "" + SearchSql)
        End If
        ' This decrypts the statement and keeps the first element of the split, which drops
        ' whatever was appended after the separator.
        If pcEncryptSqlFlag = "" Then
            SearchSql = CommonCryptoEngine.DecryptSql(SearchSql, "")
            Dim SqlParts() As String = Split(SearchSql, "")
            SearchSql = SqlParts(0)
        End If
        pcSearchReturnValue = ""
        With frmSearch
            .pcColWidth = ""
            .Height = 348
            .SearchSQL = SearchSql
            .SearchFiledsList = ""
            .ShowDialog(Me)
            ' The first field of the returned string is the key that fills the form; the navigator
            ' is then moved to the position the search form reports.
            Dim SearchResult() As String = Split(frmSearch.pcSearchRetString, "")
            Call LD_FillAllControls(SearchResult(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    ''' <summary>
    ''' The new row index is worked out from the current navigator position; any other button type
    ''' leaves the index unchanged.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim RowPos As Integer
        Dim CaseMode As String
        Try
            RowPos = DNFillDisplay.Position
            CaseMode = e.Button.ButtonType.ToString

            Select Case CaseMode
                Case "First" : RowPos = 0
                Case "Last" : RowPos = DsAgentMaster.Rows.Count - 1
                Case "Next" : RowPos = RowPos + 1
                Case "Prev" : RowPos = RowPos - 1
            End Select

            ' Out-of-range targets are ignored. With 5 rows, Last gives 4, but Next at position 4
            ' gives 5, so nothing is refilled.
            If (RowPos >= 0 And RowPos <= DsAgentMaster.Rows.Count - 1) Then
                Call LD_FillAllControls(DsAgentMaster.Rows(RowPos).Item(0).ToString)
            End If
        Catch ex As Exception
            Dim System_Info As Int32
            ' Reads a line number from the stack trace. System_Info stays 0 when there is no match
            ' or the match starts at index 0.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "(?<=in\s|at\s)(.*:line\s[0-9]+)") Then
                If (Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "(?<=in\s|at\s)(.*:line\s[0-9]+)").Index) > 0) Then
                    System_Info = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "(?<=:line\s)[0-9]+").Value)
                End If
            End If
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error happened : " + ex.Message + " in the Module: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " LineNo: " & System_Info, "Data Error")
        End Try
    End Sub

    Private Sub ctxtTeamleaderagentname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtTeamleaderagentname.Leave
        ' Validation runs only when LoadFlag is False and the form is in Add or Modify mode.
        If LoadFlag = False Then
            If AddMode = "Add" Or AddMode = "Modify" Then
                ' The empty check comes first so the Substring(0, 1) in the next branch always has
                ' a character to read.
                If ctxtTeamleaderagentname.Text.Trim = "" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Team Leader Agent Name Can Not Be Empty", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Focus goes back to the name field, so the user cannot leave it until the
                    ' name passes all three checks.
                    ctxtTeamleaderagentname.Focus()
                ElseIf IsNumeric(ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) Then
                    Dim result As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Team Leader Agent Name First Character Should not Be a Number", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                ElseIf CheckSqlSpecialCharacters(ctxtTeamleaderagentname.Text) = True Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Special Characters not allowed in Teamleader Agent Name", "Customer Language Creation-" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()
                End If
            End If
        End If
    End Sub
End Class
