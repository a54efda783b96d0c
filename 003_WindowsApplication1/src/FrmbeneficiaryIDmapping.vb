' Maps a firm's beneficiary DP ID to an exchange and, optionally, a branch, then saves the mapping
' through ModifyRecords. The exchange, firm and branch lookups each load their rows from the
' database once, when their handles are created. Validating a firm reloads the DP ID lookup with
' that firm's account rows. Validating a DP ID copies its last eight characters into ctxtDpCode,
' which Save then sends. Because of Option Compare Text, every string comparison here, including
' the checks against empty text, ignores case.
Option Compare Text

Public Class FrmbeneficiaryIDmapping
    ''' <summary>
    ''' Escape asks before resetting the form, while Ctrl+S and Ctrl+X click the Save and Exit
    ''' buttons, so the shortcuts show the same confirmations as the buttons.
    ''' </summary>
    Private Sub FrmbeneficiaryIDmapping_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dim str As String
            str = Me.Text
            Dim response As DialogResult
            response = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Cancel Applying new", str, MessageBoxButtons.YesNo)
            If response = System.Windows.Forms.DialogResult.Yes Then
                'user chose Yes.
                cls.LD_ClearControls(Me)
                ' Checking the box again after the clear fires CheckStateChanged, which disables
                ' and blanks the branch lookup as on load.
                chkEntireBranchCode.Checked = True

                leExchange.Focus()

            End If

        End If

        If e.KeyCode = Keys.S And e.Control Then
            btnSave.PerformClick()

        ElseIf e.KeyCode = Keys.X And e.Control Then
            btnExit.PerformClick()

        End If
    End Sub

    ''' <summary>
    ''' Disabling the branch lookup first and then checking the box starts the form in whole-firm
    ''' mode, with the branch lookup disabled and left out of Save.
    ''' </summary>
    Private Sub FrmbeneficiaryIDmapping_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lebranchcode.Enabled = False
        chkEntireBranchCode.Checked = True
        leExchange.Focus()
        ' With the title-bar close button disabled, btnExit is the only close path, and btnExit
        ' turns the menu entry back on.
        cls.LD_DisableCloseButton(Me.Handle)
        cls.LD_ClearControls(Me)
        ' Starting the DP ID at empty text makes its Validating handler take the empty branch and
        ' skip the 16-character check.
        leGrDpId.EditValue = ""
    End Sub
    ''' <summary>
    ''' Set to True only in btnExit_Click, just before the form closes.
    ''' </summary>
    Private close_beneficiarymap As Boolean
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim st As String
        Dim rs As DialogResult
        st = Me.Text
        rs = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close this window?", "LDMS - " & st, MessageBoxButtons.YesNo)
        If rs = System.Windows.Forms.DialogResult.Yes Then

            close_beneficiarymap = True
            frmMenu.mnuBeneficiaryIDMapping.Enabled = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shared helper used to clear every control and to disable the close button.
    ''' </summary>
    Dim cls As LDcommonFunctions = New LDcommonFunctions
    Dim sqlQuery As String
    Dim dt As New DataTable
    ''' <summary>
    ''' When the box is checked, the branch value is blanked and Save sends "Checked" for
    ''' ENTIRE_BRANCH instead of a branch code.
    ''' </summary>
    Private Sub chkEntireBranchCode_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEntireBranchCode.CheckStateChanged
        If chkEntireBranchCode.CheckState = CheckState.Checked Then
            lebranchcode.Enabled = False
            lebranchcode.EditValue = ""
        Else
            lebranchcode.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The Yes/No/Cancel answer is taken before the field checks. Exchange, firm and DP ID are then
    ''' checked in that order, and the first empty one shows a message, takes focus and ends the
    ''' save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim htype As String
        Dim st As String
        Dim resp As String
        st = Me.Text
        htype = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to Save?", "LDMS - " & st, MessageBoxButtons.YesNoCancel)
        If leExchange.EditValue = "" Then
            Dim mystr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("LDMS Field Error" & vbCrLf & vbCrLf & "Please Select a Exchange Code." & vbCrLf & vbCrLf, "LDMS - " & Me.Text, MessageBoxButtons.OK)
            leExchange.Focus()
            Exit Sub
        End If
        If lefirm.EditValue = "" Then
            resp = DevExpress.XtraEditors.XtraMessageBox.Show("Some Mandatory feilds are missing!" & vbCrLf & vbCrLf & "Please check again." & vbCrLf & vbCrLf, "LDMS - " & Me.Text, MessageBoxButtons.OK)
            lefirm.Focus()
            Exit Sub
        End If
        If leGrDpId.EditValue = "" Then
            Dim mystr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("LDMS Field Error" & vbCrLf & vbCrLf & "Please Select a Dp ID." & vbCrLf & vbCrLf, "LDMS - " & Me.Text, MessageBoxButtons.OK)
            leGrDpId.Focus()
            Exit Sub
        End If
        If htype = vbYes Then
            WaitForm.Instance("Please wait...", Me) = True
            If htype = vbYes Then
                Dim dt As New DataTable
                Dim outmessage As String = ""
                Dim arraylist As New ArrayList
                ' The list starts with the single element "A", followed by "NAME,value" pairs. For
                ' example, firm F01 with the box checked gives "A", "FIRM_CODE,F01",
                ' "USER_ID,<user>", "ENTIRE_BRANCH,Checked", and so on.
                arraylist.Add("A")
                arraylist.Add("FIRM_CODE," & lefirm.EditValue.Trim)
                arraylist.Add("USER_ID," & ProjectUserID)
                If chkEntireBranchCode.Checked Then
                    arraylist.Add("ENTIRE_BRANCH" & ",Checked")
                Else
                    arraylist.Add("ENTIRE_BRANCH" & "," & lebranchcode.EditValue.Trim)
                End If

                arraylist.Add("DP_CODE," & leExchange.EditValue.Trim)
                ' GR_DP_ID takes the eight characters cut from the selected ID, not the full ID.
                ' GR_DP_CODE takes the lookup's display text, which is the Gr_DP_code column.
                arraylist.Add("GR_DP_ID," & ctxtDpCode.Text.Trim)
                arraylist.Add("GR_DP_CODE," & leGrDpId.Text.Trim)

                ' The table name, the pair list and the connection settings go to ModifyRecords,
                ' whose string reply is shown to the user below.
                Dim outmsg As String = ModifyRecords("LDMS_Beneficiaryidmapping", arraylist, ProjectConnectionName, Projectconstring2, ProjectDatabaseNames(0), 1)
                WaitForm.Instance("Please wait...", Nothing) = False
                Dim liness As String() = Split(outmsg, vbLf, -1, CompareMethod.Text)
                ' A reply that does not start with "A~" shows only its first line, minus the
                ' two-character prefix. For example, "E~Failed" followed by a line feed and
                ' "detail" shows "Failed". A reply starting with "A~" is shown whole after the
                ' prefix.
                If Not outmsg.Substring(0, 2) = "A~" Then
                    Dim myStr1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(liness(0).Substring(2), "LDMS - " & Text, MessageBoxButtons.OK)
                Else
                    Dim myStr1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(outmsg.Substring(2), "LDMS - " & Text, MessageBoxButtons.OK)
                    WaitForm.Instance("Please wait...", Nothing) = False
                End If
            ElseIf htype = vbNo Then
                Exit Sub

            End If
        End If
    End Sub


    ''' <summary>
    ''' The DataSource check makes the query and the column setup run once, so a recreated handle
    ''' neither reloads the rows nor adds a second FIRM_CODE column.
    ''' </summary>
    Private Sub lefirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirm.HandleCreated
        Try

            Dim str As String = ""
            Dim errstr As String = ""

            If lefirm.Properties.DataSource Is Nothing Then


                str = str & "select firm_code  FROM LDMS_Firms"
                ' For connection type "3", a value from Rnd() is appended to the query, the text
                ' is logged, encrypted by EncryptSql with "SQL-3", and logged again before it
                ' reaches GetDataList.
                If ProjectConnectionType = "3" Then
                    SQLPlusTnsName = Rnd()
                    str = str & " where '" & SQLPlusTnsName

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Before encryption the query " & str)

                    str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "SQL-3")

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "After encryption the Mquery " & str)
                End If
                lefirm.Properties.DataSource = GetDataList(str, ProjectConnectionName, Projectconstring2, ProjectDatabaseNames(0), errstr, ProjectConnectionType).DefaultView

                Me.lefirm.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_CODE", 20, "Firm Number"))
                ' Display and value are the same column, so EditValue is the firm code itself,
                ' which Save trims and sends as FIRM_CODE.
                lefirm.Properties.DisplayMember = "FIRM_CODE"
                lefirm.Properties.ValueMember = "FIRM_CODE"
                lefirm.Properties.ShowPopupShadow = False
                lefirm.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lefirm.SelectedText = CStr(0)

            End If
        Catch ex As Exception
            ' Errors are shown through ShowErrorMessage and do not propagate out of the event.
            ShowErrorMessage(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' The DP ID list is rebuilt each time the firm loses focus, so it only holds rows once a firm
    ''' has been validated.
    ''' </summary>
    Private Sub lefirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefirm.Validating
        Dim stt As String
        Try
            Dim errmsg As String = ""
            With leGrDpId
                stt = stt & ("  SELECT aLDMS_ACCOUNTS_HEADER.Gr_DP_code,aLDMS_ACCOUNTS_HEADER.Gr_DP_id,aldms_accounts_header.FIRM_CODE Firmnumber")
                stt = stt & ("   FROM LDMS_Accounts_header aLDMS_ACCOUNTS_HEADER")
                ' Single quotes in the firm value are doubled, so O'Neil is written as 'O''Neil'
                ' in the filter.
                stt = stt & ("   WHERE aLDMS_ACCOUNTS_HEADER.Firm_number='" & Convert.ToString(lefirm.EditValue).Replace("'", "''") & "'")
                If ProjectConnectionType = "3" Then
                    SQLPlusTnsName = Rnd()
                    ' Same connection-type "3" handling as the firm lookup, applied to the
                    ' filtered account query.
                    stt = stt & " where '" & SQLPlusTnsName

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Before encryption the query " & stt)

                    stt = CCMService.Common.CommonCryptoEngine.EncryptSql(stt, "SQL-3")

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "After encryption the Mquery " & stt)
                End If
                .Properties.DataSource = GetDataList(stt, ProjectConnectionName, Projectconstring2, ProjectDatabaseNames(0), errmsg, ProjectConnectionType).DefaultView
                ' The code is displayed but the ID is the value, so EditValue holds Gr_DP_id while
                ' Text holds Gr_DP_code.
                .Properties.DisplayMember = "Gr_DP_code"
                .Properties.ValueMember = "Gr_DP_id"
                .Properties.ShowPopupShadow() = False

                .SelectedText = CStr(0)
            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' DISTINCT keeps one row per exchange code from the DP master. The selected value is sent as
    ''' DP_CODE on save.
    ''' </summary>
    Private Sub leExchange_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leExchange.HandleCreated
        Try

            Dim str As String = ""
            Dim errstr As String = ""

            If leExchange.Properties.DataSource Is Nothing Then
                str = str & " select distinct DPM_EXCNG_CODE from LDMS_DP_MASTER"
                If ProjectConnectionType = "3" Then
                    SQLPlusTnsName = Rnd()
                    str = str & " where '" & SQLPlusTnsName

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Before encryption the query " & str)

                    str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "SQL-3")

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "After encryption the Mquery " & str)
                End If
                leExchange.Properties.DataSource = GetDataList(str, ProjectConnectionName, Projectconstring2, ProjectDatabaseNames(0), errstr, ProjectConnectionType).DefaultView

                Me.leExchange.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DPM_EXCNG_CODE", 20, "Exchange"))
                leExchange.Properties.DisplayMember = "DPM_EXCNG_CODE"
                leExchange.Properties.ValueMember = "DPM_EXCNG_CODE"
                leExchange.Properties.ShowPopupShadow = False
                leExchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leExchange.SelectedText = CStr(0)


            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' This runs on Validating, not on popup close. An empty selection skips the length check, and
    ''' a wrong length warns, clears the DP code and cancels validation.
    ''' </summary>
    Private Sub leGrDpId_Closed(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leGrDpId.Validating
        If leGrDpId.EditValue = "" Then
        Else
            ' The row comes from the firm-filtered list, and only an ID of exactly 16 characters
            ' is accepted.
            If leGrDpId.GetSelectedDataRow()("Gr_DP_id").ToString().Length = 16 Then
                ' Characters 9 to 16 are kept. For example, the ID 1234567890123456 gives
                ' 90123456.
                ctxtDpCode.Text = leGrDpId.GetSelectedDataRow()("Gr_DP_id").ToString().Substring(8, 8)
            Else
                Dim myStr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("The Selected ID is not a Correct Gr_DP_ID" & vbCrLf & vbCrLf & " You must Select a 16 Digit GR_DP_ID  " & vbCrLf & vbCrLf, Text)
                ctxtDpCode.Text = ""
                ' Cancelling validation keeps focus on the DP ID until a 16-character ID or an
                ' empty value is chosen.
                e.Cancel = True
                leGrDpId.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same load-once pattern as the other lookups. The branch value is only sent when the
    ''' entire-branch box is unchecked.
    ''' </summary>
    Private Sub lebranchcode_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcode.HandleCreated
        Try

            Dim str As String = ""
            Dim errstr As String = ""

            If lebranchcode.Properties.DataSource Is Nothing Then


                str = str & "Select BranchCode from LDMS_Branches"
                If ProjectConnectionType = "3" Then
                    SQLPlusTnsName = Rnd()
                    str = str & " where '" & SQLPlusTnsName

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Before encryption the query " & str)

                    str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, "SQL-3")

                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "After encryption the Mquery " & str)
                End If
                lebranchcode.Properties.DataSource = GetDataList(str, ProjectConnectionName, Projectconstring2, ProjectDatabaseNames(0), errstr, ProjectConnectionType).DefaultView

                Me.lebranchcode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BranchCode", 20, "Branch Code"))
                lebranchcode.Properties.DisplayMember = "BranchCode"
                lebranchcode.Properties.ValueMember = "BranchCode"
                lebranchcode.Properties.ShowPopupShadow = False
                lebranchcode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lebranchcode.SelectedText = CStr(0)

            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
