' Handles the save, search and record-navigation events of a master-record form. A save asks the
' user how to proceed, then checks the code, name and e-mail boxes. It packs every field into a
' "NAME=value" list behind a procedure tag and passes that list to LD_CallSP_Ins, then redisplays
' the saved code when the call succeeds. Search opens a common search dialog and shows the record
' the user picks. The Cancel branch and the navigator both read keys from column 0 of
' dtFillDetails. pcCurSaveMode carries the mode set elsewhere into each save call.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    Private oLDToolBar As LDToolBar
    Private dtFillDetails As DataTable
    Private oCommon As LDcommonFunctions
    ''' <summary>
    ''' Sent as MODEL_NO on every save and reset to gc_StrNull when the user cancels.
    ''' </summary>
    Private pcCurSaveMode As String

    Private Sub TBrMainMenu_Click() Handles Me.SaveClicked
        Dim pcAns As String
        ' The String answer is compared with DialogResult values through implicit conversion. Yes
        ' validates and saves, No returns to editing, and Cancel discards the input and reloads.
        pcAns = XtraMessageBox.Show(gc_MsgInpNext, gc_MsgTitleInput & Text, MessageBoxButtons.YesNoCancel)
        If pcAns = Windows.Forms.DialogResult.Yes Then
            If LD_Check_Blanks(ctxtDSACode.Text) = True Then
                XtraMessageBox.Show(gc_MsgMastKey, gc_MsgTitleInput & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSACode.Focus()
            Else
                ' An empty trimmed name skips the first-character digit test, so Substring(0, 1)
                ' never runs on an empty string. The blank name is then caught by the check at 31.
                If ctxtDSAName.Text.Trim = Nothing Then
                ElseIf IsNumeric(ctxtDSAName.Text.Trim.Substring(0, 1)) Then
                    Dim pcAns1 As DialogResult
                    pcAns1 = XtraMessageBox.Show(gc_MsgFirstNonInt, gc_MsgTitleInput & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSAName.Focus()
                    Exit Sub
                End If

                If LD_Check_Blanks(ctxtDSAName.Text) = True Then
                    Dim pcAns1 As DialogResult
                    pcAns1 = XtraMessageBox.Show(gc_MsgMastVer, gc_MsgTitleInput & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSAName.Focus()
                Else
                    ' An empty e-mail box is accepted, and only a non-empty address goes through
                    ' LD_EmailCheck.
                    If ctxtEmailID.Text.Trim <> "" And oCommon.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                        Dim pcAns1 As DialogResult
                        pcAns1 = XtraMessageBox.Show(gc_MsgEmailFailed, gc_MsgTitleInput & Text, MessageBoxButtons.OK)
                        ctxtEmailID.Focus()
                    Else
                        WaitForm.Instance("OpacityTran", Me) = True
                        Dim sOutValueList As ArrayList = New ArrayList
                        With sOutValueList
                            ' The first entry names the procedure, and each later entry is a
                            ' KEY=value pair built from a trimmed control value.
                            .Add("INS_ID_BID_SAMAST")
                            .Add("MODEL_NO=" & pcCurSaveMode)
                            .Add("CODE_N=" & ctxtDSACode.Text.Trim)
                            .Add("DSA_NAME=" & ctxtDSAName.Text.Trim)
                            .Add("BRANCH_CODE=" & leBranchCode.Text.Trim)
                            .Add("REGION_CODE=" & leRegionCode.Text.Trim)
                            .Add("ADDRESS1=" & ctxtAddress1.Text.Trim)
                            .Add("ADDRESS2=" & ctxtAddress2.Text.Trim)
                            .Add("ADDRESS3=" & ctxtAddress3.Text.Trim)
                            .Add("CITY=" & leCityMast.Text.Trim)
                            .Add("STATE=" & leStateMast.Text.Trim)
                            .Add("PINCODE=" & ctxtPinCode.Text.Trim)
                            .Add("COUNTRY=" & ctxtCountry.Text.Trim)
                            .Add("PHONE_NO=" & ctxtPhonenumber.Text.Trim)
                            .Add("FAX_NO=" & ctxtFaxnumber.Text.Trim)
                            .Add("MOBILE_NO=" & ctxtMobileNumber.Text.Trim)
                            ' The SMS check box is sent as "Y" or "N".
                            .Add("SEND_SMS_YN=" & IIf(chkSendSMS.Checked = True, "Y", "N"))
                            .Add("EMAIL_ID=" & ctxtEmailID.Text.Trim)
                            .Add("CONTACT_PERSON=" & ctxtContactPerson.Text.Trim)
                        End With

                        WaitForm.Instance("OpacityTran", Nothing) = False
                        Dim pout As String
                        ' The result string starts with a two-character status code. When that
                        ' code equals gc_SuccessCd, the rest of the string is the message shown to
                        ' the user.
                        pout = LD_CallSP_Ins(gc_FlxCallSP, sOutValueList, gc_UserID, gc_SessionID, gc_DBConnect(0), 1)
                        Dim SBSID() As String = Split(pout, gc_ChrTlt, -1, CompareMethod.Text)
                        If pout.Substring(0, 2) = gc_SuccessCd Then
                            Dim pcAns1 As DialogResult
                            pcAns1 = XtraMessageBox.Show(pout.Substring(2), gc_MsgTitleInput & Text, MessageBoxButtons.OK)
                            sOutValueList.Clear()
                            ' The form is reinitialised and then refilled from the code box. After
                            ' that, the toolbar moves to its gc_Nxt state and the controls are
                            ' locked again.
                            LD_INITLaizeForm()
                            LD_FillDisplay(ctxtDSACode.Text)
                            oLDToolBar.LD_EnableDisableToolBar(brMainMenu, gc_Nxt)
                            oCommon.LD_EnableChange(Me, False)
                            DNFillDisplay.Enabled = True
                        Else
                            ' On failure the result is split on gc_ChrTlt. The first piece, minus
                            ' its two-character code, is shown as the error.
                            XtraMessageBox.Show(SBSID(0).Substring(2), gc_MsgTitleInput & Text, MessageBoxButtons.OK)
                        End If

                    End If
                End If


            End If
        ElseIf pcAns = Windows.Forms.DialogResult.No Then
            oCommon.LD_EnableChange(Me, True)
            ' The code box stays editable only when the mode is gc_StrEdit. The mode is kept so
            ' the next save still sends it.
            ctxtDSACode.Enabled = IIf(pcCurSaveMode = gc_StrEdit, True, False)
        ElseIf pcAns = Windows.Forms.DialogResult.Cancel Then
            pcCurSaveMode = gc_StrNull
            oCommon.LD_ClearControls(Me)
            oCommon.LD_EnableChange(Me, False)

            ' Every toolbar item except the one named gc_Nxt is re-enabled.
            For Each item In brMainMenu.Items
                If item.Name = gc_Nxt Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next

            LD_INITLaizeForm()
            ' The row-count guard keeps Rows(0) from being read when the table is empty. Otherwise
            ' the first row's key is redisplayed.
            If dtFillDetails.Rows.Count > 0 Then
                LD_FillDisplay(dtFillDetails.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If

    End Sub
    Private Sub btnSearchdtls_Click() Handles Me.SearchClicked
        Dim frmsearch = New frmCommonSearch
        Dim p_sSelect As String = ""
        frmsearch.pcSearchFormCap = "ID_BID_SAMAST"
        p_sSelect += gc_StrSel
        p_sSelect += gc_MasterRec

        ' In the ASCII mode, a random number is appended after the gc_ChkSqlStrSty separator and
        ' the text is encrypted with gc_EncrDecrKey. The text is logged both before and after
        ' encryption.
        If gc_SrchSQLStrTyp = gc_StrTypAscii Then
            gc_Random = Rnd()
            p_sSelect += gc_ChkSqlStrSty & gc_Random
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Custom, " ENCRYPTED DATA 1 :: " & p_sSelect)
            p_sSelect = CCMService.Common.CommonCryptoEngine.EncryptSql(p_sSelect, gc_EncrDecrKey)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Custom, " ENCRYPTED DATA 2 :: " & p_sSelect)
        End If

        If gc_SrchSQLStrTyp = gc_StrTypAscii Then
            ' The text is decrypted with gc_ClsModDesc and split on the same separator. Only the
            ' part before the random suffix is kept as the search text.
            p_sSelect = CCMService.Common.CommonCryptoEngine.DecryptSql(p_sSelect, gc_ClsModDesc)
            Dim p_sFlds() As String = Split(p_sSelect, gc_ChkSqlStrSty, -1, CompareMethod.Text)
            p_sSelect = String.Concat(p_sFlds(0))
        End If

        ' The shared return string is cleared before the dialog opens.
        gc_SrchRetStr = ""
        With frmsearch
            .pcColWidth = gc_ColWid
            .Height = 348
            .SearchSQL = p_sSelect
            .SearchFiledsList = "CODE_N,DSA_NAME,ADDRESS1,ADDRESS2,ADDRESS3,CITY,STATE,PINCODE,PHONE_NO,FAX_NO,MOBILE_NO"
            Dim ret_val As DialogResult = .ShowDialog(Me)
            ' Cancelling the dialog leaves the current display and navigator position as they
            ' were.
            If ret_val = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' The first gc_PubChrTilta-separated field of the returned string is the record code.
            ' The navigator then moves to the dialog's position, so navigation continues from the
            ' chosen record.
            Dim arrList() As String = Split(frmsearch.pcSearchRetString, gc_PubChrTilta, -1, CompareMethod.Text)
            LD_FillDisplay(arrList(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    Private Sub DN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim pn As Integer = DNFillDisplay.Position
            ' The button type's enum name is matched against the constants. Any other button
            ' leaves pn at the current position.
            Select Case e.Button.ButtonType.ToString
                Case gc_Fst
                    pn = 0
                Case gc_Last
                    pn = dtFillDetails.Rows.Count - 1
                Case gc_NxtRec
                    pn += 1
                Case gc_PrvRec
                    pn -= 1
            End Select
            ' Out-of-range positions are ignored. For example, with 5 rows at position 4, Next
            ' gives pn = 5, which fails the check, so nothing changes.
            If pn >= 0 And pn <= dtFillDetails.Rows.Count - 1 Then
                LD_FillDisplay(dtFillDetails.Rows(pn).Item(0).ToString)
            End If
        Catch ex As Exception
            ' Any exception is logged through LD_DBErrorLog and not rethrown.
            LD_DBErrorLog(ex, Me)
        End Try
    End Sub

End Class
