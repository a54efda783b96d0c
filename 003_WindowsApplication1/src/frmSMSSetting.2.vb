' Handles the SMS settings form's toolbar events, with the form state kept in pcFormState and the
' next sender id in pcDbId. Add clears and unlocks the fields, hides Add and Delete, and computes
' the next sender id. Search lets the user pick a sender id in a browse dialog and refills the
' form from it. Save sends the field values to the server as a list of name-value strings. Cancel
' returns the form to search mode. The delete event is the only handler here that lets the form
' close: FormClosing cancels every close until plBlnUnloadCancel is set. When gServerType is "O",
' each query is salted and encrypted before it is sent.
Option Compare Text

Imports CCMService.Entity
Imports System.Runtime.InteropServices
Imports LdSchil.DataGrid
Imports CCMService.Common
Imports CCMService.Authentication.v1

Partial Public Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private lcobjToolBar As LDToolBar
    Private ldtbSMSsettings As DataTable
    Private lcobjLDcommonFunctions As LDcommonFunctions
    Private pcFormState As String
    Private plBlnUnloadCancel As Boolean
    Private pnServiceId As Integer
    Private pcDbId As String

    Private Event ProSaveFrm As ProSaveFrmEventHandler
    Private Event ProDeleteFrm As ProDeleteFrmEventHandler
    Private Event proSearchFrm As proSearchFrmEventHandler

    Private Sub frmSMSSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The close is cancelled while plBlnUnloadCancel is False, and only the delete handler
        ' below sets it True; ProDisableReports still runs when the close is cancelled.
        If plBlnUnloadCancel = False Then
            e.Cancel = True
        End If

        ProDisableReports()

    End Sub

    Private Sub frmSMSSetting_ProAddFrm() Handles Me.ProAddFrm
        Try
            lcobjLDcommonFunctions.LD_ClearControls(Me)
            pcFormState = LDStringConst.gcAddState
            lcobjLDcommonFunctions.LD_EnableChange(Me, True)
            lcobjToolBar.LD_EnableDisableToolBar(BrMainMenu, LDStringConst.gcEnableSaveMode)

            ' In add mode, the Add and Delete buttons are hidden so that the user can only save or
            ' cancel the new record.
            For Each lcbarItem In BrMainMenu.Items
                If lcbarItem.Name = LDStringConst.tAdd Or lcbarItem.Name = LDStringConst.tDelete Then
                    lcbarItem.Visible = False
                End If
            Next

            ' pcDbId is computed when the form enters add mode, before the user starts typing.
            pfrSMSSetingsAutoSerial()
            ctxtProviderLink.Focus()

        Catch ex As Exception
            ClientExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmSMSSetting_proSearchFrm() Handles Me.proSearchFrm
        Try

            Dim frmBrowse As New FrmCommonBrowse
            Dim pccommonQuery As String = ""

            ' The query returns the sender ids of every MProgSettings row whose provider link
            ' matches any provider link held by company gParentId.
            pccommonQuery = pccommonQuery & "SELECT msgsenderid "
            pccommonQuery = pccommonQuery & " FROM MProgSettings"
            pccommonQuery = pccommonQuery & " WHERE cProviderlink  IN"
            pccommonQuery = pccommonQuery & " (SELECT cProviderlink "
            pccommonQuery = pccommonQuery & " FROM MProgSettings"
            pccommonQuery = pccommonQuery & " WHERE iCompanyId = " & gParentId & ")"

            ' For server type "O", a random number from Rnd is appended after a colon, and the
            ' whole string is then encrypted. Both the plain and the encrypted text are written to
            ' the debug log.
            If gServerType = "O" Then
                gcRandomNo = CStr(Rnd())
                pccommonQuery = pccommonQuery & ":" & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, "Before Encryption Query.." & pccommonQuery)
                pccommonQuery = CommonCryptoEngine.EncryptSql(pccommonQuery, "<SQL-ENCRYPTION-KEY>")
                Logger.WriteLog(LogCategory.Debug, "After Encryption Query.." & pccommonQuery)
            End If

            With frmBrowse
                .pcBrowFormCap = Me.Text
                .Width = 500
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = pccommonQuery
                .pcBrowseInputString = "msgsenderid"
                .ShowDialog(Me)
                ' An empty return string means the user picked nothing, so the form is left as it
                ' was.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
            End With

            pfrSMSSettingsRefill(frmBrowse.pcBrowRetString)

        Catch ex As Exception
            ClientExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmSMSSetting_ProSaveFrm() Handles Me.ProSaveFrm
        '//====================================== SaveParamterDetails ======================================

        Dim lcSMSsettingsinsStrct As New ArrayList()
        Dim cResponseStr As String
        Try

            ' A blank provider link stops the save with a message before any confirmation or
            ' server call.
            If ctxtProviderLink.Text.Trim <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(LDMessageConst.gcConfSaveMessage, LDLabelControls.gcApplication & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    WaitForm.Instance("Saving settings...", Me) = True
                    ' The state must be set before the list is built, because the second entry
                    ' joins the table name to pcFormState.
                    pcFormState = LDStringConst.gcSaveState
                    '//====================================== SaveGeneralDetails(Master) ======================================

                    With lcSMSsettingsinsStrct
                        ' The list order is: the action first, then table plus state, then service
                        ' id, then each field name joined by LDStringConst.c_ to its trimmed text.
                        ' For example, pnServiceId 5 gives iServiceId, c_ and "5" concatenated.
                        .Add(LDStringConst.tSave)
                        .Add(LDTableConst.tSMSsettings & LDStringConst.c_ & pcFormState)
                        .Add(LDFieldConst.iServiceId & LDStringConst.c_ & pnServiceId)
                        .Add(LDFieldConst.cProviderlink & LDStringConst.c_ & ctxtProviderLink.Text.ToString.Trim)
                        .Add(LDFieldConst.cusername & LDStringConst.c_ & ctxtUserCaption.Text.ToString.Trim)
                        .Add(LDFieldConst.cUserId & LDStringConst.c_ & ctxtUserID.Text.ToString.Trim)
                        .Add(LDFieldConst.cPwdCaptn & LDStringConst.c_ & ctxtPasswdCaption.Text.ToString.Trim)
                        .Add(LDFieldConst.cPassword & LDStringConst.c_ & ctxtPassword.Text.ToString.Trim)
                        .Add(LDFieldConst.cPhoneCaptn & LDStringConst.c_ & ctxtPhoneCaption.Text.ToString.Trim)
                        .Add(LDFieldConst.cMsgCaptn & LDStringConst.c_ & ctxtMsgCaption.Text.ToString.Trim)
                        .Add(LDFieldConst.cflashCaptn & LDStringConst.c_ & ctxtFlashCaption.Text.ToString.Trim)
                        .Add(LDFieldConst.cFlashmsg & LDStringConst.c_ & ctxtFlashMsg.Text.ToString.Trim)
                        .Add(LDFieldConst.msgsenderid & LDStringConst.c_ & ctxtMsgSender.Text.ToString.Trim)
                    End With

                    cResponseStr = UpdaterecordToDBbystring(LDStringConst.tblSMSSettings, lcSMSsettingsinsStrct, gcClientUserId, gcClientToken, gcClientKeys(0), 1)

                    WaitForm.Instance("Saved", Nothing) = False

                    ' The first two characters of the reply are the status code, and the trimmed
                    ' remainder is shown to the user. A reply shorter than two characters makes
                    ' Substring throw, so control goes to the Catch block.
                    If cResponseStr.Substring(0, 2) <> LDStringConst.gcSuccess Then
                        Dim lnDlgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Trim(cResponseStr.Substring(2)), LDLabelControls.gcApplication & Me.Text, MessageBoxButtons.OK)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(cResponseStr.Substring(2)), LDLabelControls.gcApplication & Me.Text, MessageBoxButtons.OK)
                        lcSMSsettingsinsStrct.Clear()

                        ' The form is reset only after a successful save, so a failed save keeps
                        ' the user's input for another try.
                        pfrResetSMSSettings()

                    End If
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Plase Enter cProviderlink value...!!!!", LDLabelControls.gcApplication & Me.Text, MessageBoxButtons.OK)

            End If
        Catch ex As Exception
            ' The wait form is hidden here too, because the exception may come after it was shown.
            WaitForm.Instance("Saved", Nothing) = False
            ClientExceptionMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Cancel works only when ldtbSMSsettings holds rows; otherwise it shows the no-data message
    ''' and changes nothing. It re-enables editing, switches the toolbar to search mode and hides
    ''' Add and Delete again.
    ''' </summary>
    Private Sub pfrSMSSettings() Handles Me.proCancelrm
        '//====================================== ResetParamterDetails ======================================
        Dim litval As Boolean
        Try
            If ldtbSMSsettings.Rows.Count > 0 Then
                pcFormState = LDStringConst.gcClearState
                lcobjLDcommonFunctions.LD_EnableChange(Me, True)
                lcobjToolBar.LD_EnableDisableToolBar(BrMainMenu, LDStringConst.gcEnableSearchMode)
                For Each lcbarItem In BrMainMenu.Items
                    If lcbarItem.Name = LDStringConst.tAdd Or lcbarItem.Name = LDStringConst.tDelete Then
                        lcbarItem.Visible = False
                    End If
                Next


                litval = ctxtProviderLink.Focus()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(LDMessageConst.gcNoData, LDLabelControls.gcApplication + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ClientExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a select-all query on the SMS settings table, encrypted as in search, and derives the
    ''' next sender id from the first row only. Worked example: a msgsenderid of "41" becomes 42,
    ''' which is stored back into the String pcDbId as "42"; a blank or non-numeric value, or no
    ''' rows at all, gives 1.
    ''' </summary>
    Private Sub pfrSMSSetingsAutoSerial()
        Try
            Dim ldtparaset As New DataTable
            Dim pcListOptionStr As String = ""
            Dim pcResponseStr As String = ""
            pcListOptionStr = ""
            pcListOptionStr = pcListOptionStr & LDQueryConst.qSelectAll
            pcListOptionStr = pcListOptionStr & LDQueryConst.qFrom & LDTableConst.tblSMSSettings

            If gServerType = "O" Then
                gcRandomNo = CStr(Rnd())
                pcListOptionStr = pcListOptionStr & ":" & gcRandomNo
                Logger.WriteLog(LogCategory.Debug, "Before Encryption Query.." & pcListOptionStr)
                pcListOptionStr = CommonCryptoEngine.EncryptSql(pcListOptionStr, "<SQL-ENCRYPTION-KEY>")
                Logger.WriteLog(LogCategory.Debug, "After Encryption Query.." & pcListOptionStr)
            End If

            ldtparaset = GetExistingFromDBbystring(pcListOptionStr, gcClientUserId, gcClientToken, gcClientKeys(0), pcResponseStr, gServerType)

            If ldtparaset.Rows.Count > 0 Then
                pcDbId = ldtparaset.Rows(0)("msgsenderid").ToString.Trim


                ' Or evaluates both sides, and IsNumeric on an empty string is False, so either
                ' test alone sends a blank id to 1.
                If pcDbId.ToString = "" Or Not IsNumeric(pcDbId) Then
                    pcDbId = 1
                Else
                    pcDbId = pcDbId + 1
                End If
            Else
                pcDbId = 1
            End If
        Catch ex As Exception
            ClientExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After the user confirms, the form tears itself down. plBlnUnloadCancel must be set before
    ''' Close is called, or FormClosing would cancel the close.
    ''' </summary>
    Private Sub frmSMSSetting_ProDeleteFrm() Handles Me.ProDeleteFrm

        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(LDMessageConst.gcConfDelMessage, LDLabelControls.gcApplication & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                plBlnUnloadCancel = True
                lcobjLDcommonFunctions = Nothing
                lcobjToolBar = Nothing
                ldtbSMSsettings = Nothing
                ' Re-enables the main menu entries, including this form's own SMS Setting item, so
                ' that they can be chosen again after the form is gone.
                frmMainMenu.mnucompparameter.Enabled = True
                frmMainMenu.mnCompany.Enabled = True
                frmMainMenu.mnumandatory.Enabled = True
                frmMainMenu.mnuResetDisplay.Enabled = True
                frmMainMenu.mnuSMSSetting.Enabled = True

                ' Dispose runs before Close, so Close is called on an already disposed form.
                Me.Dispose(True)
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Close()
            End If
        Catch ex As Exception
            ClientExceptionMessage(ex, Me)
        End Try

    End Sub

End Class
