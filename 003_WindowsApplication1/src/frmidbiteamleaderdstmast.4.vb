' Handles the team leader master form's save, search, record navigation and name-field checks,
' with string comparisons here ignoring case. A save request asks Yes, No or Cancel. Yes runs the
' field checks, sends the values to Insert_Array and then reloads the display and the saved
' record. No keeps editing, and Cancel clears and locks the form. The search and navigator
' handlers pass a record key to LD_FillControls. The shared mcMode sets which checks and editing
' states apply, and mbFillingDisplay turns off the name field's leave checks while it is set.
Option Compare Text

Imports CCMService.Common
Imports Devexpress.XtraEditors
Imports Devexpress.XTraBars
Imports System.Drawing.Printing

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim llToolBar As LDToolBar
    ''' <summary>
    ''' Records for the navigator, indexed by row position; column 0 of each row holds the key that
    ''' LD_FillControls takes.
    ''' </summary>
    Dim ldtfill As DataTable
    Dim lmcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Current intent, compared case-insensitively against the API_Apmaster intent constants.
    ''' </summary>
    Dim mcMode As String
    ''' <summary>
    ''' While True, the name field's Leave handler skips all its checks.
    ''' </summary>
    Dim mbFillingDisplay As Boolean

    ''' <summary>
    ''' Each check below shows its message, moves focus to the failing field and exits before any
    ''' data is sent, so only the first failing check is reported.
    ''' </summary>
    Private Sub LD_ProcessRecord() Handles Me.RecordActionRequested

        Dim lnResponse As String

        Dim lnRecordsAffected As String

        lnResponse = XtraMessageBox.Show(db_column_Mgr.ConfirmationMessage(API_Apmaster.Insert_intent), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.YesNoCancel)

        If lnResponse = DialogResult.Yes Then

            ' validations start here

            If LD_ValidatePrimaryKeyData(ctxtTeamleaderagentcode.Text) = True Then
                XtraMessageBox.Show(db_column_Mgr.ValidationMessage(db_column_Mgr.first_column_blank), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentcode.Focus()
                Exit Sub
            End If

            ' A string compared with Nothing in Visual Basic matches the empty string, so this
            ' guard keeps Substring(0, 1) from running on empty text.
            If ctxtTeamleaderagentname.Text.Trim <> Nothing Then
                ' A name whose first character is a digit is rejected, so "9abc" fails here while
                ' "abc9" passes.
                If IsNumeric(ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) = True Then
                    Dim lnmessage As DialogResult
                    lnmessage = XtraMessageBox.Show(db_column_Mgr.ValidationMessage(db_column_Mgr.first_letter_num), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim lnfocus As Boolean
                    lnfocus = ctxtTeamleaderagentname.Focus
                    Exit Sub
                End If
            End If

            If LD_ValidatePrimaryKeyData(ctxtTeamleaderagentname.Text) = True Then
                XtraMessageBox.Show(db_column_Mgr.ValidationMessage(db_column_Mgr.second_column_blank), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim lnfocus As Boolean
                lnfocus = ctxtTeamleaderagentname.Focus
                Exit Sub
            End If

            ' The e-mail and PAN fields are optional: each format check runs only when the trimmed
            ' text is non-empty.
            If ctxtEmailID.Text.Trim <> "" And lmcommonFunctions.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                Dim lnmessage As DialogResult
                lnmessage = XtraMessageBox.Show(db_column_Mgr.AppMessages(gnAppCode, LogLevel.INVALID_EMAIL), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If
            If ctxtPanNumber.Text.Trim <> "" And LDcommonFunctions.LD_PANCheck(ctxtPanNumber.Text) = False Then
                Dim lnmessage As DialogResult
                lnmessage = XtraMessageBox.Show(db_column_Mgr.AppMessages(gnAppCode, LogLevel.INVALID_PAN), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK)
                Dim lnfocus As Boolean
                lnfocus = ctxtPanNumber.Focus
                Exit Sub
            End If
            ' validations end here

            ' on insert
            Dim lnfields As New ArrayList

            ' Values are identified only by their position in this list, so reordering or removing
            ' an Add call changes which value lands where in Insert_Array.
            lnfields.Add("1")
            lnfields.Add(mcMode)

            lnfields.Add(ctxtTeamleaderagentcode.Text.Trim)
            lnfields.Add(ctxtTeamleaderagentname.Text.Trim)

            lnfields.Add(leBranchCode.Text.Trim)

            lnfields.Add(leRegionCode.Text.Trim)
            lnfields.Add(ctxtAddress1.Text.Trim)
            lnfields.Add(ctxtAddress2.Text.Trim)
            lnfields.Add(ctxtAddress3.Text.Trim)

            lnfields.Add(leCityMast.Text.Trim)
            lnfields.Add(leStateMast.Text.Trim)
            lnfields.Add(ctxtPinCode.Text.Trim)
            lnfields.Add(ctxtCountry.Text.Trim)
            lnfields.Add(ctxtPhonenumber.Text.Trim)
            lnfields.Add(ctxtFaxnumber.Text.Trim)
            lnfields.Add(ctxtMobileNumber.Text.Trim)
            ' The two check boxes become "A" when checked and "IA" when not, each prefixed with a
            ' single quote.
            lnfields.Add("'" & IIf(chkSendSMS.Checked, "A", "IA"))
            lnfields.Add(ctxtEmailID.Text.Trim)
            lnfields.Add(ctxtContactPerson.Text.Trim)
            lnfields.Add(leCityCode.Text.Trim)
            lnfields.Add(leAgentCode.Text.Trim)
            lnfields.Add(ctxtPanNumber.Text.Trim)
            lnfields.Add(ctxtBankName.Text.Trim)
            lnfields.Add(ctxtBranchName.Text.Trim)
            lnfields.Add(ctxtAccountNumber.Text.Trim)
            lnfields.Add(ctxtMICRCode.Text.Trim)
            lnfields.Add("'" & IIf(chkEmployee.Checked, "A", "IA"))

            lnRecordsAffected = Insert_Array("ldteam", lnfields, gcConnectionString, gcDatabaseType, gcUserInfo(0), 1)
            Dim lcresults As String()
            lcresults = Split(lnRecordsAffected, delimeter, , CompareMethod.Text)

            ' The first two characters of the result are a status code. On failure, the first
            ' delimiter-separated part is shown without those characters. On success, the whole
            ' text after them is shown.
            If lnRecordsAffected.Substring(0, 2) <> gcSuccessCode Then
                Dim lnmessage As DialogResult
                lnmessage = XtraMessageBox.Show(lcresults(0).Substring(2), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK)
            Else
                Dim lnmessage As DialogResult
                lnmessage = XtraMessageBox.Show(lnRecordsAffected.Substring(2), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK)
                lnfields.Clear()
                LD_FillDisplay()
                ' Reloads using the code just saved, so the form shows that record and the toolbar
                ' switches to its edit state.
                LD_FillControls(ctxtTeamleaderagentcode.Text)
                llToolBar.LD_EnableDisableToolBar(brMainMenu, toolbar_edit_intent)

                lmcommonFunctions.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True

            End If

        ElseIf lnResponse = DialogResult.No Then

            ' Answering No leaves the form editable so the user can keep changing the values
            ' before trying again.
            lmcommonFunctions.LD_EnableChange(Me, True)
            ' This reads mcMode before the next line may set it to Update. The code box stays
            ' editable only when the form was in insert mode.
            ctxtTeamleaderagentcode.Enabled = IIf(mcMode = API_Apmaster.Insert_intent, True, False)
            mcMode = IIf(mcMode = API_Apmaster.Insert_intent, API_Apmaster.Insert_intent, API_Apmaster.Update_intent)

        ElseIf lnResponse = DialogResult.Cancel Then

            ' Cancel drops the edits, forces update mode, locks the controls and turns off only
            ' the toolbar buttons tagged with the edit intent.
            mcMode = API_Apmaster.Update_intent
            lmcommonFunctions.LD_ClearControls(Me)
            lmcommonFunctions.LD_EnableChange(Me, False)

            For Each ltbuttons As Object In brMainMenu.Items
                If ltbuttons.Tag = toolbar_edit_intent Then
                    ltbuttons.Enabled = False
                Else
                    ltbuttons.Enabled = True
                End If

            Next

            LD_FillDisplay()
            ' The row count check avoids indexing an empty table when no records remain to show.
            If ldtfill.Rows.Count > 0 Then
                LD_FillControls(ldtfill.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub LD_SearchRecord() Handles Me.SearchRequested
        Dim frmsearch As New frmCommonSearch
        frmsearch.pcSearchFormCap = "Search Form"
        Dim lcsearchstring As String = ""
        ' Rows with activestate 'D' are excluded from the search list.
        lcsearchstring = lcsearchstring & " select teamldRid,teamleaderagentcode,teamleaderagentnam,teambranchcode "
        lcsearchstring = lcsearchstring & "from ldteam where  activestate<>'D'"

        If Application_User_Sql_Encrption = "Y" Then
            Dim lbRandom(3) As Byte
            Using lrngRandom As New System.Security.Cryptography.RNGCryptoServiceProvider()
                lrngRandom.GetBytes(lbRandom)
            End Using
            ' Four random bytes read as an unsigned integer and divided by UInteger.MaxValue give
            ' a value from 0 to 1. Bytes that read as UInteger.MaxValue give "1", and all zero
            ' bytes give "0".
            gcPipeRandom = CStr(BitConverter.ToUInt32(lbRandom, 0) / UInteger.MaxValue)
            lcsearchstring = lcsearchstring & gcPipe & gcPipeRandom
            Logger.WriteLog(LogCategory.INFORMATION, "User Pipe Value    " & lcsearchstring)
            lcsearchstring = CommonCryptoEngine.EncryptSql(lcsearchstring, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.INFORMATION, "Encrypt Sql    " & lcsearchstring)
        End If

        ' After decryption, the text is split on gcPipe and only the part before the first pipe is
        ' kept, which removes the random suffix added above.
        If Application_User_Sql_Encrption = "Y" Then
            lcsearchstring = CommonCryptoEngine.DecryptSql(lcsearchstring, "<SQL_DECRYPTION_KEY>")

            Dim lcresults As String()
            lcresults = Split(lcsearchstring, gcPipe, , CompareMethod.Text)

            lcsearchstring = lcresults(0)
        End If

        ' Cleared before the dialog opens, so no result from an earlier search carries over.
        gcSearchResult = ""
        With frmsearch
            ' A width of 0 hides the first and last of the four columns.
            .pcColWidth = "0,250,250,0"
            .Height = 348
            .SearchSQL = lcsearchstring
            .SearchFiledsList = "branchRid,branchcode,branchname,branchregion"
            Dim lnresdialog As DialogResult
            lnresdialog = .ShowDialog(Me)
            ' The returned string is split on Chr(2), and its first part is taken as the key of
            ' the chosen record.
            Dim result As String() = Split(frmsearch.pcSearchRetString, Chr(2), , CompareMethod.Text)
            LD_FillControls(result(0))
            ' Syncs the navigator with the search result so the next Next or Prev moves from the
            ' chosen row.
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    Private Sub DNFillDisplay_NavigatorButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnPos As Integer

            lnPos = DNFillDisplay.Position

            Dim lnNavigator As String
            lnNavigator = e.Button.ButtonType.ToString

            ' Button types other than these four leave lnPos at the current position, which
            ' reloads the current row.
            Select Case lnNavigator

                Case NavigatorButtonType.First.ToString
                    lnPos = 0

                Case NavigatorButtonType.Last.ToString
                    lnPos = ldtfill.Rows.Count - 1

                Case NavigatorButtonType.Next.ToString
                    lnPos = lnPos + 1

                Case NavigatorButtonType.Prev.ToString
                    lnPos = lnPos - 1

            End Select

            ' Moves past either end are ignored. With 5 rows at position 4, Next gives 5, which
            ' fails 5 <= 4, so the display stays put.
            If lnPos >= 0 And lnPos <= ldtfill.Rows.Count - 1 Then
                LD_FillControls(ldtfill.Rows(lnPos).Item(0).ToString)
            End If

        Catch ex As Exception
            LD_MessageBox(ex, Me)
        End Try
    End Sub

    Private Sub ctxtTeamleaderagentname_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtTeamleaderagentname.Leave
        If mbFillingDisplay = False Then
            ' Checks run only in insert or view mode, so leaving the field in other modes raises
            ' no message.
            If mcMode = API_Apmaster.Insert_intent Or mcMode = API_Apmaster.View_intent Then
                ' Checking for empty text first is needed because the next branch's Substring(0,
                ' 1) would throw on an empty string.
                If ctxtTeamleaderagentname.Text.Trim = "" Then
                    XtraMessageBox.Show(db_column_Mgr.ValidationMessage(db_column_Mgr.second_column_empty), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim lnfocus As Boolean
                    lnfocus = ctxtTeamleaderagentname.Focus
                ElseIf IsNumeric(ctxtTeamleaderagentname.Text.Trim.Substring(0, 1)) = True Then
                    Dim lnmessage As DialogResult
                    lnmessage = XtraMessageBox.Show(db_column_Mgr.ValidationMessage(db_column_Mgr.first_letter_num), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim lnfocus As Boolean
                    lnfocus = ctxtTeamleaderagentname.Focus
                ElseIf LD_ValidatePrimaryKeyData(ctxtTeamleaderagentname.Text) = True Then
                    XtraMessageBox.Show(db_column_Mgr.ValidationMessage(db_column_Mgr.second_column_blank), db_column_Mgr.AppMessages(gnAppCode, LogLevel.MSG_CAP) & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtTeamleaderagentname.Focus()

                End If
            End If
        End If

    End Sub

End Class
