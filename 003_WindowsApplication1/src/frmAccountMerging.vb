' Lets the user load and apply either an account merge or an account split for one PAN number and
' firm. The refresh button needs a PAN number and a mode from CboReport. It fetches the matching
' rows as XML, turns them into dtAccount and shows them on the merging or splitting tab. The save
' button then sends the entered or ticked values through ClsXMLToDataTable.UpdateCmd and shows the
' returned text. The firm lookup is filled when its handle is created, and its value feeds both
' the fetch and the update; closing is allowed only after the exit button sets moudleAccess.
' Option Compare Text makes every mode-name comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Public Class frmAccountMerging
    Dim objToolBar As New LDToolBar
    Dim objCmnFunctions As New LDcommonFunctions
    ''' <summary>
    ''' False until the exit button is confirmed; the FormClosing handler cancels every close while
    ''' it stays False.
    ''' </summary>
    Dim moudleAccess As Boolean
    ''' <summary>
    ''' Rows from the last refresh, bound to the grid of whichever mode was chosen.
    ''' </summary>
    Dim dtAccount As New DataTable
    Dim strGrievanceXML As String = String.Empty
    Dim ErrXml As String = String.Empty
    Dim ErrMsg As String = String.Empty
    ''' <summary>
    ''' Parameter list for UpdateCmd, rebuilt on each save.
    ''' </summary>
    Dim arrLstAccount As New ArrayList
    Dim dtFirm As New DataTable
    ''' <summary>
    ''' Checkbox editor put on the splitting grid's Seletcted column so rows can be ticked.
    ''' </summary>
    Dim checkEdit As New RepositoryItemCheckEdit
    Dim jsObjAccountsMerging As New TORVEDOR.clsModification
    Dim clsldmasterdetais As New TORVEDOR.clsLdmasterdetails
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub frmAccountMerging_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' These literal texts are what the refresh, save and validation handlers compare
            ' against; refresh and save treat any other non-empty text as splitting.
            CboReport.Properties.Items.Add("Account Merging")
            Dim indexnb = CboReport.Properties.Items.Add("Account Spliting")
        Catch ex As Exception
            Process_err(ex, Me)
        End Try
    End Sub

    Private Sub cmdrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdrefresh.Click
        Try
            ' The PAN number is checked before the mode, and each failed check ends the refresh
            ' with nothing loaded.
            If ctxtpannumber.Text.Trim = "" Then
                XtraMessageBox.Show(MsgAlert(1022), MsgTitle())
                ctxtpannumber.Focus()
                Exit Sub
            ElseIf CboReport.Text = "" Then
                Dim Msg As DialogResult = XtraMessageBox.Show(MsgAlert(1058), MsgTitle())
                Exit Sub
            End If
            strGrievanceXML = ""
            If CboReport.Text = "Account Merging" Then
                strGrievanceXML = jsObjAccountsMerging.getAccountmerging(dbconnection, enumAccRepMerge.AccountMerging, ctxtpannumber.Text.Trim, lefirm.EditValue.ToString.Trim, SortOrderDefault)
                ' The audit-trail text is appended only when the global gStatus reports success
                ' after the fetch.
                If gStatus = enumStatus.Success Then
                    strGrievanceXML = strGrievanceXML & fx_getAuditTrailDetail("", "")
                End If
                dtAccount = ClsXMLToDataTable.XMLStringToDataTable(strGrievanceXML, gUserId, gSessionId, gDbNames(0), ErrXml, SortOrderDefault)
                ' An empty result stops here, so the tab and grid keep whatever they showed
                ' before.
                If dtAccount.Rows.Count = 0 Then
                    Dim Msg As DialogResult = XtraMessageBox.Show(MsgAlert(1137), MsgTitle())
                    ctxtpannumber.Focus()
                    Exit Sub
                End If
                tbPageAccMerging.PageVisible = True
                tbPageAccMerging.PageEnabled = True
                grConAccMerging.DataSource = dtAccount
            Else
                ' Same flow as merging but with the split request, and only this grid is made
                ' editable afterwards.
                strGrievanceXML = jsObjAccountsMerging.getAccountmerging(dbconnection, enumAccRepMerge.AccountSpliting, ctxtpannumber.Text.Trim, lefirm.EditValue.ToString.Trim, SortOrderDefault)
                If gStatus = enumStatus.Success Then
                    strGrievanceXML = strGrievanceXML & fx_getAuditTrailDetail("", "")
                End If
                dtAccount = ClsXMLToDataTable.XMLStringToDataTable(strGrievanceXML, gUserId, gSessionId, gDbNames(0), ErrXml, SortOrderDefault)
                If dtAccount.Rows.Count = 0 Then
                    XtraMessageBox.Show(MsgAlert(1137), MsgTitle())
                    ctxtpannumber.Focus()
                    Exit Sub
                End If
                tbPageAccSpliting.PageVisible = True
                tbPageAccSpliting.PageEnabled = True
                grConAccSpliting.DataSource = dtAccount
                ' A column edit needs both the view's Editable flag and the column's AllowEdit;
                ' the column name must match the one in the returned data.
                grVwAccSpliting.Columns("Seletcted").ColumnEdit = checkEdit
                grVwAccSpliting.OptionsBehavior.Editable = True
                grVwAccSpliting.Columns("Seletcted").OptionsColumn.AllowEdit = True

            End If
        Catch ex As Exception
            Process_err(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Merging needs both old and new account numbers, while splitting takes its account from the
    ''' grid; nothing is sent unless the user answers Yes.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Dim strselectedaccnt As String = ""
        Try
            If CboReport.Text = "Account Merging" Then
                If ctxtoldaccount.Text.Trim = "" Then
                    Dim Msg As DialogResult = ShowMessage(MsgAlert(1164), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    ctxtoldaccount.Focus()
                    Exit Sub
                End If
                If ctxtnewaccount.Text.Trim = "" Then
                    Dim Msg As DialogResult = ShowMessage(MsgAlert(1165), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    ctxtnewaccount.Focus()
                    Exit Sub

                End If
            End If
            If XtraMessageBox.Show(MsgAlert(1042), Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The wait form is switched off both after the update and in the Catch, so an
                ' exception does not leave it showing.
                WaitForm.Instance("Updating the data.") = True
                ' A fresh list for each save keeps entries from an earlier call out of this one.
                arrLstAccount = New ArrayList
                If CboReport.Text = "Account Merging" Then
                    Dim strActMerge As Object
                    Dim strAcMerge As String()
                    With arrLstAccount
                        ' Merge entries in order: two empty strings, old account, new account, PAN
                        ' number, firm number, six in all.
                        .Add("")
                        .Add("")
                        .Add("<Updating1><AccountNo>" & ctxtoldaccount.Text.Trim)
                        .Add("<UpdatingDetail><AccountNo>" & ctxtnewaccount.Text.Trim)
                        .Add("<Updatingmaster><PanNumber>" & ctxtpannumber.Text.Trim)
                        .Add("<Updatingmaster><firmno>" & lefirm.EditValue.ToString.Trim)
                    End With
                    ' The reply is shown after its AuditTrail tags are stripped, so for example
                    ' "<AuditTrail>Done</AuditTrail>" is shown as "Done".
                    strActMerge = ClsXMLToDataTable.UpdateCmd("Update_Accountmerging", arrLstAccount, gUserId, gSessionId, gDbNames(0), 1)
                    strAcMerge = Split(strActMerge, "</AuditTrail>", , CompareMethod.Text)
                    ErrMsg = strActMerge.ToString.Replace("<AuditTrail>", "").Replace("</AuditTrail>", "").Trim
                    ShowMessage(ErrMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Else
                    ' The AccountNumber of the first row whose Seletcted box is checked is sent;
                    ' row 0 is used when none is checked. The grid must hold at least one row when Save is pressed.
                    grVwAccSpliting.PostEditor()
                    ' The PostEditor call above commits a checkbox still being edited, so this
                    ' scan sees it; Nothing and DBNull cells count as unchecked.
                    For i As Integer = 0 To grVwAccSpliting.RowCount - 1
                        Dim sel As Object = grVwAccSpliting.GetRowCellValue(i, "Seletcted")
                        If sel IsNot Nothing AndAlso Not IsDBNull(sel) AndAlso CBool(sel) Then
                            strselectedaccnt = grVwAccSpliting.GetRowCellValue(i, "AccountNumber").ToString.Trim
                            Exit For
                        End If
                    Next
                    ' A ticked row whose AccountNumber is blank after trimming also falls back to
                    ' row 0.
                    If strselectedaccnt = "" Then
                        strselectedaccnt = grVwAccSpliting.GetRowCellValue(0, "AccountNumber").ToString.Trim
                    End If
                    Dim strAcsplit As String()
                    With arrLstAccount
                        ' Split sends one account number, so this list has five entries: two empty
                        ' strings, account, PAN number, firm number.
                        .Add("")
                        .Add("")
                        .Add("<Updating1><AccountNo>" & strselectedaccnt)
                        .Add("<Updatingmaster><PanNumber>" & ctxtpannumber.Text.Trim)
                        .Add("<Updatingmaster><firmno>" & lefirm.EditValue.ToString.Trim)
                    End With
                    Dim strActsp = ClsXMLToDataTable.UpdateCmd("Accountmerging_Split", arrLstAccount, gUserId, gSessionId, gDbNames(0), 1)
                    strAcsplit = Split(strActsp, "</AuditTrail>", , CompareMethod.Text)
                    ErrMsg = strActsp.ToString.Replace("<AuditTrail>", "").Replace("</AuditTrail>", "").Trim
                    Dim Msg As DialogResult = ShowMessage(ErrMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)


                End If
                WaitForm.Instance("Updating the data.") = False
                ' Reached only when no exception was raised; otherwise the list keeps its entries
                ' until the next save replaces it.
                arrLstAccount.Clear()


            End If
        Catch ex As Exception
            WaitForm.Instance("Updating the data.") = False
            Process_err(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The DataSource check means the firm list is fetched and its columns added only once, even if
    ''' the handle is created again.
    ''' </summary>
    Private Sub lefirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirm.HandleCreated
        Try
            lefirm.Visible = True
            Dim strbkno As String = ""
            Dim ErrParsingXml As String = ""
            With lefirm
                If .Properties.DataSource Is Nothing Then
                    strbkno = clsldmasterdetais.getALLFirmnumber(dbconnection, enumLdMasterdetails.allfirm, SortOrderDefault)
                    .Properties.DataSource = ClsXMLToDataTable.XMLStringToDataTable(strbkno, gUserId, gSessionId, gDbNames(0), ErrParsingXml, SortOrderDefault).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' LookUpColumnInfo takes the field name, width and caption.
                    .Properties.Columns.Add(New LookUpColumnInfo("BRANCH_NAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New LookUpColumnInfo("BRANCH_CODE", 10, "Select value"))
                    .Properties.DisplayMember = "BRANCH_NAME"
                    .Properties.ValueMember = "BRANCH_CODE"
                    ' BRANCH_CODE is the stored value but is hidden, so the dropdown shows only
                    ' firm names.
                    .Properties.Columns.Item("BRANCH_CODE").Visible = False
                End If
            End With
        Catch ex As Exception
            Process_err(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' moudleAccess is set before Close so the FormClosing handler lets the close go through;
    ''' frmMain's mnuAccountMerging is enabled again.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show(MsgAlert(1030), Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                moudleAccess = True

                frmMain.mnuAccountMerging.Enabled = True
                lefirm.EditValue = Nothing
                grConAccMerging.DataSource = Nothing
                objCmnFunctions.LD_ClearControls(Me)
                objCmnFunctions = Nothing
                objToolBar = Nothing
                Me.Dispose(True)
                Me.Close()
                dbconnection.gcConn.Dispose()
            End If

        Catch ex As Exception
            Process_err(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels any close, including the window's own close box, while moudleAccess is False.
    ''' </summary>
    Private Sub frmAccountMerging_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If moudleAccess = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Process_err(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the other mode's tab when the combo is validated. An empty choice only warns and
    ''' leaves e.Cancel unset, so focus still moves on.
    ''' </summary>
    Private Sub CboReport_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboReport.Validating
        Try
            If CboReport.Text = "" Then
                XtraMessageBox.Show(MsgAlert(1194), Me.Text, MessageBoxButtons.OK)
            ElseIf CboReport.Text = "Account Merging" Then
                tbPageAccSpliting.PageVisible = False
                tbPageAccSpliting.PageEnabled = False
            ElseIf CboReport.Text = "Account Spliting" Then
                tbPageAccMerging.PageVisible = False
                tbPageAccMerging.PageEnabled = False
            End If
        Catch ex As Exception
            Process_err(ex, Me)
        End Try
    End Sub
End Class
