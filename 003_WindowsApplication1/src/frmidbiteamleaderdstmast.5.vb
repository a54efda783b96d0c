' Validates the team leader agent code on a DevExpress master form and routes F1 presses on its
' input controls to context help. When the code box loses focus in EDIT status, the code is
' checked for blank, then for format, then for uniqueness against pmaster. The first failed check
' shows an error and returns focus to the box. Both handlers read the form-level edit status and
' the event-suppression flag. Option Compare Text makes the string comparisons in this file
' case-insensitive, so a tag of "text" or a status of "edit" still matches.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current form mode; the Leave validation runs only when this equals "EDIT".
    ''' </summary>
    Dim lcFormEditStatus As String
    ''' <summary>
    ''' When True, the Leave handler returns at once without validating.
    ''' </summary>
    Dim lmEvtDisable As Boolean

    ''' <summary>
    ''' Picks a help topic from the control's Tag string, with the help file looked up next to the
    ''' executable. Keys other than F1, and tags that match no case, do nothing. Errors go to
    ''' ProcessError rather than being raised out of the key event.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leRegionCode.KeyDown, ctxtPanNumber.KeyDown, leBranchCode.KeyDown, leCityCode.KeyDown, ctxtTeamleaderagentcode.KeyDown, ctxtPinCode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown, chkEmployee.KeyDown, ctxtMICRCode.KeyDown, ctxtBranchName.KeyDown, ctxtAccountNumber.KeyDown, ctxtBankName.KeyDown, chkSendSMS.KeyDown, ctxtEmailID.KeyDown, ctxtMobileNumber.KeyDown, ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case CType(sender, Object).Tag
                    Case "TEXT"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8159")
                    Case "NUMERIC"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8168")
                    Case "DATE"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8177")
                    Case "LOOKUP"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8186")
                    Case "RADIO"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8195")
                    Case "COMBO"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8204")
                    ' These three tag values share one help topic.
                    Case "LOOKUP2", "CONTROL_TYPE_7B", "CONTROL_TYPE_7C"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8213")
                    Case "DATE"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8222")
                    Case "LOOKUPDAILOG"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "8231")
                    Case "CONTROL_TYPE_10"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_10")
                    Case "CONTROL_TYPE_11"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_11")
                    Case "CONTROL_TYPE_12"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_12")
                    Case "CONTROL_TYPE_13"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_13")
                    Case "CONTROL_TYPE_14"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_14")
                    Case "CONTROL_TYPE_15"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_15")
                    Case "CONTROL_TYPE_16"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_16")
                    Case "CONTROL_TYPE_17"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_17")
                    Case "CONTROL_TYPE_18"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_18")
                    Case "CONTROL_TYPE_19"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_19")
                    Case "CONTROL_TYPE_20"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_20")
                    Case "CONTROL_TYPE_21"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_21")
                    Case "CONTROL_TYPE_22"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "HELP_TOPIC_22")
                End Select
            End If
        Catch ex As Exception
            ' Any failure while opening help is reported through ProcessError, so the keystroke
            ' never crashes the form.
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the three checks in order and stops at the first failure, so each leave shows at most
    ''' one message. The blank test comes first, and because of Trim a code made only of spaces
    ''' counts as empty.
    ''' </summary>
    Private Sub ctxtTeamleaderagentcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtTeamleaderagentcode.Leave
        If lmEvtDisable Then Exit Sub

        If lcFormEditStatus <> "EDIT" Then Exit Sub
        If ctxtTeamleaderagentcode.Text.ToString.Trim = "" Then
            XtraMessageBox.Show("Team leader agent code should not be empty.", "Message - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtTeamleaderagentcode.Focus()
            Exit Sub
        End If
        If (TeamLeaderAgentDSTCodeEmpty(ctxtTeamleaderagentcode.Text)) = True Then
            XtraMessageBox.Show("Invalid team leader agent code format.", "Message - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtTeamleaderagentcode.Focus()
            Exit Sub
        End If
        ' A False result means the code already exists. The check has already shown its message,
        ' so only focus is reset here.
        If TeamLeaderAgentDSTCodeExist(ctxtTeamleaderagentcode.Text) = False Then
            ctxtTeamleaderagentcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no pmaster row has this team leader id. Returns False, after showing an
    ''' error and focusing the code box, when at least one row does. The Leave handler uses this as
    ''' its final uniqueness step.
    ''' </summary>
    Public Function TeamLeaderAgentDSTCodeExist(ByVal cTeamLeaderDSTCode As String) As Boolean
        Dim ds As DataTable
        Dim lcSqlQuery As Object
        Dim lcOraErrMessage As String = ""

        lcSqlQuery = ""
        lcSqlQuery = lcSqlQuery & "SELECT pmaster.teamleaderid TeamLeaderAgentDST FROM pmaster with(nolock) WHERE "
        ' The code is trimmed and each single quote is doubled before it goes into the literal, so
        ' O'Neil becomes 'O''Neil'. isnull turns a NULL teamleaderid into an empty string before
        ' the comparison.
        lcSqlQuery = lcSqlQuery & ("isnull(pmaster.teamleaderid,'') = '" & cTeamLeaderDSTCode.Trim.Replace("'", "''") & "'")
        ds = ClsDB.GetDataTable(lcSqlQuery, gcConnectionString, gcDbUser, gaDbServer(0), lcOraErrMessage, ConnectionStatus)
        ' Only when ConnectionStatus is "1" is the query logged, with a random number appended
        ' after a semicolon, in plain and then encrypted form. The lookup result in ds is not
        ' affected by this block.
        If ConnectionStatus = "1" Then
            gcRandomCheck = Rnd()
            lcSqlQuery = lcSqlQuery & (";" & gcRandomCheck)
            Logger.WriteLog(LogCategory.Insert, "Condition Query :" & lcSqlQuery)
            lcSqlQuery = CommonCryptoEngine.EncryptSql(lcSqlQuery, "<ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Insert, "En-Condition Query :" & lcSqlQuery)
        End If

        ' Any matching row, even a single one, counts as a duplicate.
        If ds.Rows.Count > 0 Then 'UNIQUE CHECK
            XtraMessageBox.Show("Team leader agent code already exists.", "Message - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtTeamleaderagentcode.Focus()
            Return False
        Else
            Return True
        End If
    End Function
End Class
