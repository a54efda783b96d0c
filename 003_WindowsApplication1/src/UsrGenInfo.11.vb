' Confirms which dummy record the user picked from a grid and copies its email and client details
' into shared state on the parent form held in g_UserName, which then reloads its detail sections.
' A separate handler switches the CDSL CAS mode on when the email field is validated. Option
' Compare Text makes string comparisons such as "True" and "AVIN" case-insensitive. After a dummy
' record is confirmed, zone and region values are fetched from the service and filled into the LD
' details.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' For account types 05, 07, 44 or 35 with g_FormFor(16) set, a non-empty email sets the CDSL
    ''' CAS mode to "01"/"Yes"; an empty email leaves the mode unchanged.
    ''' </summary>
    Private Sub ctxtGencorreemail_Validated(sender As Object, e As System.EventArgs) Handles ctxtGencorreemail.Validated
        If g_FormFor(16) = "True" Then
            If (g_UserName.leAcType.Text.Trim = "05" Or g_UserName.leAcType.Text.Trim = "07" Or g_UserName.leAcType.Text.Trim = "44" Or g_UserName.leAcType.Text.Trim = "35") Then
                If sender.edit.text <> "" Then
                    g_UserName.loUsrCDSLDetails.lecdslCASMode.EditValue = "01"
                    g_UserName.loUsrCDSLDetails.lecdslCASMode.Text = "Yes"
                End If
            End If
        End If
    End Sub

    Private Sub Btnconfirmdummyrecord_Click(sender As Object, e As EventArgs) Handles Btnconfirmdummyrecord.Click
        Dim lcCommonFunctions As New LDcommonFunctions
        Dim loDT As DataTable = Nothing
        Dim lcCommandText As String = String.Empty
        Dim lcError_text As String = String.Empty
        Try
            ' With no lookup key there is nothing to confirm, so the method leaves before touching
            ' any shared state.
            If g_UserName.mcDummyLookupKey = "" Then
                Exit Sub
            End If
            Dim i As Integer
            Cursor = Cursors.AppStarting
            g_UserName.mcSelectedEmailId = ""
            ' Each checked row overwrites the same shared fields, so if several rows are checked
            ' the last one in grid order wins.
            For i = 0 To grVwDummy.RowCount - 1

                If grVwDummy.GetRowCellValue(i, "ckledit").ToString = 1 Then
                    g_DummyEmailId = grVwDummy.GetRowCellValue(i, "Email_ID").ToString.Trim
                    g_UserName.mnpcommonclientnumber = grVwDummy.GetRowCellValue(i, "Client_ID").ToString.Trim
                    g_UserName.lcassigndummyrecord = grVwDummy.GetRowCellValue(i, "Email_ID").ToString.Trim
                    g_UserName.mcSelectedEmailId = grVwDummy.GetRowCellValue(i, "Email_ID").ToString.Trim
                    g_UserName.mbDummyRecordSelected = True
                    grVwDummy.Appearance.FocusedRow.BackColor = Color.Navy
                End If
            Next
            ' mbDummyRecordSelected is only ever set to True in this method, so a selection flag
            ' left from an earlier call also passes this check.
            If Not g_UserName.mbDummyRecordSelected Then
                XtraMessageBox.Show("Please Select a record to be assigned", "CCMS[CITRUS] v.3.0")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            If Not g_UserName.leGenprefix.Text = "" Then
                g_UserName.loUsrLDDetails.leldfirmname.Enabled = False
            End If
            ' Once a dummy record is assigned, creating a new one is blocked.
            chkcreatedummyrecord.CheckState = CheckState.Unchecked
            chkcreatedummyrecord.Enabled = False
            ' In AVIN mode the record type picks the section to reload: 1 loads LD, 2 loads CDSL
            ' and 4 loads NSDL; any other value reloads nothing.
            If g_EntryMode = "AVIN" Then
                If g_UserName.mnRecordType = 1 Then
                    g_UserName.ShowLdrecord()
                ElseIf g_UserName.mnRecordType = 2 Then
                    g_UserName.ShowCDSLRecord()
                ElseIf g_UserName.mnRecordType = 4 Then
                    g_UserName.ShowNSDLRecord()
                End If
            Else
                If g_FormFor(16) = "True" Then
                    g_UserName.ShowGeneralinfo()
                    If g_AccountCategory = 3 Then
                        g_UserName.ShowLdrecord()
                        g_UserName.ShowCDSLRecord()

                    End If
                Else
                    g_UserName.ShowGeneralinfo()
                    ' Loads general info for the client ID taken from the selected row.
                    g_UserName.show_gen_info_for_clientNumber(g_UserName.mnpcommonclientnumber)

                End If
            End If
            leGenprefix.Focus()
            Btnconfirmdummyrecord.Enabled = False
            If g_FormFor(16) = "True" Then
                CheckServerConnection("")
                loDT = Nothing
                lcCommandText = String.Empty
                ' Looks up zone and region by the LD firm name and branch code, doubling single
                ' quotes inside the values.
                lcCommandText = "select * from ldcdsl where accno = '" & g_UserName.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & "' and branchcode = '" & g_UserName.loUsrLDDetails.ctxtldbranchcode.Text.Trim.Replace("'", "''") & "'"
                ' In encrypt mode 1, a random token is added as an application_no filter and the
                ' query is encrypted before sending; the mode is also passed to the service call.
                If g_EncryptMode = 1 Then
                    g_RequestToken = Rnd()
                    lcCommandText = lcCommandText & " and application_no = '" & g_RequestToken & "'"
                    Logger.WriteLog(LogCategory.Information, "For query modification: " & lcCommandText)
                    lcCommandText = CCMService.Common.CommonCryptoEngine.EncryptSql(lcCommandText, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                End If

                loDT = GCustomerService.CallWSFunctionAsDataTable(lcCommandText, g_ServiceEndpoint, g_SessionToken, g_DatabaseNames(0), lcError_text, g_EncryptMode)
                ' Only the first returned row is used; with no rows the zone and region fields
                ' keep their values and stay editable.
                If Not loDT Is Nothing AndAlso loDT.Rows.Count > 0 Then
                    g_UserName.loUsrLDDetails.ctxtldzonalcode.Text = loDT.Rows(0)("ldzonalcode").ToString.Trim
                    g_UserName.loUsrLDDetails.ctxtldzonalname.Text = loDT.Rows(0)("ldzonalname").ToString.Trim
                    g_UserName.loUsrLDDetails.ctxtldregioncode.Text = loDT.Rows(0)("ldregioncode").ToString.Trim
                    g_UserName.loUsrLDDetails.ctxtldregionname.Text = loDT.Rows(0)("ldregionname").ToString.Trim
                    g_UserName.loUsrLDDetails.ctxtldzonalcode.Enabled = False
                    g_UserName.loUsrLDDetails.ctxtldregioncode.Enabled = False
                End If
                loDT = Nothing
            End If
            grVwDummy.HideFindPanel()
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' The cursor is reset here because an exception skips the normal reset at the end of
            ' the Try block.
            Me.Cursor = Cursors.Arrow
            HNDSRException(ex, Nothing)
        End Try
    End Sub

End Class
