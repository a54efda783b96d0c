' Handles the Refresh click on the branch activation form. It checks that an operator and at least
' one branch are chosen, then calls objMsgService.getBranchActivation several times to fill the
' operator's login flags and the permission, activation, brokerage and profile grids. Each call
' uses the shared strClientLevel and strSessionKey, and results pass through the form-level
' dtCheckStatus. Option Compare Text makes every string "=" here case-insensitive, including the
' login type and "Y" tests. A pass that finishes without an exception ends with the form in "EDIT"
' mode, Save enabled and Refresh disabled.
Option Compare Text

Imports DevExpress.XtraEditors
Imports WindowsApplication1.clsAction
Imports WindowsApplication1.clsUtility
Imports WindowsApplication1.clsConstant
Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' The three select-all boxes are cleared before anything else, so they start unchecked
        ' even when validation below stops the refresh.
        chkselectallBranch.CheckState = CheckState.Unchecked
        chkSelectAllBrok.CheckState = CheckState.Unchecked
        chkselectAllProfile.CheckState = CheckState.Unchecked

        ' The operator name is checked before the wait form is shown, so exiting here leaves
        ' nothing open to close.
        If ctxtOperatorname.Text.Trim = "" Then
            Call XtraMessageBox.Show("Please Select Operator To Get Branch Activation Details", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else

            ' The flag becomes 1 at the first grid row whose colSetcReport cell equals 1, and the
            ' loop stops there. The branch list is only built later, inside the Try.
            Dim IntIsChecked As Integer = 0
            'Check if any of the branch is selected or not
            For Incl As Integer = 0 To grvwFirmDetail.RowCount - 1
                If grvwFirmDetail.GetRowCellValue(Incl, "colSetcReport") = 1 Then
                    IntIsChecked = 1
                    Exit For
                End If
            Next
            ' With no branch ticked the handler stops here, still before the wait form or any
            ' service call.
            If IntIsChecked = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select atleast one branch from " & vbNewLine & " Branch Name -> Select for details", "Message - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' From here on, every exit goes through the Try, and both the success path and the
            ' Catch close this wait form.
            WaitForm.Instance("Please wait...", Me) = True

            ' The audit entry is recorded only after both validations pass, so rejected clicks are
            ' not logged.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmGlobBranch.mnubractivation)
            Dim strBuffer As String = ""
            Try
                Dim resp As String = ""
                ' Selector 4, with the operator name and branch code, fetches the operator's
                ' status row. getDatatableInfoMsg turns the response into a table and also
                ' receives the info-message settings and strBuffer.
                resp = objMsgService.getBranchActivation(strClientLevel, 4, ctxtOperatorname.Text.ToString.Trim, "", ctxtBranchCode.Text.ToString.Trim, 0, "", strSessionKey)

                dtCheckStatus = getDatatableInfoMsg(resp, strInfoMsg, strClientDisplayErrorYN, arrInfoClient(0), strBuffer, strSessionKey)

                ' Only the first row is read. sallowlogin is compared as text ("Y" or "y" ticks
                ' the box), while lsubho is compared with the number 1. If the table is Nothing or
                ' empty, both check boxes keep their earlier state.
                If dtCheckStatus IsNot Nothing AndAlso dtCheckStatus.Rows.Count > 0 Then
                    If dtCheckStatus.Rows(0)("sallowlogin").ToString = "Y" Then
                        nchkAllowLogin.Checked = True
                    Else
                        nchkAllowLogin.Checked = False
                    End If
                    If dtCheckStatus.Rows(0)("lsubho") = 1 Then
                        nchkSubHO.Checked = True
                    Else
                        nchkSubHO.Checked = False
                    End If
                End If

                ' Builds a quoted, comma-separated list of the ticked branch codes. Example: rows
                ' B01, B02, B03 with B01 and B03 ticked gives "'B01'," and then "'B01','B03'",
                ' because the last row adds no comma. If B01 and B02 are ticked instead, the list
                ' is "'B01','B02',", and the trailing comma is removed just below.
                Dim strBranch As String = ""
                For i As Integer = 0 To grvwFirmDetail.RowCount - 1
                    If grvwFirmDetail.GetRowCellValue(i, "colSetcReport") = 1 Then
                        If i = grvwFirmDetail.RowCount - 1 Then
                            strBranch = strBranch & "'" & grvwFirmDetail.GetRowCellValue(i, "colBranchcode") & "'"
                        Else
                            strBranch = strBranch & "'" & grvwFirmDetail.GetRowCellValue(i, "colBranchcode") & "',"
                        End If
                    End If
                Next
                If strBranch.EndsWith(",") Then
                    strBranch = strBranch.Substring(0, strBranch.Length - 1)
                End If
                ' The "user created as" text, when filled, replaces the operator name as the user
                ' for every selector 5 call that follows.
                Dim StrUser As String = ""
                If cTxtUserCreatedAS.Text.Trim = "" Then
                    StrUser = ctxtOperatorname.Text.Trim
                Else
                    StrUser = cTxtUserCreatedAS.Text.Trim
                End If

                ' Login types 1 to 6 each send selector 5 with the matching number 1 to 6 and the
                ' branch list, and decode with ConvertToDataTable rather than getDatatableInfoMsg.
                ' The result goes to the other-permit grid, the other tab pages are hidden, and
                ' the remaining tab gets a label for that type. If the result is Nothing, the grid
                ' and tabs keep what they showed before.
                If cboLoginType.Text.Trim = "LOGIN TYPE 1" Then
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 1, strBranch, strSessionKey)
                    dtCheckStatus = ConvertToDataTable(resp, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        With grvwOherPermit
                            grConOtherPermit.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            ' The first two columns are read-only, and only the third can be
                            ' edited, through the shared repItemCheckEdit. This relies on the
                            ' service returning at least three columns.
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grvwOherPermit)
                            tbpageSubBranch.PageVisible = False
                            tbpageProfile.PageVisible = False
                            tbpagebrokerage.PageVisible = False
                            tbpagOther.PageVisible = True
                            tbpagOther.Text = "Permission Set A"
                        End With
                    End If
                ElseIf cboLoginType.Text.Trim = "LOGIN TYPE 2" Then
                    ' Same steps as type 1, with selector 2 and the "Permission Set B" label.
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 2, strBranch, strSessionKey)
                    dtCheckStatus = ConvertToDataTable(resp, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        With grvwOherPermit
                            grConOtherPermit.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grvwOherPermit)
                            tbpageSubBranch.PageVisible = False
                            tbpageProfile.PageVisible = False
                            tbpagebrokerage.PageVisible = False
                            tbpagOther.PageVisible = True
                            tbpagOther.Text = "Permission Set B"
                        End With
                    End If
                ElseIf cboLoginType.Text.Trim = "LOGIN TYPE 3" Then
                    ' Same steps as type 1, with selector 3 and the "Permission Set C" label.
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 3, strBranch, strSessionKey)
                    dtCheckStatus = ConvertToDataTable(resp, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        With grvwOherPermit
                            grConOtherPermit.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grvwOherPermit)
                            tbpageSubBranch.PageVisible = False
                            tbpageProfile.PageVisible = False
                            tbpagebrokerage.PageVisible = False
                            tbpagOther.PageVisible = True
                            tbpagOther.Text = "Permission Set C"
                        End With
                    End If
                ElseIf cboLoginType.Text.Trim = "LOGIN TYPE 4" Then
                    ' Same steps as type 1, with selector 4 and the "Permission Set D" label.
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 4, strBranch, strSessionKey)
                    dtCheckStatus = ConvertToDataTable(resp, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        With grvwOherPermit
                            grConOtherPermit.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grvwOherPermit)
                            tbpageSubBranch.PageVisible = False
                            tbpageProfile.PageVisible = False
                            tbpagebrokerage.PageVisible = False
                            tbpagOther.PageVisible = True
                            tbpagOther.Text = "Permission Set D"
                        End With
                    End If
                ElseIf cboLoginType.Text.Trim = "LOGIN TYPE 5" Then
                    ' Same steps as type 1, with selector 5 and the "Permission Set E" label.
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 5, strBranch, strSessionKey)
                    dtCheckStatus = ConvertToDataTable(resp, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        With grvwOherPermit
                            grConOtherPermit.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grvwOherPermit)
                            tbpageSubBranch.PageVisible = False
                            tbpageProfile.PageVisible = False
                            tbpagebrokerage.PageVisible = False
                            tbpagOther.PageVisible = True
                            tbpagOther.Text = "Permission Set E"
                        End With
                    End If
                ElseIf cboLoginType.Text.Trim = "LOGIN TYPE 6" Then
                    ' Same steps as type 1, with selector 6 and the "Permission Set F" label.
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 6, strBranch, strSessionKey)
                    dtCheckStatus = ConvertToDataTable(resp, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        With grvwOherPermit
                            grConOtherPermit.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grvwOherPermit)
                            tbpageSubBranch.PageVisible = False
                            tbpageProfile.PageVisible = False
                            tbpagebrokerage.PageVisible = False
                            tbpagOther.PageVisible = True
                            tbpagOther.Text = "Permission Set F"
                        End With
                    End If
                Else
                    ' Any other login type text, empty included, takes this path and starts with
                    ' selector 7 plus the branch list. Unlike the typed branches, it does not
                    ' change tab page visibility.
                    resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 7, strBranch, strSessionKey)
                    dtCheckStatus = getDatatableInfoMsg(resp, strInfoMsg, strClientDisplayErrorYN, arrInfoClient(0), strBuffer, strSessionKey)
                    If dtCheckStatus IsNot Nothing Then
                        ' If selector 7 returns a table with no rows, selector 8 is asked instead,
                        ' this time with an empty branch list.
                        If Not dtCheckStatus.Rows.Count > 0 Then
                            resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 8, "", strSessionKey)
                            dtCheckStatus = getDatatableInfoMsg(resp, strInfoMsg, strClientDisplayErrorYN, arrInfoClient(0), strBuffer, strSessionKey)
                        End If
                        ' Checked again because the selector 8 fallback can return Nothing. In
                        ' that case the activation grid keeps its previous data, and the brokerage
                        ' and profile loads still run.
                        If dtCheckStatus IsNot Nothing Then
                        With grVwBranchActivation
                            grConBranchActivation.DataSource = dtCheckStatus.DefaultView
                            .OptionsBehavior.Editable = True
                            .Columns(0).OptionsColumn.AllowEdit = False
                            .Columns(1).OptionsColumn.AllowEdit = False
                            .Columns(2).OptionsColumn.AllowEdit = True
                            .Columns(2).ColumnEdit = repItemCheckEdit
                            FormatGrid(grVwBranchActivation)
                        End With
                        End If
                        ' Selector 9 fills the brokerage grid. Both a Nothing result and an empty
                        ' table clear the grid, so old rows from an earlier refresh do not remain.
                        Dim dtTemp As DataTable = Nothing
                        resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 9, strBranch, strSessionKey)
                        dtTemp = getDatatableInfoMsg(resp, strInfoMsg, strClientDisplayErrorYN, arrInfoClient(0), strBuffer, strSessionKey)
                        If dtTemp IsNot Nothing Then
                            If dtTemp.Rows.Count > 0 Then
                                grconuserbrokerage.DataSource = dtTemp.DefaultView
                                FormatGrid(grVwuserbrokerage)
                            Else
                                grconuserbrokerage.DataSource = Nothing
                            End If
                        Else
                            grconuserbrokerage.DataSource = Nothing
                        End If
                        dtTemp = Nothing
                        ' Selector 10 fills the profile grid. The nested test does not check the
                        ' row count, so an empty table is still bound here.
                        resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 10, strBranch, strSessionKey)
                        dtTemp = getDatatableInfoMsg(resp, strInfoMsg, strClientDisplayErrorYN, arrInfoClient(0), strBuffer, strSessionKey)
                        If dtTemp IsNot Nothing Then
                            If dtTemp IsNot Nothing Then
                                grConUserProfile.DataSource = dtTemp.DefaultView
                                FormatGrid(grVwuserProfile)
                            Else
                                grConUserProfile.DataSource = Nothing
                            End If
                        Else
                            grConUserProfile.DataSource = Nothing
                        End If
                        ' An empty profile view clears its data source. That makes the next test
                        ' true, so an empty selector 10 result falls through to selector 11.
                        If grVwuserProfile.RowCount = 0 Then grConUserProfile.DataSource = Nothing
                        If grConUserProfile.DataSource Is Nothing Then
                            ' Selector 11 is sent without the branch list. An empty or Nothing
                            ' result leaves the profile grid cleared.
                            resp = objMsgService.getBranchActivation(strClientLevel, 5, StrUser, "", "", 11, "", strSessionKey)
                            dtTemp = getDatatableInfoMsg(resp, strInfoMsg, strClientDisplayErrorYN, arrInfoClient(0), strBuffer, strSessionKey)
                            If dtTemp IsNot Nothing Then
                                If dtTemp.Rows.Count > 0 Then
                                    grConUserProfile.DataSource = dtTemp.DefaultView
                                    FormatGrid(grVwuserProfile)
                                Else
                                    grConUserProfile.DataSource = Nothing
                                End If
                            Else
                                grConUserProfile.DataSource = Nothing
                            End If
                        End If
                    Else
                        ' Reached only when selector 7 returns Nothing. The form is still switched
                        ' to edit mode afterwards.
                        XtraMessageBox.Show("No branch activation details found.", "Branch Activation")
                    End If
                End If
                ' These run after every branch that throws no exception, including ones where a
                ' grid received no data. A later Refresh needs something else to enable this
                ' button again.
                cmdRefresh.Enabled = False
                cmdSave.Enabled = True
                strFormMode = "EDIT"
                ' Closes the wait form opened before the Try, passing Nothing as the owner.
                WaitForm.Instance("Done", Nothing) = False
            Catch ex As Exception
                ' The wait form is closed first so it does not stay over the error message.
                ' Buttons and form mode stay unchanged, but grids already bound before the
                ' exception keep their new data.
                WaitForm.Instance("Done", Nothing) = False
                ShowErrorMsg(ex, Me)
            End Try
        End If

    End Sub

End Class
